Imports System.Linq.Expressions
Imports System.Text
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
''' <summary>
''' Maps one row of jalnenex.tbpedidosexames onto private fields with matching public properties.
''' Buscar and BuscarExame copy the first matching row into those fields and record the row count in
''' NumRegistros. Gravar, the Editar variants and Excluir turn the current field values into SQL
''' text and hand it to clsDados. The Pesquisar functions return DataSets without touching the
''' fields, and PrecoDoExame combines several other classes to price an exam.
''' </summary>
Public Class clnPedidosexames

    ''' <summary>
    ''' Row key. Gravar leaves it out of the insert, and it is the only where condition in Editar,
    ''' EditarBasico, EditarAutorizacao, EditarValores and Excluir. It must hold the target row's
    ''' key before any of those are called, for instance after Buscar; left at 0, they address key
    ''' 0.
    ''' </summary>
    Private midpedidoexame As Int32
    Private midpedido As Int32
    Private midexame As Int32
    Private midpostodecoleta As Int32
    Private midmaterial As Int32
    ''' <summary>
    ''' Date fields start at the Date default (year 1) until they are set or loaded. Buscar leaves
    ''' them unchanged when the column is null, and Gravar and Editar still write them through
    ''' FormatoDataSql.
    ''' </summary>
    Private mdatacoleta As Date
    Private mmaterialpendente As Int32
    Private mdataprevistaentreda As Date
    Private mhorariocoleta As String
    Private mareacoleta As String
    Private mvaloracobrar As Decimal
    Private mvaloracobrarcliente As Decimal
    Private mvalorpago As Decimal
    Private mvaloradicionalacobrar As Decimal
    Private midfuncionariocoleta As Int32
    Private midusuarioinfocoleta As Int32
    ''' <summary>
    ''' Written with backslashes doubled and single quotes deleted, unlike the other text columns,
    ''' whose quotes are doubled.
    ''' </summary>
    Private msenhaautorizacaoconvenio As String
    Private menviaremail As Int32
    ''' <summary>
    ''' EditarAutorizacao writes this only when its year is after 1900, so leaving it at the default
    ''' keeps the stored date.
    ''' </summary>
    Private mdataautorizacao As Date
    Private mqtdch As Decimal
    Private mvalorreal As Decimal
    Private mpercentualpagoconvenio As Decimal
    ''' <summary>
    ''' Row count from the last Buscar, BuscarExame or BuscarUltimaDataEntrega call. Callers test it
    ''' for zero because a miss in Buscar or BuscarExame leaves every other field at its earlier
    ''' value.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idpedidoexame() As Int32
        Get
            Return Me.midpedidoexame
        End Get
        Set(ByVal pidpedidoexame As Int32)
            midpedidoexame = pidpedidoexame
        End Set
    End Property

    Public Property idpedido() As Int32
        Get
            Return Me.midpedido
        End Get
        Set(ByVal pidpedido As Int32)
            Me.midpedido = pidpedido
        End Set
    End Property

    Public Property idexame() As Int32
        Get
            Return Me.midexame
        End Get
        Set(ByVal pidexame As Int32)
            Me.midexame = pidexame
        End Set
    End Property

    Public Property idpostodecoleta() As Int32
        Get
            Return Me.midpostodecoleta
        End Get
        Set(ByVal pidpostodecoleta As Int32)
            Me.midpostodecoleta = pidpostodecoleta
        End Set
    End Property

    Public Property idmaterial() As Int32
        Get
            Return Me.midmaterial
        End Get
        Set(ByVal pidmaterial As Int32)
            Me.midmaterial = pidmaterial
        End Set
    End Property

    ''' <summary>
    ''' The property is typed DateTime over a Date field; in Visual Basic these are the same type,
    ''' so no conversion happens.
    ''' </summary>
    Public Property datacoleta() As DateTime
        Get
            Return Me.mdatacoleta
        End Get
        Set(ByVal pdatacoleta As DateTime)
            Me.mdatacoleta = pdatacoleta
        End Set
    End Property

    Public Property materialpendente() As Int32
        Get
            Return Me.mmaterialpendente
        End Get
        Set(ByVal pmaterialpendente As Int32)
            Me.mmaterialpendente = pmaterialpendente
        End Set
    End Property

    Public Property dataprevistaentreda() As DateTime
        Get
            Return Me.mdataprevistaentreda
        End Get
        Set(ByVal pdataprevistaentreda As DateTime)
            Me.mdataprevistaentreda = pdataprevistaentreda
        End Set
    End Property

    Public Property horariocoleta() As String
        Get
            Return Me.mhorariocoleta
        End Get
        Set(ByVal phorariocoleta As String)
            Me.mhorariocoleta = phorariocoleta
        End Set
    End Property

    Public Property areacoleta() As String
        Get
            Return Me.mareacoleta
        End Get
        Set(ByVal pareacoleta As String)
            Me.mareacoleta = pareacoleta
        End Set
    End Property

    Public Property valoracobrar() As Decimal
        Get
            Return Me.mvaloracobrar
        End Get
        Set(ByVal pvaloracobrar As Decimal)
            Me.mvaloracobrar = pvaloracobrar
        End Set
    End Property

    Public Property valoracobrarcliente() As Decimal
        Get
            Return Me.mvaloracobrarcliente
        End Get
        Set(ByVal pvaloracobrarcliente As Decimal)
            Me.mvaloracobrarcliente = pvaloracobrarcliente
        End Set
    End Property

    Public Property valorpago() As Decimal
        Get
            Return Me.mvalorpago
        End Get
        Set(ByVal pvalorpago As Decimal)
            Me.mvalorpago = pvalorpago
        End Set
    End Property

    Public Property valoradicionalacobrar() As Decimal
        Get
            Return Me.mvaloradicionalacobrar
        End Get
        Set(ByVal pvaloradicionalacobrar As Decimal)
            Me.mvaloradicionalacobrar = pvaloradicionalacobrar
        End Set
    End Property

    Public Property idfuncionariocoleta() As Int32
        Get
            Return Me.midfuncionariocoleta
        End Get
        Set(ByVal pidfuncionariocoleta As Int32)
            Me.midfuncionariocoleta = pidfuncionariocoleta
        End Set
    End Property

    Public Property idusuarioinfocoleta() As Int32
        Get
            Return Me.midusuarioinfocoleta
        End Get
        Set(ByVal pidusuarioinfocoleta As Int32)
            Me.midusuarioinfocoleta = pidusuarioinfocoleta
        End Set
    End Property

    Public Property senhaautorizacaoconvenio() As String
        Get
            Return Me.msenhaautorizacaoconvenio
        End Get
        Set(ByVal psenhaautorizacaoconvenio As String)
            Me.msenhaautorizacaoconvenio = psenhaautorizacaoconvenio
        End Set
    End Property

    Public Property enviaremail() As Int32
        Get
            Return Me.menviaremail
        End Get
        Set(ByVal penviaremail As Int32)
            Me.menviaremail = penviaremail
        End Set
    End Property

    Public Property dataautorizacao() As Date
        Get
            Return Me.mdataautorizacao
        End Get
        Set(ByVal pdataautorizacao As Date)
            Me.mdataautorizacao = pdataautorizacao
        End Set
    End Property

    Public Property qtdch() As Decimal
        Get
            Return Me.mqtdch
        End Get
        Set(ByVal pqtdch As Decimal)
            Me.mqtdch = pqtdch
        End Set
    End Property

    Public Property valorreal() As Decimal
        Get
            Return Me.mvalorreal
        End Get
        Set(ByVal pvalorreal As Decimal)
            Me.mvalorreal = pvalorreal
        End Set
    End Property

    Public Property percentualpagoconvenio() As Decimal
        Get
            Return Me.mpercentualpagoconvenio
        End Get
        Set(ByVal ppercentualpagoconvenio As Decimal)
            Me.mpercentualpagoconvenio = ppercentualpagoconvenio
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal pNumRegistros As Double)
            Me.mNumRegistros = pNumRegistros
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idpedidoexame currently stored, not the next free one: with keys 3, 8
    ''' and 11 it returns 11. When RetornarIdNumerico yields 0 the result becomes 1, so callers
    ''' never receive 0 from here.
    ''' </summary>
    Public Function BuscarCod() As Int32
        Dim vstrSql As String
        Dim vCodigo As Int32
        vstrSql = "select idpedidoexame from tbpedidosexames order by idpedidoexame desc limit 1"
        Dim c As New clsDados
        vCodigo = c.RetornarIdNumerico(vstrSql)
        If vCodigo = 0 Then vCodigo = 1
        Return vCodigo
    End Function

    ''' <summary>
    ''' Loads the first row where the column named by Campo equals ValorAProcurar. Campo goes into
    ''' the SQL text as is, so it must be a real column name of tbpedidosexames. A Nothing value
    ''' fails on GetType before any query runs.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vStringSql As String
        Dim tipo As Type
        Dim dadosLidos As DataSet

        tipo = ValorAProcurar.GetType
        ' String and Char values are bound through @valor; every other type is concatenated into
        ' the text unquoted. So Buscar("idpedido", 42) builds "Where idpedido=42", while
        ' Buscar("areacoleta", "X") builds "Where areacoleta=@valor".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            vStringSql = "Select * From jalnenex.tbpedidosexames Where " & Campo & "=@valor"
        Else
            vStringSql = "Select * From jalnenex.tbpedidosexames Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim c As New clsDados
        ' The @valor parameter is passed in both branches; in the non-text branch the SQL has no
        ' placeholder for it.
        dadosLidos = c.RetornarDataSet(vStringSql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dadosLidos.Tables(0).Rows.Count

        ' Only row 0 is copied. With no rows, or with a null column, the matching field keeps
        ' whatever it held before, so reusing one instance for several searches can mix values
        ' from different rows.
        If NumRegistros > 0 Then
            ' Each assignment converts the Object from the DataRow implicitly to the property
            ' type. This needs Option Strict Off and throws if a column holds a value that cannot
            ' convert.
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpedidoexame")) Then _
            Me.idpedidoexame = dadosLidos.Tables(0).Rows(0)("idpedidoexame")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpedido")) Then _
            Me.idpedido = dadosLidos.Tables(0).Rows(0)("idpedido")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idexame")) Then _
            Me.idexame = dadosLidos.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idmaterial")) Then _
            Me.idmaterial = dadosLidos.Tables(0).Rows(0)("idmaterial")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpostodecoleta")) Then _
            Me.idpostodecoleta = dadosLidos.Tables(0).Rows(0)("idpostodecoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("datacoleta")) Then _
            Me.datacoleta = dadosLidos.Tables(0).Rows(0)("datacoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("materialpendente")) Then _
            Me.materialpendente = dadosLidos.Tables(0).Rows(0)("materialpendente")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")) Then _
            Me.dataprevistaentreda = dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("horariocoleta")) Then _
            Me.horariocoleta = dadosLidos.Tables(0).Rows(0)("horariocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("areacoleta")) Then _
            Me.areacoleta = dadosLidos.Tables(0).Rows(0)("areacoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoracobrar")) Then _
            Me.valoracobrar = dadosLidos.Tables(0).Rows(0)("valoracobrar")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoracobrarcliente")) Then _
            Me.valoracobrarcliente = dadosLidos.Tables(0).Rows(0)("valoracobrarcliente")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoradicionalacobrar")) Then _
            Me.valoradicionalacobrar = dadosLidos.Tables(0).Rows(0)("valoradicionalacobrar")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valorpago")) Then _
            Me.valorpago = dadosLidos.Tables(0).Rows(0)("valorpago")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idfuncionariocoleta")) Then _
            Me.idfuncionariocoleta = dadosLidos.Tables(0).Rows(0)("idfuncionariocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idusuarioinfocoleta")) Then _
            Me.idusuarioinfocoleta = dadosLidos.Tables(0).Rows(0)("idusuarioinfocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("senhaautorizacaoconvenio")) Then _
            Me.senhaautorizacaoconvenio = dadosLidos.Tables(0).Rows(0)("senhaautorizacaoconvenio")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("enviaremail")) Then _
            Me.enviaremail = dadosLidos.Tables(0).Rows(0)("enviaremail")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("dataautorizacao")) Then _
            Me.dataautorizacao = dadosLidos.Tables(0).Rows(0)("dataautorizacao")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("qtdch")) Then _
            Me.qtdch = dadosLidos.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valorreal")) Then _
            Me.valorreal = dadosLidos.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("percentualpagoconvenio")) Then _
            Me.percentualpagoconvenio = dadosLidos.Tables(0).Rows(0)("percentualpagoconvenio")
        End If
    End Sub
    ''' <summary>
    ''' Same copy as Buscar, but keyed on the order and exam pair. Both arguments are spliced in
    ''' without quotes, so they must be numeric text: "12" and "7" give "where idpedido=12 and
    ''' idexame = 7;". If several rows share the pair, only the first returned is loaded.
    ''' </summary>
    Public Sub BuscarExame(pidPedido As String, pIdExame As String)
        Dim vStringSql As String
        Dim dadosLidos As DataSet

        vStringSql = "Select * From jalnenex.tbpedidosexames Where idpedido=" & pidPedido & " and idexame = " & pIdExame & ";"
        Dim c As New clsDados
        dadosLidos = c.RetornarDataSet(vStringSql)
        NumRegistros = dadosLidos.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpedidoexame")) Then Me.idpedidoexame = dadosLidos.Tables(0).Rows(0)("idpedidoexame")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpedido")) Then Me.idpedido = dadosLidos.Tables(0).Rows(0)("idpedido")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idexame")) Then Me.idexame = dadosLidos.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idmaterial")) Then Me.idmaterial = dadosLidos.Tables(0).Rows(0)("idmaterial")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idpostodecoleta")) Then Me.idpostodecoleta = dadosLidos.Tables(0).Rows(0)("idpostodecoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("datacoleta")) Then Me.datacoleta = dadosLidos.Tables(0).Rows(0)("datacoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("materialpendente")) Then Me.materialpendente = dadosLidos.Tables(0).Rows(0)("materialpendente")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")) Then Me.dataprevistaentreda = dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("horariocoleta")) Then Me.horariocoleta = dadosLidos.Tables(0).Rows(0)("horariocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("areacoleta")) Then Me.areacoleta = dadosLidos.Tables(0).Rows(0)("areacoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoracobrar")) Then Me.valoracobrar = dadosLidos.Tables(0).Rows(0)("valoracobrar")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoracobrarcliente")) Then Me.valoracobrarcliente = dadosLidos.Tables(0).Rows(0)("valoracobrarcliente")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valoradicionalacobrar")) Then Me.valoradicionalacobrar = dadosLidos.Tables(0).Rows(0)("valoradicionalacobrar")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valorpago")) Then Me.valorpago = dadosLidos.Tables(0).Rows(0)("valorpago")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idfuncionariocoleta")) Then Me.idfuncionariocoleta = dadosLidos.Tables(0).Rows(0)("idfuncionariocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("idusuarioinfocoleta")) Then Me.idusuarioinfocoleta = dadosLidos.Tables(0).Rows(0)("idusuarioinfocoleta")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("senhaautorizacaoconvenio")) Then Me.senhaautorizacaoconvenio = dadosLidos.Tables(0).Rows(0)("senhaautorizacaoconvenio")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("enviaremail")) Then Me.enviaremail = dadosLidos.Tables(0).Rows(0)("enviaremail")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("dataautorizacao")) Then Me.dataautorizacao = dadosLidos.Tables(0).Rows(0)("dataautorizacao")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("qtdch")) Then Me.qtdch = dadosLidos.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("valorreal")) Then Me.valorreal = dadosLidos.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("percentualpagoconvenio")) Then Me.percentualpagoconvenio = dadosLidos.Tables(0).Rows(0)("percentualpagoconvenio")
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current field values. The column list and the VALUES list each
    ''' hold 21 entries in the same order, so adding or moving a column means changing both lists in
    ''' step. midpedidoexame is neither written nor read back after the insert.
    ''' </summary>
    Public Sub Gravar()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("insert into jalnenex.tbpedidosexames ")
        vStringSql.Append(" (")
        vStringSql.Append("idpedido")
        vStringSql.Append(", ")
        vStringSql.Append("idexame")
        vStringSql.Append(", ")
        vStringSql.Append("idpostodecoleta")
        vStringSql.Append(", ")
        vStringSql.Append("idmaterial")
        vStringSql.Append(", ")
        vStringSql.Append("datacoleta")
        vStringSql.Append(", ")
        vStringSql.Append("materialpendente")
        vStringSql.Append(", ")
        vStringSql.Append("dataprevistaentreda")
        vStringSql.Append(", ")
        vStringSql.Append("horariocoleta")
        vStringSql.Append(", ")
        vStringSql.Append("areacoleta")
        vStringSql.Append(", ")
        vStringSql.Append("valoracobrar")
        vStringSql.Append(", ")
        vStringSql.Append("valoracobrarcliente")
        vStringSql.Append(", ")
        vStringSql.Append("valorpago")
        vStringSql.Append(", ")
        vStringSql.Append("valoradicionalacobrar")
        vStringSql.Append(", ")
        vStringSql.Append("idfuncionariocoleta")
        vStringSql.Append(", ")
        vStringSql.Append("idusuarioinfocoleta")
        vStringSql.Append(", ")
        vStringSql.Append("senhaautorizacaoconvenio")
        vStringSql.Append(", ")
        vStringSql.Append("enviaremail")
        vStringSql.Append(", ")
        vStringSql.Append("dataautorizacao")
        vStringSql.Append(", ")
        vStringSql.Append("qtdch")
        vStringSql.Append(", ")
        vStringSql.Append("valorreal")
        vStringSql.Append(", ")
        vStringSql.Append("percentualpagoconvenio")
        vStringSql.Append(") ")
        vStringSql.Append(" VALUES (")
        ' Integer fields are appended through StringBuilder.Append, which writes their decimal
        ' digits with no quotes.
        vStringSql.Append(midpedido)
        vStringSql.Append(", ")
        vStringSql.Append(midexame)
        vStringSql.Append(", ")
        vStringSql.Append(midpostodecoleta)
        vStringSql.Append(", ")
        vStringSql.Append(midmaterial)
        vStringSql.Append(", ")
        ' The empty strings on both sides add no quotes, so whatever FormatoDataSql returns goes
        ' into the statement as the full literal.
        vStringSql.Append("" & FormatoDataSql(mdatacoleta) & "")
        vStringSql.Append(", ")
        vStringSql.Append(mmaterialpendente)
        vStringSql.Append(", ")
        vStringSql.Append("" & FormatoDataSql(mdataprevistaentreda) & "")
        vStringSql.Append(", ")
        ' Backslashes and single quotes are both doubled before the value is wrapped in quotes, so
        ' O'Neil\A is written as 'O''Neil\\A'.
        vStringSql.Append("'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        vStringSql.Append("'" & Replace(Replace(mareacoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        Dim valor1 As String
        ' Decimal.ToString with no provider uses the current culture, so 12.5 may come out as
        ' "12,5". The text is passed through FormatoDecimalSql before it reaches the SQL.
        valor1 = mvaloracobrar.ToString
        valor1 = FormatoDecimalSql(valor1)
        vStringSql.Append(valor1)
        vStringSql.Append(", ")
        Dim valor2 As String
        valor2 = mvaloracobrarcliente.ToString
        valor2 = FormatoDecimalSql(valor2)
        vStringSql.Append(valor2)
        vStringSql.Append(", ")
        Dim valor3 As String
        valor3 = mvalorpago.ToString
        valor3 = FormatoDecimalSql(valor3)
        vStringSql.Append(valor3)
        vStringSql.Append(", ")
        Dim valor4 As String
        valor4 = mvaloradicionalacobrar.ToString
        valor4 = FormatoDecimalSql(valor4)
        vStringSql.Append(valor4)
        vStringSql.Append(", ")
        vStringSql.Append(midfuncionariocoleta)
        vStringSql.Append(", ")
        vStringSql.Append(midusuarioinfocoleta)
        vStringSql.Append(", ")
        ' Here single quotes are removed rather than doubled: abc'd is stored as 'abcd'.
        vStringSql.Append("'" & Replace(Replace(msenhaautorizacaoconvenio, "\", "\\"), "'", "") & "'")
        vStringSql.Append(", ")
        vStringSql.Append(menviaremail)
        vStringSql.Append(", ")
        vStringSql.Append("" & FormatoDataSql(mdataautorizacao) & "")
        vStringSql.Append(", ")
        Dim valor5 As String
        valor5 = mqtdch.ToString
        valor5 = FormatoDecimalSql(valor5)
        vStringSql.Append(valor5)
        vStringSql.Append(", ")
        Dim valor6 As String
        valor6 = mvalorreal.ToString
        valor6 = FormatoDecimalSql(valor6)
        vStringSql.Append(valor6)
        vStringSql.Append(", ")
        Dim valor7 As String
        valor7 = mpercentualpagoconvenio.ToString
        valor7 = FormatoDecimalSql(valor7)
        vStringSql.Append(valor7)
        vStringSql.Append(");")

        ' The statement is handed to clsDados.ExecutarComando; nothing here inspects a result or
        ' row count.
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every column that Gravar inserts, in the same order, for the row whose key is
    ''' midpedidoexame. Fields never loaded or set are written as their defaults: 0, the year-1 date
    ''' through FormatoDataSql, or the FormatoDecimalSql form of 0. The object should therefore be
    ''' filled by Buscar or BuscarExame first.
    ''' </summary>
    Public Sub Editar()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Update jalnenex.tbpedidosexames ")
        vStringSql.Append("set ")
        vStringSql.Append("idpedido=")
        vStringSql.Append(midpedido)
        vStringSql.Append(", ")
        vStringSql.Append("idexame=")
        vStringSql.Append(midexame)
        vStringSql.Append(", ")
        vStringSql.Append("idpostodecoleta=")
        vStringSql.Append(midpostodecoleta)
        vStringSql.Append(", ")
        vStringSql.Append("idmaterial=")
        vStringSql.Append(midmaterial)
        vStringSql.Append(", ")
        vStringSql.Append("datacoleta=")
        vStringSql.Append(FormatoDataSql(mdatacoleta))
        vStringSql.Append(", ")
        vStringSql.Append("materialpendente=")
        vStringSql.Append(mmaterialpendente)
        vStringSql.Append(", ")
        vStringSql.Append("dataprevistaentreda=")
        vStringSql.Append(FormatoDataSql(mdataprevistaentreda))
        vStringSql.Append(", ")
        vStringSql.Append("horariocoleta=")
        vStringSql.Append("'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        vStringSql.Append("areacoleta=")
        vStringSql.Append("'" & Replace(Replace(mareacoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        Dim valor1 As String
        valor1 = mvaloracobrar.ToString
        valor1 = FormatoDecimalSql(valor1)
        vStringSql.Append("valoracobrar=")
        vStringSql.Append(valor1)
        vStringSql.Append(", ")
        Dim valor2 As String
        valor2 = mvaloracobrarcliente.ToString
        valor2 = FormatoDecimalSql(valor2)
        vStringSql.Append("valoracobrarcliente=")
        vStringSql.Append(valor2)
        vStringSql.Append(", ")
        Dim valor3 As String
        valor3 = mvalorpago.ToString
        valor3 = FormatoDecimalSql(valor3)
        vStringSql.Append("valorpago=")
        vStringSql.Append(valor3)
        vStringSql.Append(", ")
        Dim valor4 As String
        valor4 = mvaloradicionalacobrar.ToString
        valor4 = FormatoDecimalSql(valor4)
        vStringSql.Append("valoradicionalacobrar=")
        vStringSql.Append(valor4)
        vStringSql.Append(", ")
        vStringSql.Append("idfuncionariocoleta=")
        vStringSql.Append(midfuncionariocoleta)
        vStringSql.Append(", ")
        vStringSql.Append("idusuarioinfocoleta=")
        vStringSql.Append(midusuarioinfocoleta)
        vStringSql.Append(", ")
        vStringSql.Append("senhaautorizacaoconvenio=")
        vStringSql.Append("'" & Replace(Replace(msenhaautorizacaoconvenio, "\", "\\"), "'", "") & "'")
        vStringSql.Append(", ")
        vStringSql.Append("enviaremail=")
        vStringSql.Append(menviaremail)
        vStringSql.Append(", ")
        vStringSql.Append("dataautorizacao=")
        vStringSql.Append(FormatoDataSql(mdataautorizacao))
        vStringSql.Append(", ")
        Dim valor5 As String
        valor5 = mqtdch.ToString
        valor5 = FormatoDecimalSql(valor5)
        vStringSql.Append("qtdch=")
        vStringSql.Append(valor5)
        vStringSql.Append(", ")
        Dim valor6 As String
        valor6 = mvalorreal.ToString
        valor6 = FormatoDecimalSql(valor6)
        vStringSql.Append("valorreal=")
        vStringSql.Append(valor6)
        vStringSql.Append(", ")
        Dim valor7 As String
        valor7 = mpercentualpagoconvenio.ToString
        valor7 = FormatoDecimalSql(valor7)
        vStringSql.Append("percentualpagoconvenio=")
        vStringSql.Append(valor7)
        ' The where clause follows the last value without a comma, so a column added after
        ' percentualpagoconvenio needs its own ", " before this.
        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(midpedidoexame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Updates only the order, exam, collection site, material, both dates, the pending-material
    ''' flag, collection time, area and collecting employee. It leaves the money columns,
    ''' idusuarioinfocoleta and the authorization fields as stored.
    ''' </summary>
    Public Sub EditarBasico()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Update jalnenex.tbpedidosexames ")
        vStringSql.Append("set ")
        vStringSql.Append("idpedido=")
        vStringSql.Append(midpedido)
        vStringSql.Append(", ")
        vStringSql.Append("idexame=")
        vStringSql.Append(midexame)
        vStringSql.Append(", ")
        vStringSql.Append("idpostodecoleta=")
        vStringSql.Append(midpostodecoleta)
        vStringSql.Append(", ")
        vStringSql.Append("idmaterial=")
        vStringSql.Append(midmaterial)
        vStringSql.Append(", ")
        vStringSql.Append("datacoleta=")
        vStringSql.Append(FormatoDataSql(mdatacoleta))
        vStringSql.Append(", ")
        vStringSql.Append("materialpendente=")
        vStringSql.Append(mmaterialpendente)
        vStringSql.Append(", ")
        vStringSql.Append("dataprevistaentreda=")
        vStringSql.Append(FormatoDataSql(mdataprevistaentreda))
        vStringSql.Append(", ")
        vStringSql.Append("horariocoleta=")
        vStringSql.Append("'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        vStringSql.Append("areacoleta=")
        vStringSql.Append("'" & Replace(Replace(mareacoleta, "\", "\\"), "'", "''") & "'")
        vStringSql.Append(", ")
        vStringSql.Append("idfuncionariocoleta=")
        vStringSql.Append(midfuncionariocoleta)
        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(midpedidoexame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Updates the authorization code, optionally its date, and enviaremail for the row keyed by
    ''' midpedidoexame.
    ''' </summary>
    Public Sub EditarAutorizacao()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Update jalnenex.tbpedidosexames ")
        vStringSql.Append("set ")
        vStringSql.Append("senhaautorizacaoconvenio=")
        vStringSql.Append("'" & Replace(Replace(msenhaautorizacaoconvenio, "\", "\\"), "'", "") & "'")
        ' The default Date has year 1, so an authorization date that was never set fails this test
        ' and the stored dataautorizacao is left alone.
        If Year(mdataautorizacao) > 1900 Then
            vStringSql.Append(", ")
            vStringSql.Append("dataautorizacao=")
            vStringSql.Append(FormatoDataSql(mdataautorizacao))
        End If
        ' The comma comes after the optional block, so the statement stays valid whether or not
        ' dataautorizacao was added.
        vStringSql.Append(", ")
        vStringSql.Append("enviaremail=")
        vStringSql.Append(menviaremail)
        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(midpedidoexame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Writes the seven numeric columns (four amounts, qtdch, valorreal and percentualpagoconvenio)
    ''' without touching identifiers, dates or text.
    ''' </summary>
    Public Sub EditarValores()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Update jalnenex.tbpedidosexames ")
        vStringSql.Append("set ")
        Dim valor1 As String
        valor1 = mvaloracobrar.ToString
        valor1 = FormatoDecimalSql(valor1)
        vStringSql.Append("valoracobrar=")
        vStringSql.Append(valor1)
        vStringSql.Append(", ")
        Dim valor2 As String
        valor2 = mvaloracobrarcliente.ToString
        valor2 = FormatoDecimalSql(valor2)
        vStringSql.Append("valoracobrarcliente=")
        vStringSql.Append(valor2)
        vStringSql.Append(", ")
        Dim valor3 As String
        valor3 = mvalorpago.ToString
        valor3 = FormatoDecimalSql(valor3)
        vStringSql.Append("valorpago=")
        vStringSql.Append(valor3)
        vStringSql.Append(", ")
        Dim valor4 As String
        valor4 = mvaloradicionalacobrar.ToString
        valor4 = FormatoDecimalSql(valor4)
        vStringSql.Append("valoradicionalacobrar=")
        vStringSql.Append(valor4)
        vStringSql.Append(", ")
        Dim valor5 As String
        valor5 = mqtdch.ToString
        valor5 = FormatoDecimalSql(valor5)
        vStringSql.Append("qtdch=")
        vStringSql.Append(valor5)
        vStringSql.Append(", ")
        Dim valor6 As String
        valor6 = mvalorreal.ToString
        valor6 = FormatoDecimalSql(valor6)
        vStringSql.Append("valorreal=")
        vStringSql.Append(valor6)
        vStringSql.Append(", ")
        Dim valor7 As String
        valor7 = mpercentualpagoconvenio.ToString
        valor7 = FormatoDecimalSql(valor7)
        vStringSql.Append("percentualpagoconvenio=")
        vStringSql.Append(valor7)
        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(midpedidoexame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Sets valorpago from the stored columns of the row given by pIdPedidoExame, not from this
    ''' object's fields or key.
    ''' </summary>
    Public Sub EditarValorPago(pIdPedidoExame As Integer, pCliente As Boolean)
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Update jalnenex.tbpedidosexames ")
        vStringSql.Append("set ")
        Dim valor1 As String
        valor1 = mvalorpago.ToString
        valor1 = FormatoDecimalSql(valor1)
        vStringSql.Append("valorpago=")
        ' With pCliente, the paid value becomes valoracobrarcliente; otherwise valoracobrar minus
        ' valoracobrarcliente is added to the current valorpago. For stored values 0, 100 and 30,
        ' that gives 30 in the first case and 70 in the second. Running the second case again
        ' raises it to 140, since it adds to what is stored.
        If pCliente Then
            vStringSql.Append(" (valoracobrarcliente) ")
        Else
            vStringSql.Append(" (valorpago+(valoracobrar-valoracobrarcliente)) ")
        End If

        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(pIdPedidoExame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose key is midpedidoexame; the in-memory fields are left unchanged.
    ''' </summary>
    Public Sub Excluir()
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Delete From jalnenex.tbpedidosexames ")
        vStringSql.Append(" where idpedidoexame=")
        vStringSql.Append(midpedidoexame & ";")
        Dim c As New clsDados
        c.ExecutarComando(vStringSql.ToString)
    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from three raw strings. The caller supplies the
    ''' operator and a value already formatted for SQL, with quotes for text: ("idpedido", "=",
    ''' "12") selects every column of the rows of order 12. The DataSet is returned as clsDados
    ''' produced it.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, Parametro As String, Valor As String, Optional tipo As String = "") As DataSet
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Select * From jalnenex.tbpedidosexames ")
        vStringSql.Append("where " & Campo & " ")
        vStringSql.Append(Parametro & " ")
        vStringSql.Append(Valor)
        Dim vSqldaresult As String
        vSqldaresult = vStringSql.ToString
        Dim c As New clsDados
        Dim dadosLidos As DataSet
        dadosLidos = c.RetornarDataSet(vStringSql.ToString)
        Return dadosLidos
    End Function

    ''' <summary>
    ''' Returns one row per section among the exams matching the condition. idexame exists in both a
    ''' and b, so a condition on it has to use an alias such as a.idexame. Rows whose exam has no
    ''' section still appear, grouped under a null idsecao.
    ''' </summary>
    Public Function PesquisarSecao(ByVal Campo As String, Parametro As String, Valor As String) As DataSet
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Select c.idsecao, c.descricao as secao From jalnenex.tbpedidosexames a left join jalnenex.tbexames b on a.idexame = b.idexame left join jalnenex.tbsecoes c on b.idsecao = c.idsecao ")
        vStringSql.Append("where " & Campo & " ")
        vStringSql.Append(Parametro & " ")
        vStringSql.Append(Valor)
        vStringSql.Append(" group by c.idsecao ")
        Dim vSqldaresult As String
        vSqldaresult = vStringSql.ToString
        Dim c As New clsDados
        Dim dadosLidos As DataSet
        dadosLidos = c.RetornarDataSet(vStringSql.ToString)
        Return dadosLidos
    End Function

    ''' <summary>
    ''' Uses the same raw condition as Pesquisar and returns the nine amount and key columns, sorted
    ''' ascending by valoracobrar plus valoradicionalacobrar. In MySQL that sum is null if either
    ''' column is null, and null sorts first in ascending order.
    ''' </summary>
    Public Function PesquisarValor(ByVal Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim vStringSql As New StringBuilder()
        vStringSql.Append("Select valorpago, valorreal, qtdch, valoracobrar, valoracobrarcliente, valoradicionalacobrar, idpedidoexame, idpedido, idexame From jalnenex.tbpedidosexames ")
        vStringSql.Append("where " & Campo & " ")
        vStringSql.Append(Parametro & " ")
        vStringSql.Append(Valor)
        vStringSql.Append(" order by (valoracobrar+valoradicionalacobrar) ")
        Dim vSqldaresult As String
        vSqldaresult = vStringSql.ToString
        Dim c As New clsDados
        Dim dadosLidos As DataSet
        dadosLidos = c.RetornarDataSet(vStringSql.ToString)
        Return dadosLidos
    End Function

    '#Os Parâmetros são o Id do exame, Id do convenio, Id do convênio plano e o valor a retornar (1=valor do exame, 2=valor real, 3=quantidade de CH)
    Public Function PrecoDoExame(pIdExame As Int32, pIdConvenio As Int32, pIdConvenioPlano As Int32, pValorARetornar As Int32) As Double
        Dim vQtdCh As Double
        Dim vValorCh As Double
        Dim vValorReal As Double
        Dim vValor As Double
        Dim vPercentualPagoConvenio As Double

        Dim convenio As New clnConvenios
        convenio.Buscar("idconvenio", pIdConvenio)
        If convenio.NumRegistros = 0 Then
            MsgBox("Informe um convênio válido", MsgBoxStyle.Critical, "Calcular Valor do Exame")
            Return 0
        End If
        Dim exameDoConvenioPreco As New clnExamepreco
        ' The exam price is looked up with the convenio's idtabeladeprecos and the exam id.
        exameDoConvenioPreco.BuscarPreco("idtabeladeprecos", convenio.idtabeladeprecos, pIdExame)
        If exameDoConvenioPreco.NumRegistros = 0 Then
            MsgBox("Verifique a tabela de Convênio e informe uma tabela de preços válida para o convênio selecionado" & Chr(13) & _
               "Certifique-se que o exame solicitado esteja nessa tabela.", MsgBoxStyle.Critical, "Calcular Valor do Exame")
            Return 0
        End If

        Dim convenioPrecoValor As New clnConveioexamepreco
        convenioPrecoValor.Buscar("idexamepreco", exameDoConvenioPreco.idexamepreco)
        If convenio.NumRegistros = 0 Then
            MsgBox("Não existe um valor cadastrado para esse exame nesse convênio", MsgBoxStyle.Critical, "Calcular Valor do Exame")
            Return 0
        End If

        ' valorreal and qtdch come from the exam price record found above, not from this object's
        ' fields.
        vValorReal = exameDoConvenioPreco.valorreal
        vQtdCh = exameDoConvenioPreco.qtdch

        Dim convPlano As New clnConvenioplanos
        convPlano.Buscar("idconvenioplano", pIdConvenioPlano)
        vPercentualPagoConvenio = convPlano.percentualpagoconvenio


        ' tipovalor 0 prices the exam at its real value. Any other tipovalor multiplies the CH
        ' quantity by the convenio's valordoch, so 30 CH at 0.5 gives 15.
        If convenio.tipovalor = 0 Then
            vValor = vValorReal
        Else
            vValor = (vQtdCh * Convert.ToDouble(convenio.valordoch))
        End If

        convenioPrecoValor = Nothing
        convPlano = Nothing
        convenioPrecoValor = Nothing
        exameDoConvenioPreco = Nothing

        ' Selector: 1 returns the computed price, 2 the real value and 3 the CH quantity; any
        ' other number returns 0 without a message.
        If pValorARetornar = 1 Then
            Return vValor
        ElseIf pValorARetornar = 2 Then
            Return vValorReal
        ElseIf pValorARetornar = 3 Then
            Return vQtdCh
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Returns the latest dataprevistaentreda among rows where Campo equals ValorAProcurar, or
    ''' today's date when no row matches or the found date is null. ValorAProcurar is concatenated
    ''' without quotes, so text values must bring their own.
    ''' </summary>
    Public Function BuscarUltimaDataEntrega(ByVal Campo As String, ByVal ValorAProcurar As Object) As Date
        Dim vStringSql As String
        Dim c As New clsDados
        Dim vMaiorData As Date
        Dim dadosLidos As DataSet
        vMaiorData = Date.Today

        ' The table is named without the jalnenex prefix used elsewhere, so this query depends on
        ' the connection's default database. MySQL sorts nulls last in descending order, so row 0
        ' is null only when every matching row lacks the date.
        vStringSql = "select dataprevistaentreda from tbpedidosexames where " & Campo & " = " & ValorAProcurar & " order by dataprevistaentreda desc limit 1"
        dadosLidos = c.RetornarDataSet(vStringSql)
        ' This also overwrites NumRegistros, which other code may be reading after a Buscar on the
        ' same instance.
        NumRegistros = dadosLidos.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")) Then _
        vMaiorData = dadosLidos.Tables(0).Rows(0)("dataprevistaentreda")
        End If
        dadosLidos.Dispose()
        dadosLidos = Nothing
        c = Nothing

        Return vMaiorData
    End Function

    ''' <summary>
    ''' Returns True when any order containing the given exam belongs to a client whose vet is
    ''' nonzero. The check is not limited to one order.
    ''' </summary>
    Public Function possuiPedidoVeterinario(pidexame As Integer) As Boolean
        Dim eVeterinario As Boolean = False
        Dim vStringSql As String
        Dim dadosLidos As DataSet
        Dim c As New clsDados
        ' The where conditions on exames and clientes drop rows where those left joins found
        ' nothing, so the joins act as inner joins here. Only the row count is used, not the
        ' selected vet column.
        vStringSql = "select exames.vet from jalnenex.tbpedidos pedidos left join jalnenex.tbpedidosexames pedidosexames on pedidosexames.idpedido = pedidos.idpedido " & _
                      " left join jalnenex.tbexames exames on exames.idexame = pedidosexames.idexame" & _
                      " left join jalnenex.tbclientes clientes on clientes.idcliente = pedidos.idcliente" & _
                      " where exames.idexame = " & pidexame & " and clientes.vet <> 0;"
        dadosLidos = c.RetornarDataSet(vStringSql)
        eVeterinario = dadosLidos.Tables(0).Rows.Count > 0
        dadosLidos.Dispose()
        Return eVeterinario
    End Function
End Class
