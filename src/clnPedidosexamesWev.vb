''' <summary>
''' Maps one row of the tbpedidosexames table, in the schema named by vNomeEsquemaWeb, onto a set of
''' properties, and reads, inserts, updates and deletes that row through clsDados. The lookup
''' methods Buscar and BuscarExame copy the first matching row's non-NULL columns into the private
''' fields and record the row count in NumRegistros, which callers check before trusting the
''' properties. The write methods build SQL text directly from the current field values, so the
''' fields must be filled by a lookup or by the caller before Gravar, Editar, EditarBasico or
''' Excluir run. The key idpedidoexame decides which row the updates and the delete reach. Pesquisar
''' and PesquisarValor return raw DataSets from where clauses the caller supplies, while BuscarCod
''' and BuscarUltimaDataEntrega each return a single derived value.
''' </summary>
Public Class clnPedidosexamesWev
#Region "Atributos Encapsulados"

    ''' <summary>
    ''' Key of the row. Editar, EditarBasico and Excluir use it as their only where condition, and
    ''' Gravar inserts it explicitly rather than letting the database assign it, so it must be set
    ''' before any of these run.
    ''' </summary>
    Private midpedidoexame As Integer
    Private midpedido As Integer
    Private midexame As Integer
    Private midpostodecoleta As Integer
    Private midmaterial As Integer
    ''' <summary>
    ''' DateTime fields hold DateTime.MinValue when never set, or when a lookup found the column
    ''' NULL, and Gravar and Editar still write that value through FormatoDataSql.
    ''' </summary>
    Private mdatacoleta As DateTime
    Private mmaterialpendente As Integer
    Private mdataprevistaentreda As DateTime
    ''' <summary>
    ''' Free text. On every write, backslashes are doubled and single quotes are dropped, so a value
    ''' read back after a save can differ from the one that was set.
    ''' </summary>
    Private mhorariocoleta As String
    ''' <summary>
    ''' Decimal money and quantity fields start at 0 and are always written unquoted, through
    ''' ToString followed by FormatoDecimalSql.
    ''' </summary>
    Private mvaloracobrar As Decimal
    Private mvaloracobrarcliente As Decimal
    Private mvalorpago As Decimal
    Private mvaloradicionalacobrar As Decimal
    Private midfuncionariocoleta As Integer
    Private midusuarioinfocoleta As Integer
    ''' <summary>
    ''' Written with the same quote-dropping and backslash-doubling as horariocoleta.
    ''' </summary>
    Private msenhaautorizacaoconvenio As String
    Private menviaremail As Integer
    Private mdataautorizacao As DateTime
    Private mqtdch As Decimal
    Private mvalorreal As Decimal
    Private mpercentualpagoconvenio As Decimal

#End Region

#Region "Atributos Públicos"

    ''' <summary>
    ''' Row count of the latest lookup. Buscar, BuscarExame and BuscarUltimaDataEntrega each
    ''' overwrite it, so it only describes whichever of those ran last.
    ''' </summary>
    Private mNumRegistros As Double

#End Region

#Region "Propriedades Encapsuladas"

    ''' <summary>
    ''' Plain accessor over the key field. Setting it before Editar, EditarBasico or Excluir chooses
    ''' the row they change.
    ''' </summary>
    Public Property idpedidoexame() As Integer
        Get
            Return midpedidoexame
        End Get
        Set(ByVal value As Integer)
            midpedidoexame = value
        End Set
    End Property
    Public Property idpedido() As Integer
        Get
            Return midpedido
        End Get
        Set(ByVal value As Integer)
            midpedido = value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal value As Integer)
            midexame = value
        End Set
    End Property
    Public Property idpostodecoleta() As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(ByVal value As Integer)
            midpostodecoleta = value
        End Set
    End Property
    Public Property idmaterial() As Integer
        Get
            Return midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property
    Public Property datacoleta() As DateTime
        Get
            Return mdatacoleta
        End Get
        Set(ByVal value As DateTime)
            mdatacoleta = value
        End Set
    End Property
    Public Property materialpendente() As Integer
        Get
            Return mmaterialpendente
        End Get
        Set(ByVal value As Integer)
            mmaterialpendente = value
        End Set
    End Property
    Public Property dataprevistaentreda() As DateTime
        Get
            Return mdataprevistaentreda
        End Get
        Set(ByVal value As DateTime)
            mdataprevistaentreda = value
        End Set
    End Property
    Public Property horariocoleta() As String
        Get
            Return mhorariocoleta
        End Get
        Set(ByVal value As String)
            mhorariocoleta = value
        End Set
    End Property
    Public Property valoracobrar() As Decimal
        Get
            Return mvaloracobrar
        End Get
        Set(ByVal value As Decimal)
            mvaloracobrar = value
        End Set
    End Property
    Public Property valoracobrarcliente() As Decimal
        Get
            Return mvaloracobrarcliente
        End Get
        Set(ByVal value As Decimal)
            mvaloracobrarcliente = value
        End Set
    End Property
    Public Property valorpago() As Decimal
        Get
            Return mvalorpago
        End Get
        Set(ByVal value As Decimal)
            mvalorpago = value
        End Set
    End Property
    Public Property valoradicionalacobrar() As Decimal
        Get
            Return mvaloradicionalacobrar
        End Get
        Set(ByVal value As Decimal)
            mvaloradicionalacobrar = value
        End Set
    End Property
    Public Property idfuncionariocoleta() As Integer
        Get
            Return midfuncionariocoleta
        End Get
        Set(ByVal value As Integer)
            midfuncionariocoleta = value
        End Set
    End Property
    Public Property idusuarioinfocoleta() As Integer
        Get
            Return midusuarioinfocoleta
        End Get
        Set(ByVal value As Integer)
            midusuarioinfocoleta = value
        End Set
    End Property
    Public Property senhaautorizacaoconvenio() As String
        Get
            Return msenhaautorizacaoconvenio
        End Get
        Set(ByVal value As String)
            msenhaautorizacaoconvenio = value
        End Set
    End Property
    Public Property enviaremail() As Integer
        Get
            Return menviaremail
        End Get
        Set(ByVal value As Integer)
            menviaremail = value
        End Set
    End Property
    Public Property dataautorizacao() As DateTime
        Get
            Return mdataautorizacao
        End Get
        Set(ByVal value As DateTime)
            mdataautorizacao = value
        End Set
    End Property
    Public Property qtdch() As Decimal
        Get
            Return mqtdch
        End Get
        Set(ByVal value As Decimal)
            mqtdch = value
        End Set
    End Property
    Public Property valorreal() As Decimal
        Get
            Return mvalorreal
        End Get
        Set(ByVal value As Decimal)
            mvalorreal = value
        End Set
    End Property
    Public Property percentualpagoconvenio() As Decimal
        Get
            Return mpercentualpagoconvenio
        End Get
        Set(ByVal value As Decimal)
            mpercentualpagoconvenio = value
        End Set
    End Property
    ''' <summary>
    ''' The setter is public, but every lookup replaces the value, so a count set by a caller lasts
    ''' only until the next lookup.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

#End Region

#Region "Métodos Comuns"

    ''' <summary>
    ''' Returns the largest idpedidoexame currently stored, not the next free one. When the lookup
    ''' yields 0, it returns 1 instead. For example, with keys 3, 9 and 57 present it returns 57,
    ''' not 58.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Sql As String
        Dim Cod As Integer


        ' The table name carries no schema prefix here, unlike Buscar, so MySQL resolves it
        ' against the connection's default database. The descending order with limit 1 picks the
        ' maximum key.
        Sql = "select idpedidoexame from tbpedidosexames order by idpedidoexame desc limit 1"
        Dim xDados As New clsDados
        Cod = xDados.RetornarIdNumerico(Sql)
        If Cod = 0 Then
            Cod = 1
        End If
        Return Cod

    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into this object. Campo is placed into
    ''' the SQL text unchanged, so it must be a column name of tbpedidosexames. ValorAProcurar must
    ''' not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim dsRetorno As DataSet

        'Detecta o tipo do parametro
        Dim Tipo As Type = ValorAProcurar.GetType
        ' Strings and chars go through the @valor parameter, so the MySQL provider handles their
        ' quoting. Any other type is concatenated with & and appears in its VB string form. For
        ' example, Buscar("idpedido", 42) gives "Where idpedido=42", while Buscar("horariocoleta",
        ' "08:00") gives "Where horariocoleta=@valor" with @valor bound to "08:00".
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbpedidosexames Where " & Campo & "=@valor"
        Else
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbpedidosexames Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim xDados As New clsDados
        ' The parameter is passed on both branches. In the numeric branch the SQL holds no @valor,
        ' so the bound value plays no part in the query.
        dsRetorno = xDados.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Callers read NumRegistros to tell a hit from a miss. On 0, the block below is skipped
        ' and every property keeps its previous value.
        NumRegistros = dsRetorno.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' Only the first row is read, even when several match. NULL columns are skipped rather
            ' than cleared, so on a reused instance a NULL column leaves the value from an earlier
            ' lookup in place.
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpedidoexame")) Then Me.idpedidoexame = CInt(dsRetorno.Tables(0).Rows(0)("idpedidoexame"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpedido")) Then Me.idpedido = CInt(dsRetorno.Tables(0).Rows(0)("idpedido"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idexame")) Then Me.idexame = CInt(dsRetorno.Tables(0).Rows(0)("idexame"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idmaterial")) Then Me.idmaterial = CInt(dsRetorno.Tables(0).Rows(0)("idmaterial"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpostodecoleta")) Then Me.idpostodecoleta = CInt(dsRetorno.Tables(0).Rows(0)("idpostodecoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("datacoleta")) Then Me.datacoleta = CDate(dsRetorno.Tables(0).Rows(0)("datacoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("materialpendente")) Then Me.materialpendente = CInt(dsRetorno.Tables(0).Rows(0)("materialpendente"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda")) Then Me.dataprevistaentreda = CDate(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("horariocoleta")) Then Me.horariocoleta = CStr(dsRetorno.Tables(0).Rows(0)("horariocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoracobrar")) Then Me.valoracobrar = CDec(dsRetorno.Tables(0).Rows(0)("valoracobrar"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoracobrarcliente")) Then Me.valoracobrarcliente = CDec(dsRetorno.Tables(0).Rows(0)("valoracobrarcliente"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoradicionalacobrar")) Then Me.valoradicionalacobrar = CDec(dsRetorno.Tables(0).Rows(0)("valoradicionalacobrar"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valorpago")) Then Me.valorpago = CDec(dsRetorno.Tables(0).Rows(0)("valorpago"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idfuncionariocoleta")) Then Me.idfuncionariocoleta = CInt(dsRetorno.Tables(0).Rows(0)("idfuncionariocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idusuarioinfocoleta")) Then Me.idusuarioinfocoleta = CInt(dsRetorno.Tables(0).Rows(0)("idusuarioinfocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("senhaautorizacaoconvenio")) Then Me.senhaautorizacaoconvenio = CStr(dsRetorno.Tables(0).Rows(0)("senhaautorizacaoconvenio"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("enviaremail")) Then Me.enviaremail = CInt(dsRetorno.Tables(0).Rows(0)("enviaremail"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("dataautorizacao")) Then Me.dataautorizacao = CDate(dsRetorno.Tables(0).Rows(0)("dataautorizacao"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("qtdch")) Then Me.qtdch = CDec(dsRetorno.Tables(0).Rows(0)("qtdch"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valorreal")) Then Me.valorreal = CDec(dsRetorno.Tables(0).Rows(0)("valorreal"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("percentualpagoconvenio")) Then Me.percentualpagoconvenio = CDec(dsRetorno.Tables(0).Rows(0)("percentualpagoconvenio"))
        End If
    End Sub

    ''' <summary>
    ''' Finds the line for one idpedido and idexame pair. Both ids arrive as strings and are
    ''' concatenated unquoted, so they must be numeric text. For example, ("15", "203") gives "Where
    ''' idpedido=15 and idexame = 203;".
    ''' </summary>
    Public Sub BuscarExame(ByVal pidPedido As String, ByVal pIdExame As String)
        Dim Sql As String
        Dim dsRetorno As DataSet

        Sql = "Select * From " & vNomeEsquemaWeb & ".tbpedidosexames Where idpedido=" & pidPedido & " and idexame = " & pIdExame & ";"

        Dim xDados As New clsDados
        dsRetorno = xDados.RetornarDataSet(Sql)
        ' Same rule as in Buscar: NumRegistros tells the caller whether the properties below were
        ' refreshed.
        NumRegistros = dsRetorno.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' The same column-to-property mapping as Buscar applies: first row only, and NULL
            ' columns leave the existing values untouched.
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpedidoexame")) Then Me.idpedidoexame = CInt(dsRetorno.Tables(0).Rows(0)("idpedidoexame"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpedido")) Then Me.idpedido = CInt(dsRetorno.Tables(0).Rows(0)("idpedido"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idexame")) Then Me.idexame = CInt(dsRetorno.Tables(0).Rows(0)("idexame"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idmaterial")) Then Me.idmaterial = CInt(dsRetorno.Tables(0).Rows(0)("idmaterial"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idpostodecoleta")) Then Me.idpostodecoleta = CInt(dsRetorno.Tables(0).Rows(0)("idpostodecoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("datacoleta")) Then Me.datacoleta = CDate(dsRetorno.Tables(0).Rows(0)("datacoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("materialpendente")) Then Me.materialpendente = CInt(dsRetorno.Tables(0).Rows(0)("materialpendente"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda")) Then Me.dataprevistaentreda = CDate(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("horariocoleta")) Then Me.horariocoleta = CStr(dsRetorno.Tables(0).Rows(0)("horariocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoracobrar")) Then Me.valoracobrar = CDec(dsRetorno.Tables(0).Rows(0)("valoracobrar"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoracobrarcliente")) Then Me.valoracobrarcliente = CDec(dsRetorno.Tables(0).Rows(0)("valoracobrarcliente"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valoradicionalacobrar")) Then Me.valoradicionalacobrar = CDec(dsRetorno.Tables(0).Rows(0)("valoradicionalacobrar"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valorpago")) Then Me.valorpago = CDec(dsRetorno.Tables(0).Rows(0)("valorpago"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idfuncionariocoleta")) Then Me.idfuncionariocoleta = CInt(dsRetorno.Tables(0).Rows(0)("idfuncionariocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("idusuarioinfocoleta")) Then Me.idusuarioinfocoleta = CInt(dsRetorno.Tables(0).Rows(0)("idusuarioinfocoleta"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("senhaautorizacaoconvenio")) Then Me.senhaautorizacaoconvenio = CStr(dsRetorno.Tables(0).Rows(0)("senhaautorizacaoconvenio"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("enviaremail")) Then Me.enviaremail = CInt(dsRetorno.Tables(0).Rows(0)("enviaremail"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("dataautorizacao")) Then Me.dataautorizacao = CDate(dsRetorno.Tables(0).Rows(0)("dataautorizacao"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("qtdch")) Then Me.qtdch = CDec(dsRetorno.Tables(0).Rows(0)("qtdch"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("valorreal")) Then Me.valorreal = CDec(dsRetorno.Tables(0).Rows(0)("valorreal"))
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("percentualpagoconvenio")) Then Me.percentualpagoconvenio = CDec(dsRetorno.Tables(0).Rows(0)("percentualpagoconvenio"))
        End If
    End Sub

    ''' <summary>
    ''' Inserts every field as a new row, including the key. The column list and the VALUES list are
    ''' built in the same order, so a new column must go at the same position in both.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New Text.StringBuilder

        strSQL.Append("insert into " & vNomeEsquemaWeb & ".tbpedidosexames ")
        strSQL.Append(" (")
        strSQL.Append("idpedidoexame")
        strSQL.Append(", ")
        strSQL.Append("idpedido")
        strSQL.Append(", ")
        strSQL.Append("idexame")
        strSQL.Append(", ")
        strSQL.Append("idpostodecoleta")
        strSQL.Append(", ")
        strSQL.Append("idmaterial")
        strSQL.Append(", ")
        strSQL.Append("datacoleta")
        strSQL.Append(", ")
        strSQL.Append("materialpendente")
        strSQL.Append(", ")
        strSQL.Append("dataprevistaentreda")
        strSQL.Append(", ")
        strSQL.Append("horariocoleta")
        strSQL.Append(", ")
        strSQL.Append("valoracobrar")
        strSQL.Append(", ")
        strSQL.Append("valoracobrarcliente")
        strSQL.Append(", ")
        strSQL.Append("valorpago")
        strSQL.Append(", ")
        strSQL.Append("valoradicionalacobrar")
        strSQL.Append(", ")
        strSQL.Append("idfuncionariocoleta")
        strSQL.Append(", ")
        strSQL.Append("idusuarioinfocoleta")
        strSQL.Append(", ")
        strSQL.Append("senhaautorizacaoconvenio")
        strSQL.Append(", ")
        strSQL.Append("enviaremail")
        strSQL.Append(", ")
        strSQL.Append("dataautorizacao")
        strSQL.Append(", ")
        strSQL.Append("qtdch")
        strSQL.Append(", ")
        strSQL.Append("valorreal")
        strSQL.Append(", ")
        strSQL.Append("percentualpagoconvenio")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' Integer fields go in unquoted through VB's & conversion, so any id the caller never set
        ' is inserted as 0.
        strSQL.Append("" & Me.midpedidoexame & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midpedido & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midexame & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midpostodecoleta & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midmaterial & "")
        strSQL.Append(", ")
        ' No quotes are added around FormatoDataSql's result here or in Editar, so the text it
        ' returns stands as the whole SQL value for the date.
        strSQL.Append("" & FormatoDataSql(Me.mdatacoleta) & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.mmaterialpendente & "")
        strSQL.Append(", ")
        strSQL.Append("" & FormatoDataSql(Me.mdataprevistaentreda) & "")
        strSQL.Append(", ")
        ' Backslashes are doubled so MySQL does not read them as escapes, and single quotes are
        ' removed rather than escaped, so the text stays a single literal. For example, 08'30\a is
        ' sent as '0830\\a' and stored as 0830\a.
        strSQL.Append("" & "'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'" & "")
        strSQL.Append(", ")

        Dim xValor As String
        ' Decimal.ToString follows the current culture, so under a comma-separator culture 12.5
        ' reaches FormatoDecimalSql as "12,5". Whatever that function returns is appended unquoted
        ' as the numeric value.
        xValor = Me.mvaloracobrar.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvaloracobrarcliente.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvalorpago.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvaloradicionalacobrar.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midfuncionariocoleta & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.midusuarioinfocoleta & "")
        strSQL.Append(", ")
        ' Same treatment as horariocoleta: backslashes are doubled and single quotes are dropped
        ' before the value is wrapped in quotes.
        strSQL.Append("" & "'" & Replace(Replace(msenhaautorizacaoconvenio, "\", "\\"), "'", "") & "'" & "")
        strSQL.Append(", ")
        strSQL.Append("" & Me.menviaremail & "")
        strSQL.Append(", ")
        strSQL.Append("" & FormatoDataSql(Me.mdataautorizacao) & "")
        strSQL.Append(", ")

        ' The last three decimals follow the same conversion path, and their order here must match
        ' qtdch, valorreal and percentualpagoconvenio in the column list.
        xValor = Me.mqtdch.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvalorreal.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mpercentualpagoconvenio.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("" & xValor & "")
        strSQL.Append(");")

        'Cria o objeto da classe clsDados
        Dim xDados As New clsDados
        'Excuta o comando sql de inserir 
        xDados.ExecutarComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Rewrites every column except the key for the row whose idpedidoexame matches. Fields that
    ''' were never loaded or set go out as 0 or DateTime.MinValue, so load the row first with Buscar
    ''' or BuscarExame when only a few fields are meant to change.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As New Text.StringBuilder

        strSQL.Append("Update " & vNomeEsquemaWeb & ".tbpedidosexames ")
        strSQL.Append("set ")
        strSQL.Append("idpedido=")
        strSQL.Append("" & Me.midpedido & "")
        strSQL.Append(", ")
        strSQL.Append("idexame=")
        strSQL.Append("" & Me.midexame & "")
        strSQL.Append(", ")
        strSQL.Append("idpostodecoleta=")
        strSQL.Append("" & Me.midpostodecoleta & "")
        strSQL.Append(", ")
        strSQL.Append("idmaterial=")
        strSQL.Append("" & Me.midmaterial & "")
        strSQL.Append(", ")
        strSQL.Append("datacoleta=")
        strSQL.Append(FormatoDataSql(Me.mdatacoleta))
        strSQL.Append(", ")
        strSQL.Append("materialpendente=")
        strSQL.Append("" & Me.mmaterialpendente & "")
        strSQL.Append(", ")
        strSQL.Append("dataprevistaentreda=")
        strSQL.Append(FormatoDataSql(Me.mdataprevistaentreda))
        strSQL.Append(", ")
        strSQL.Append("horariocoleta=")
        strSQL.Append("" & "'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'" & "")
        strSQL.Append(", ")

        Dim xValor As String
        ' The decimals pass through ToString and FormatoDecimalSql exactly as in Gravar, so the
        ' culture note there applies here too.
        xValor = Me.mvaloracobrar.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("valoracobrar=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvaloracobrarcliente.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("valoracobrarcliente=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvalorpago.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("valorpago=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvaloradicionalacobrar.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("valoradicionalacobrar=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")
        strSQL.Append("idfuncionariocoleta=")
        strSQL.Append("" & Me.midfuncionariocoleta & "")
        strSQL.Append(", ")
        strSQL.Append("idusuarioinfocoleta=")
        strSQL.Append("" & Me.midusuarioinfocoleta & "")
        strSQL.Append(", ")
        strSQL.Append("senhaautorizacaoconvenio=")
        strSQL.Append("" & "'" & Replace(Replace(msenhaautorizacaoconvenio, "\", "\\"), "'", "") & "'" & "")
        strSQL.Append(", ")
        strSQL.Append("enviaremail=")
        strSQL.Append("" & Me.menviaremail & "")
        strSQL.Append(", ")
        strSQL.Append("dataautorizacao=")
        strSQL.Append(FormatoDataSql(Me.mdataautorizacao))
        strSQL.Append(", ")

        xValor = Me.mqtdch.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("qtdch=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mvalorreal.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("valorreal=")
        strSQL.Append("" & xValor & "")
        strSQL.Append(", ")

        xValor = Me.mpercentualpagoconvenio.ToString
        xValor = FormatoDecimalSql(xValor)

        strSQL.Append("percentualpagoconvenio=")
        strSQL.Append("" & xValor & "")
        ' The key is the only filter. If no row has this key, the update changes nothing, and a
        ' key still at 0 targets idpedidoexame=0.
        strSQL.Append(" where idpedidoexame=")
        strSQL.Append(CStr(Me.midpedidoexame) & ";")

        'Cria o objeto da classe clsDados
        Dim xDados As New clsDados
        'Executa o comando sql de alterar
        xDados.ExecutarComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Updates only idpedido, idexame, idpostodecoleta, idmaterial, datacoleta, materialpendente,
    ''' dataprevistaentreda, horariocoleta and idfuncionariocoleta. The money, authorization,
    ''' idusuarioinfocoleta and enviaremail columns keep whatever the table already holds.
    ''' </summary>
    Public Sub EditarBasico()
        Dim strSQL As New Text.StringBuilder

        strSQL.Append("Update " & vNomeEsquemaWeb & ".tbpedidosexames ")
        strSQL.Append("set ")
        strSQL.Append("idpedido=")
        strSQL.Append("" & Me.midpedido & "")
        strSQL.Append(", ")
        strSQL.Append("idexame=")
        strSQL.Append("" & Me.midexame & "")
        strSQL.Append(", ")
        strSQL.Append("idpostodecoleta=")
        strSQL.Append("" & Me.midpostodecoleta & "")
        strSQL.Append(", ")
        strSQL.Append("idmaterial=")
        strSQL.Append("" & Me.midmaterial & "")
        strSQL.Append(", ")
        strSQL.Append("datacoleta=")
        strSQL.Append(FormatoDataSql(Me.mdatacoleta))
        strSQL.Append(", ")
        strSQL.Append("materialpendente=")
        strSQL.Append("" & Me.mmaterialpendente & "")
        strSQL.Append(", ")
        strSQL.Append("dataprevistaentreda=")
        strSQL.Append(FormatoDataSql(Me.mdataprevistaentreda))
        strSQL.Append(", ")
        strSQL.Append("horariocoleta=")
        ' Same quote-dropping and backslash-doubling as in Gravar.
        strSQL.Append("" & "'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'" & "")
        strSQL.Append(", ")

        strSQL.Append("idfuncionariocoleta=")
        strSQL.Append("" & Me.midfuncionariocoleta & "")

        ' The leading space keeps "where" from running into the idfuncionariocoleta value.
        strSQL.Append(" where idpedidoexame=")
        strSQL.Append(CStr(Me.midpedidoexame) & ";")

        'Cria o objeto da classe clsDados
        Dim xDados As New clsDados
        'Executa o comando sql de alterar
        xDados.ExecutarComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Deletes by key alone, so only idpedidoexame needs to be set; all other fields are ignored.
    ''' </summary>
    Public Sub Excluir()
        Dim strSQL As New Text.StringBuilder

        strSQL.Append("Delete From " & vNomeEsquemaWeb & ".tbpedidosexames ")
        strSQL.Append(" where idpedidoexame=")
        strSQL.Append(CStr(Me.midpedidoexame) & ";")

        'Cria o objeto da classe clsDados
        Dim xDados As New clsDados
        'Executa o comando sql de excluir
        xDados.ExecutarComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns every column of the rows matching a where clause assembled from Campo, Parametro and
    ''' Valor, separated by spaces. Valor goes in verbatim, so text values must carry their own
    ''' quotes. For example, Campo "idpedido", Parametro "in" and Valor "(4, 7)" give "where
    ''' idpedido in (4, 7)".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim dsRetorno As DataSet
        Dim Sql As New Text.StringBuilder

        Sql.Append("Select * From " & vNomeEsquemaWeb & ".tbpedidosexames ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim str As String = Sql.ToString

        Dim xDados As New clsDados
        dsRetorno = xDados.RetornarDataSet(Sql.ToString)

        Return dsRetorno
    End Function

    ''' <summary>
    ''' Uses the same where-clause assembly as Pesquisar, but returns only the value columns and the
    ''' three ids, sorted ascending by valoracobrar plus valoradicionalacobrar. For example, rows
    ''' with 10 + 5 and 12 + 0 come out as 12 first, then 15.
    ''' </summary>
    Public Function PesquisarValor(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim dsRetorno As DataSet
        Dim Sql As New Text.StringBuilder

        Sql.Append("Select valorpago, valorreal, qtdch, valoracobrar, valoracobrarcliente, valoradicionalacobrar, idpedidoexame, idpedido, idexame From " & vNomeEsquemaWeb & ".tbpedidosexames ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' In MySQL, a NULL in either column makes the sum NULL, and NULLs sort first in ascending
        ' order.
        Sql.Append(" order by (valoracobrar+valoradicionalacobrar) ")

        Dim str As String = Sql.ToString

        Dim xDados As New clsDados
        dsRetorno = xDados.RetornarDataSet(Sql.ToString)

        Return dsRetorno
    End Function
    ''' <summary>
    ''' Returns the latest dataprevistaentreda among rows where Campo equals ValorAProcurar. When no
    ''' row matches, or every matching value is NULL, it returns today's date instead.
    ''' </summary>
    Public Function BuscarUltimaDataEntrega(ByVal Campo As String, ByVal ValorAProcurar As Object) As DateTime
        Dim Sql As String
        Dim dsRetorno As DataSet

        ' The fallback is DateTime.Today, which is midnight of the current day. It stays in place
        ' unless a non-NULL date is found.
        Dim varData As DateTime = DateTime.Today

        ' ValorAProcurar is concatenated unquoted, so text values must include their own quotes.
        ' The table name is unqualified, as in BuscarCod. MySQL sorts NULLs last in descending
        ' order, so the first row holds NULL only when every matching value is NULL.
        Sql = "select dataprevistaentreda from tbpedidosexames where " & Campo & " = " & ValorAProcurar & " order by dataprevistaentreda desc limit 1"

        Dim xDados As New clsDados
        dsRetorno = xDados.RetornarDataSet(Sql)
        ' This also overwrites NumRegistros, so a count left by an earlier Buscar is gone after
        ' this call.
        NumRegistros = dsRetorno.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda")) Then varData = CDate(dsRetorno.Tables(0).Rows(0)("dataprevistaentreda"))
        End If

        ' The DataSet is disposed only after the date has been copied into varData, so the
        ' returned value does not depend on it.
        dsRetorno.Dispose()
        dsRetorno = Nothing
        xDados = Nothing
        Return varData

    End Function
#End Region

End Class
