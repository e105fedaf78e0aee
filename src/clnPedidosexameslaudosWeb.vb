''' <summary>
''' Maps one row of tbpedidosexameslaudos, in the schema named by vNomeEsquemaWeb, onto private
''' fields exposed as plain read-write properties, and builds the SQL text that reads, inserts,
''' updates and deletes that row through clsDados. Buscar and Buscar2 copy the first matching row
''' into the fields. Gravar writes every field as a new row. Editar and Excluir act on the row whose
''' key equals the current idpedidoexamelaudo, so a record is normally loaded with Buscar, or fully
''' filled in, before it is updated or deleted. BuscarCod reads the highest key already stored. The
''' Pesquisa methods leave the record fields alone and return DataSets built from a caller-supplied
''' column, operator and value; Buscar, Buscar2 and Pesquisar also store their row count in
''' NumRegistros.
''' </summary>
Public Class clnPedidosexameslaudosWeb

#Region "Atributos"
    ''' <summary>
    ''' Primary key of the loaded or pending row. Gravar inserts it explicitly, and Editar and
    ''' Excluir use it as their only WHERE condition, so it must hold the intended key before any of
    ''' the three runs.
    ''' </summary>
    Private midpedidoexamelaudo As Integer
    Private midpedidoexamelaudopdf As Integer
    Private midpedidoexame As Integer
    Private mIdexamelaudo As Integer
    Private mdatadigitacao As Date
    ''' <summary>
    ''' Stored in the column idpostodecoleta_entrega, whose name differs from this field's and from
    ''' its property's; Buscar, Buscar2, Gravar and Editar all use the column name.
    ''' </summary>
    Private midpostocoleta_entrega As Integer
    Private musuariodigitacao As Integer
    Private mdataultimadigitacao As Date
    Private musuarioultimadigitacao As Integer
    Private mdataliberacao As Date
    Private musuarioliberacao As Integer
    Private mdataimpressao As Date
    Private musuarioimpressao As Integer
    Private mdataultimaimpressao As Date
    Private musuarioultimaimpressao As Integer
    Private mdataentrega As Date
    ''' <summary>
    ''' Delivery time is kept as free text beside the mdataentrega date. Like every String field
    ''' here, it loses any single quote and has its backslashes doubled when Gravar or Editar writes
    ''' it.
    ''' </summary>
    Private mhorarioentrega As String
    Private mentreguepara As String
    Private mtipodoc As Integer
    Private midcaixamovimento As Integer
    Private mnumdoc As String
    Private mpagonaretirada As Integer
    Private mselecionado As Integer
    ''' <summary>
    ''' Written unquoted by Gravar and Editar, after culture-dependent ToString and then
    ''' FormatoDecimalSql.
    ''' </summary>
    Private mvalorpago As Decimal
    Private mhorarioliberacao As String
    Private marquivopdf As String
    ''' <summary>
    ''' Row count left by the last Buscar, Buscar2 or Pesquisar call; the other queries do not
    ''' update it. Those three calls assign it from a Rows.Count integer even though it is declared
    ''' Double.
    ''' </summary>
    Private mNumRegistros As Double
#End Region

#Region "Construtor"
    ''' <summary>
    ''' Every field starts at its .NET default: 0 for numbers, Nothing for strings and 1/1/0001
    ''' 00:00:00 for dates. Gravar and Editar send these defaults to the database unchanged for any
    ''' field the caller never set.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region

#Region "Propriedades"
    ''' <summary>
    ''' Setting this key decides which row Editar updates and Excluir deletes.
    ''' </summary>
    Property idpedidoexamelaudo() As Integer
        Get
            Return midpedidoexamelaudo
        End Get
        Set(ByVal Value As Integer)
            midpedidoexamelaudo = Value
        End Set
    End Property
    Property idpedidoexamelaudopdf() As Integer
        Get
            Return midpedidoexamelaudopdf
        End Get
        Set(ByVal Value As Integer)
            midpedidoexamelaudopdf = Value
        End Set
    End Property
    Property idpedidoexame() As Integer
        Get
            Return midpedidoexame
        End Get
        Set(ByVal Value As Integer)
            midpedidoexame = Value
        End Set
    End Property
    Property Idexamelaudo() As Integer
        Get
            Return mIdexamelaudo
        End Get
        Set(ByVal Value As Integer)
            mIdexamelaudo = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to the column idpostodecoleta_entrega, not to a column of this property's name.
    ''' </summary>
    Property idpostocoleta_entrega() As Integer
        Get
            Return midpostocoleta_entrega
        End Get
        Set(ByVal Value As Integer)
            midpostocoleta_entrega = Value
        End Set
    End Property
    Property datadigitacao() As Date
        Get
            Return mdatadigitacao
        End Get
        Set(ByVal Value As Date)
            mdatadigitacao = Value
        End Set
    End Property
    Property usuariodigitacao() As Integer
        Get
            Return musuariodigitacao
        End Get
        Set(ByVal Value As Integer)
            musuariodigitacao = Value
        End Set
    End Property
    Property dataultimadigitacao() As Date
        Get
            Return mdataultimadigitacao
        End Get
        Set(ByVal Value As Date)
            mdataultimadigitacao = Value
        End Set
    End Property
    Property usuarioultimadigitacao() As Integer
        Get
            Return musuarioultimadigitacao
        End Get
        Set(ByVal Value As Integer)
            musuarioultimadigitacao = Value
        End Set
    End Property
    Property dataliberacao() As Date
        Get
            Return mdataliberacao
        End Get
        Set(ByVal Value As Date)
            mdataliberacao = Value
        End Set
    End Property
    Property usuarioliberacao() As Integer
        Get
            Return musuarioliberacao
        End Get
        Set(ByVal Value As Integer)
            musuarioliberacao = Value
        End Set
    End Property
    Property dataimpressao() As Date
        Get
            Return mdataimpressao
        End Get
        Set(ByVal Value As Date)
            mdataimpressao = Value
        End Set
    End Property
    Property usuarioimpressao() As Integer
        Get
            Return musuarioimpressao
        End Get
        Set(ByVal Value As Integer)
            musuarioimpressao = Value
        End Set
    End Property
    Property dataultimaimpressao() As Date
        Get
            Return mdataultimaimpressao
        End Get
        Set(ByVal Value As Date)
            mdataultimaimpressao = Value
        End Set
    End Property
    Property usuarioultimaimpressao() As Integer
        Get
            Return musuarioultimaimpressao
        End Get
        Set(ByVal Value As Integer)
            musuarioultimaimpressao = Value
        End Set
    End Property
    Property dataentrega() As Date
        Get
            Return mdataentrega
        End Get
        Set(ByVal Value As Date)
            mdataentrega = Value
        End Set
    End Property
    Property horarioentrega() As String
        Get
            Return mhorarioentrega
        End Get
        Set(ByVal Value As String)
            mhorarioentrega = Value
        End Set
    End Property
    Property entreguepara() As String
        Get
            Return mentreguepara
        End Get
        Set(ByVal Value As String)
            mentreguepara = Value
        End Set
    End Property
    Property tipodoc() As Integer
        Get
            Return mtipodoc
        End Get
        Set(ByVal Value As Integer)
            mtipodoc = Value
        End Set
    End Property
    Property idcaixamovimento() As Integer
        Get
            Return midcaixamovimento
        End Get
        Set(ByVal Value As Integer)
            midcaixamovimento = Value
        End Set
    End Property
    Property numdoc() As String
        Get
            Return mnumdoc
        End Get
        Set(ByVal Value As String)
            mnumdoc = Value
        End Set
    End Property
    Property pagonaretirada() As Integer
        Get
            Return mpagonaretirada
        End Get
        Set(ByVal Value As Integer)
            mpagonaretirada = Value
        End Set
    End Property
    Property selecionado() As Integer
        Get
            Return mselecionado
        End Get
        Set(ByVal Value As Integer)
            mselecionado = Value
        End Set
    End Property
    Property valorpago() As Decimal
        Get
            Return mvalorpago
        End Get
        Set(ByVal Value As Decimal)
            mvalorpago = Value
        End Set
    End Property
    Property horarioliberacao() As String
        Get
            Return mhorarioliberacao
        End Get
        Set(ByVal Value As String)
            mhorarioliberacao = Value
        End Set
    End Property
    Property arquivopdf() As String
        Get
            Return marquivopdf
        End Get
        Set(ByVal Value As String)
            marquivopdf = Value
        End Set
    End Property
    ''' <summary>
    ''' Callers check this after Buscar or Buscar2: when it is 0, no row matched and the record
    ''' fields were left as they were.
    ''' </summary>
    Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property
#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Returns the highest idpedidoexamelaudo already stored, not the next free one. For example, a
    ''' table whose largest key is 42 yields 42. The result is 1 only when RetornarIdNumerico yields
    ''' 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSelect As String
        Dim idpedido As Integer
        ' Unlike every other query in this class, this one has no vNomeEsquemaWeb prefix, so MySQL
        ' resolves the table in the connection's default schema. Ordering by key descending with
        ' limit 1 picks the largest key.
        strSelect = "select idpedidoexamelaudo from tbpedidosexameslaudos order by idpedidoexamelaudo desc limit 1"
        Dim objDados As New clsDados
        idpedido = objDados.RetornarIdNumerico(strSelect)
        ' A 0 from RetornarIdNumerico becomes 1. A stored key of 1 also gives 1, so the caller
        ' cannot tell these two cases apart.
        If idpedido = 0 Then
            idpedido = 1
        End If
        BuscarCod = idpedido
    End Function

    ''' <summary>
    ''' Loads the first row whose column Campo equals ValorAProcurar into the fields and sets
    ''' NumRegistros to the number of matching rows. Campo is pasted into the SQL as is, so it must
    ''' be a column name of tbpedidosexameslaudos.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim DsConsulta As DataSet
        Dim strSelect As String
        ' ValorAProcurar must not be Nothing, because calling GetType on it throws a
        ' NullReferenceException before any query runs. Tipo.ToString yields the full type name,
        ' such as System.String or System.Int32, and the comparisons below depend on that.
        Dim Tipo As System.Type = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' String and Char values go to the database through the @valor placeholder, so quotes
            ' in them need no handling here.
            strSelect = "Select * From " + vNomeEsquemaWeb + ".tbpedidosexameslaudos Where " + Campo + "=@valor"
        Else
            ' Any other type is turned into text by VB concatenation and pasted unquoted. For
            ' example, 15 gives Where idpedidoexame=15. A Date or a Double is rendered in the
            ' current culture's format.
            strSelect = "Select * From " + vNomeEsquemaWeb + ".tbpedidosexameslaudos Where " + Campo + "=" & ValorAProcurar & ""
        End If

        Dim objDados As New clsDados

        ' The @valor parameter is always passed as the value's text, even when the non-string
        ' branch left no placeholder in the SQL.
        DsConsulta = objDados.RetornarDataSet(strSelect, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Counts every matching row, although only row 0 is copied into the fields below.
        NumRegistros = DsConsulta.Tables(0).Rows.Count

        ' With no match, nothing below runs and every field keeps its previous value.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL, so a NULL column leaves the field
            ' holding whatever an earlier Buscar or a caller put there. The assignments rely on
            ' implicit conversion from the Object that Item returns.
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudo")) Then
                midpedidoexamelaudo = DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudo")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexame")) Then
                midpedidoexame = DsConsulta.Tables(0).Rows(0).Item("idpedidoexame")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("Idexamelaudo")) Then
                mIdexamelaudo = DsConsulta.Tables(0).Rows(0).Item("Idexamelaudo")
            End If
            ' The column name here differs from the field name; this same mapping appears in
            ' Buscar2, Gravar and Editar.
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpostodecoleta_entrega")) Then
                midpostocoleta_entrega = DsConsulta.Tables(0).Rows(0).Item("idpostodecoleta_entrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("datadigitacao")) Then
                mdatadigitacao = DsConsulta.Tables(0).Rows(0).Item("datadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuariodigitacao")) Then
                musuariodigitacao = DsConsulta.Tables(0).Rows(0).Item("usuariodigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataultimadigitacao")) Then
                mdataultimadigitacao = DsConsulta.Tables(0).Rows(0).Item("dataultimadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioultimadigitacao")) Then
                musuarioultimadigitacao = DsConsulta.Tables(0).Rows(0).Item("usuarioultimadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataliberacao")) Then
                mdataliberacao = DsConsulta.Tables(0).Rows(0).Item("dataliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioliberacao")) Then
                musuarioliberacao = DsConsulta.Tables(0).Rows(0).Item("usuarioliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataimpressao")) Then
                mdataimpressao = DsConsulta.Tables(0).Rows(0).Item("dataimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioimpressao")) Then
                musuarioimpressao = DsConsulta.Tables(0).Rows(0).Item("usuarioimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataultimaimpressao")) Then
                mdataultimaimpressao = DsConsulta.Tables(0).Rows(0).Item("dataultimaimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioultimaimpressao")) Then
                musuarioultimaimpressao = DsConsulta.Tables(0).Rows(0).Item("usuarioultimaimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataentrega")) Then
                mdataentrega = DsConsulta.Tables(0).Rows(0).Item("dataentrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("horarioentrega")) Then
                mhorarioentrega = DsConsulta.Tables(0).Rows(0).Item("horarioentrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("entreguepara")) Then
                mentreguepara = DsConsulta.Tables(0).Rows(0).Item("entreguepara")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("tipodoc")) Then
                mtipodoc = DsConsulta.Tables(0).Rows(0).Item("tipodoc")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idcaixamovimento")) Then
                midcaixamovimento = DsConsulta.Tables(0).Rows(0).Item("idcaixamovimento")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("numdoc")) Then
                mnumdoc = DsConsulta.Tables(0).Rows(0).Item("numdoc")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("pagonaretirada")) Then
                mpagonaretirada = DsConsulta.Tables(0).Rows(0).Item("pagonaretirada")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("selecionado")) Then
                mselecionado = DsConsulta.Tables(0).Rows(0).Item("selecionado")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("valorpago")) Then
                mvalorpago = DsConsulta.Tables(0).Rows(0).Item("valorpago")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("horarioliberacao")) Then
                mhorarioliberacao = DsConsulta.Tables(0).Rows(0).Item("horarioliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("arquivopdf")) Then
                marquivopdf = DsConsulta.Tables(0).Rows(0).Item("arquivopdf")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")) Then
                ' Assigned through the property rather than the field; the setter only stores the
                ' value, so the effect is the same as in the lines above.
                idpedidoexamelaudopdf = DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Like Buscar, but it matches on two columns joined with AND and builds the whole condition as
    ''' literal SQL text instead of using a parameter. It copies the first matching row into the
    ''' fields and sets NumRegistros in the same way.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, _
                       ByVal ValorAProcurar As Object, _
                       ByVal Campo2 As String, _
                       ByVal ValorAProcurar2 As Object)

        Dim DsConsulta As DataSet
        Dim strSelect As String

        ' Neither value may be Nothing, because GetType on Nothing throws before any query is
        ' built.
        Dim Tipo As System.Type = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' A String or Char value is passed through EscapaTextoSQL and wrapped in single
            ' quotes, so it can be concatenated into the SQL. Values of other types stay as they
            ' are and are pasted unquoted.
            ValorAProcurar = "'" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'"
        End If

        Tipo = ValorAProcurar2.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ValorAProcurar2 = "'" & EscapaTextoSQL(CStr(ValorAProcurar2)) & "'"
        End If

        ' For example, Buscar2("idpedidoexame", 15, "numdoc", "A1"), with a value that
        ' EscapaTextoSQL leaves unchanged, gives ... Where idpedidoexame=15 and numdoc='A1'.
        strSelect = "Select * From " + vNomeEsquemaWeb + ".tbpedidosexameslaudos " & _
                    "Where " + Campo + "=" & ValorAProcurar & " and " & Campo2 & "=" & ValorAProcurar2 & ""

        Dim objDados As New clsDados
        ' This is the only Buscar variant that calls RetornarDataSet without a parameter, because
        ' the values are already inside strSelect.
        DsConsulta = objDados.RetornarDataSet(strSelect)
        NumRegistros = DsConsulta.Tables(0).Rows.Count

        ' The column copy below is the same as in Buscar, including the rule that NULL columns
        ' leave their fields unchanged. Only the order of valorpago and selecionado differs, and
        ' that order has no effect.
        If NumRegistros > 0 Then
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudo")) Then
                midpedidoexamelaudo = DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudo")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexame")) Then
                midpedidoexame = DsConsulta.Tables(0).Rows(0).Item("idpedidoexame")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("Idexamelaudo")) Then
                mIdexamelaudo = DsConsulta.Tables(0).Rows(0).Item("Idexamelaudo")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpostodecoleta_entrega")) Then
                midpostocoleta_entrega = DsConsulta.Tables(0).Rows(0).Item("idpostodecoleta_entrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("datadigitacao")) Then
                mdatadigitacao = DsConsulta.Tables(0).Rows(0).Item("datadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuariodigitacao")) Then
                musuariodigitacao = DsConsulta.Tables(0).Rows(0).Item("usuariodigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataultimadigitacao")) Then
                mdataultimadigitacao = DsConsulta.Tables(0).Rows(0).Item("dataultimadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioultimadigitacao")) Then
                musuarioultimadigitacao = DsConsulta.Tables(0).Rows(0).Item("usuarioultimadigitacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataliberacao")) Then
                mdataliberacao = DsConsulta.Tables(0).Rows(0).Item("dataliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioliberacao")) Then
                musuarioliberacao = DsConsulta.Tables(0).Rows(0).Item("usuarioliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataimpressao")) Then
                mdataimpressao = DsConsulta.Tables(0).Rows(0).Item("dataimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioimpressao")) Then
                musuarioimpressao = DsConsulta.Tables(0).Rows(0).Item("usuarioimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataultimaimpressao")) Then
                mdataultimaimpressao = DsConsulta.Tables(0).Rows(0).Item("dataultimaimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("usuarioultimaimpressao")) Then
                musuarioultimaimpressao = DsConsulta.Tables(0).Rows(0).Item("usuarioultimaimpressao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("dataentrega")) Then
                mdataentrega = DsConsulta.Tables(0).Rows(0).Item("dataentrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("horarioentrega")) Then
                mhorarioentrega = DsConsulta.Tables(0).Rows(0).Item("horarioentrega")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("entreguepara")) Then
                mentreguepara = DsConsulta.Tables(0).Rows(0).Item("entreguepara")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("tipodoc")) Then
                mtipodoc = DsConsulta.Tables(0).Rows(0).Item("tipodoc")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idcaixamovimento")) Then
                midcaixamovimento = DsConsulta.Tables(0).Rows(0).Item("idcaixamovimento")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("numdoc")) Then
                mnumdoc = DsConsulta.Tables(0).Rows(0).Item("numdoc")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("pagonaretirada")) Then
                mpagonaretirada = DsConsulta.Tables(0).Rows(0).Item("pagonaretirada")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("valorpago")) Then
                mvalorpago = DsConsulta.Tables(0).Rows(0).Item("valorpago")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("selecionado")) Then
                mselecionado = DsConsulta.Tables(0).Rows(0).Item("selecionado")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("horarioliberacao")) Then
                mhorarioliberacao = DsConsulta.Tables(0).Rows(0).Item("horarioliberacao")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("arquivopdf")) Then
                marquivopdf = DsConsulta.Tables(0).Rows(0).Item("arquivopdf")
            End If
            If Not IsDBNull(DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")) Then
                idpedidoexamelaudopdf = DsConsulta.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")
            End If


        End If
    End Sub

    ''' <summary>
    ''' Inserts the current fields as one new row with all 26 columns, including the key from
    ''' midpedidoexamelaudo, so the caller must set that key first. The column list and the VALUES
    ''' list are built in the same order, so a column added to one list must be added at the same
    ''' position in the other.
    ''' </summary>
    Public Sub Gravar()
        Dim strInsert As New System.Text.StringBuilder
        strInsert.Append("insert into " + vNomeEsquemaWeb + ".tbpedidosexameslaudos ")
        strInsert.Append(" (")
        strInsert.Append("idpedidoexamelaudo")
        strInsert.Append(", ")
        strInsert.Append("idpedidoexame")
        strInsert.Append(", ")
        strInsert.Append("Idexamelaudo")
        strInsert.Append(", ")
        strInsert.Append("idpostodecoleta_entrega")
        strInsert.Append(", ")
        strInsert.Append("datadigitacao")
        strInsert.Append(", ")
        strInsert.Append("usuariodigitacao")
        strInsert.Append(", ")
        strInsert.Append("dataultimadigitacao")
        strInsert.Append(", ")
        strInsert.Append("usuarioultimadigitacao")
        strInsert.Append(", ")
        strInsert.Append("dataliberacao")
        strInsert.Append(", ")
        strInsert.Append("usuarioliberacao")
        strInsert.Append(", ")
        strInsert.Append("dataimpressao")
        strInsert.Append(", ")
        strInsert.Append("usuarioimpressao")
        strInsert.Append(", ")
        strInsert.Append("dataultimaimpressao")
        strInsert.Append(", ")
        strInsert.Append("usuarioultimaimpressao")
        strInsert.Append(", ")
        strInsert.Append("dataentrega")
        strInsert.Append(", ")
        strInsert.Append("horarioentrega")
        strInsert.Append(", ")
        strInsert.Append("entreguepara")
        strInsert.Append(", ")
        strInsert.Append("tipodoc")
        strInsert.Append(", ")
        strInsert.Append("idcaixamovimento")
        strInsert.Append(", ")
        strInsert.Append("numdoc")
        strInsert.Append(", ")
        strInsert.Append("pagonaretirada")
        strInsert.Append(", ")
        strInsert.Append("selecionado")
        strInsert.Append(", ")
        strInsert.Append("valorpago")
        strInsert.Append(", ")
        strInsert.Append("horarioliberacao")
        strInsert.Append(", ")
        strInsert.Append("arquivopdf")
        strInsert.Append(", ")
        strInsert.Append("idpedidoexamelaudopdf")
        strInsert.Append(") ")
        strInsert.Append(" VALUES (")
        ' Integer fields are concatenated unquoted. A field left unset is inserted as 0, not as
        ' NULL.
        strInsert.Append("" & midpedidoexamelaudo & "")
        strInsert.Append(", ")
        strInsert.Append("" & midpedidoexame & "")
        strInsert.Append(", ")
        strInsert.Append("" & mIdexamelaudo & "")
        strInsert.Append(", ")
        strInsert.Append("" & midpostocoleta_entrega & "")
        strInsert.Append(", ")
        ' Date fields are converted by FormatoDataSql and appended without any quoting here. An
        ' unset date reaches FormatoDataSql as 1/1/0001 00:00:00.
        strInsert.Append("" & FormatoDataSql(mdatadigitacao) & "")
        strInsert.Append(", ")
        strInsert.Append("" & musuariodigitacao & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataultimadigitacao) & "")
        strInsert.Append(", ")
        strInsert.Append("" & musuarioultimadigitacao & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataliberacao) & "")
        strInsert.Append(", ")
        strInsert.Append("" & musuarioliberacao & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataimpressao) & "")
        strInsert.Append(", ")
        strInsert.Append("" & musuarioimpressao & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataultimaimpressao) & "")
        strInsert.Append(", ")
        strInsert.Append("" & musuarioultimaimpressao & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataentrega) & "")
        strInsert.Append(", ")
        ' Text columns are built in three steps: double every backslash, then delete single quotes
        ' (they are not escaped), then wrap the result in quotes. For example, O'Neil\A is stored
        ' as 'ONeil\\A'. A field that is Nothing ends up as '' because concatenation treats
        ' Nothing as empty.
        strInsert.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mentreguepara, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("" & mtipodoc & "")
        strInsert.Append(", ")
        strInsert.Append("" & midcaixamovimento & "")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mnumdoc, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("" & mpagonaretirada & "")
        strInsert.Append(", ")
        strInsert.Append("" & mselecionado & "")
        strInsert.Append(", ")
        ' Decimal.ToString follows the current culture, so 12.5 can come out as 12,5.
        ' FormatoDecimalSql receives that text before it is appended unquoted.
        Dim cValorPago As String = mvalorpago.ToString
        cValorPago = FormatoDecimalSql(cValorPago)
        strInsert.Append("" & cValorPago & "")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mhorarioliberacao, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(marquivopdf, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        ' Last value in the list, so no separator follows it and the statement closes right after.
        strInsert.Append("" & midpedidoexamelaudopdf)
        strInsert.Append(");")

        Dim objDados As New clsDados
        ' The statement runs through ExecutarComando. This method neither returns a result nor
        ' checks whether a row with the same key already exists.
        objDados.ExecutarComando(strInsert.ToString)

    End Sub

    ''' <summary>
    ''' Overwrites every non-key column of the row whose idpedidoexamelaudo equals
    ''' midpedidoexamelaudo with the current field values. Fields the caller never loaded or set are
    ''' written as their defaults, so the usual order is Buscar, change the properties, then Editar.
    ''' If the key matches no row, the statement changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim StrEdit As New System.Text.StringBuilder
        StrEdit.Append("Update " + vNomeEsquemaWeb + ".tbpedidosexameslaudos ")
        StrEdit.Append("set ")
        StrEdit.Append("idpedidoexame=")
        StrEdit.Append("" & midpedidoexame & "")
        StrEdit.Append(", ")
        StrEdit.Append("Idexamelaudo=")
        StrEdit.Append("" & mIdexamelaudo & "")
        StrEdit.Append(", ")
        StrEdit.Append("idpostodecoleta_entrega=")
        StrEdit.Append("" & midpostocoleta_entrega & "")
        StrEdit.Append(", ")

        'Atributo data com hora
        StrEdit.Append("datadigitacao=") : StrEdit.Append(FormatoDataSql(mdatadigitacao)) : StrEdit.Append(", ")

        StrEdit.Append("usuariodigitacao=")
        StrEdit.Append("" & musuariodigitacao & "")
        StrEdit.Append(", ")

        'Atributo data com hora
        StrEdit.Append("dataultimadigitacao=") : StrEdit.Append(FormatoDataSql(mdataultimadigitacao)) : StrEdit.Append(", ")

        StrEdit.Append("usuarioultimadigitacao=")
        StrEdit.Append("" & musuarioultimadigitacao & "")
        StrEdit.Append(", ")

        'Atributo data com hora
        StrEdit.Append("dataliberacao=") : StrEdit.Append(FormatoDataSql(mdataliberacao)) : StrEdit.Append(", ")

        StrEdit.Append("usuarioliberacao=")
        StrEdit.Append("" & musuarioliberacao & "")
        StrEdit.Append(", ")

        'Atributo data com hora
        StrEdit.Append("dataimpressao=") : StrEdit.Append(FormatoDataSql(mdataimpressao)) : StrEdit.Append(", ")

        StrEdit.Append("usuarioimpressao=")
        StrEdit.Append("" & musuarioimpressao & "")
        StrEdit.Append(", ")

        'Atributo data com hora
        StrEdit.Append("dataultimaimpressao=") : StrEdit.Append(FormatoDataSql(mdataultimaimpressao)) : StrEdit.Append(", ")

        StrEdit.Append("usuarioultimaimpressao=")
        StrEdit.Append("" & musuarioultimaimpressao & "")
        StrEdit.Append(", ")

        'Atributo data
        StrEdit.Append("dataentrega=") : StrEdit.Append(FormatoDataSql(mdataentrega)) : StrEdit.Append(", ")

        StrEdit.Append("horarioentrega=")
        ' Text columns are treated as in Gravar: backslashes are doubled, single quotes are
        ' dropped, and the result is wrapped in quotes.
        StrEdit.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        StrEdit.Append(", ")
        StrEdit.Append("entreguepara=")
        StrEdit.Append("'" & Replace(Replace(mentreguepara, "\", "\\"), "'", "") & "'")
        StrEdit.Append(", ")
        StrEdit.Append("tipodoc=")
        StrEdit.Append("" & mtipodoc & "")
        StrEdit.Append(", ")
        StrEdit.Append("idcaixamovimento=")
        StrEdit.Append("" & midcaixamovimento & "")
        StrEdit.Append(", ")
        StrEdit.Append("numdoc=")
        StrEdit.Append("'" & Replace(Replace(mnumdoc, "\", "\\"), "'", "") & "'")
        StrEdit.Append(", ")
        StrEdit.Append("pagonaretirada=")
        StrEdit.Append("" & mpagonaretirada & "")
        StrEdit.Append(", ")
        StrEdit.Append("selecionado=")
        StrEdit.Append("" & mselecionado & "")
        StrEdit.Append(", ")
        ' valorpago gets the same culture-dependent ToString and FormatoDecimalSql conversion as
        ' in Gravar.
        Dim cValorPago As String = mvalorpago.ToString
        cValorPago = FormatoDecimalSql(cValorPago)
        StrEdit.Append("valorpago=")
        StrEdit.Append("" & cValorPago & "")
        StrEdit.Append(", ")
        StrEdit.Append("horarioliberacao=")
        StrEdit.Append("'" & Replace(Replace(mhorarioliberacao, "\", "\\"), "'", "") & "'")
        StrEdit.Append(", ")
        StrEdit.Append("arquivopdf=")
        StrEdit.Append("'" & Replace(Replace(marquivopdf, "\", "\\"), "'", "") & "'")
        StrEdit.Append(", ")
        ' This is the last SET item, so the WHERE clause is appended directly after it with no
        ' comma.
        StrEdit.Append("idpedidoexamelaudopdf=")
        StrEdit.Append("" & midpedidoexamelaudopdf & "")
        ' The key is the only condition, so this statement touches at most the rows with that
        ' idpedidoexamelaudo. A key left at 0 targets rows whose key is 0.
        StrEdit.Append(" where idpedidoexamelaudo=")
        StrEdit.Append(midpedidoexamelaudo & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(StrEdit.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the row whose key equals midpedidoexamelaudo. The fields keep their values, so a
    ''' later Gravar on the same object would insert that row again with the same key.
    ''' </summary>
    Public Sub Excluir()
        Dim StrEdit As New System.Text.StringBuilder
        StrEdit.Append("Delete From " + vNomeEsquemaWeb + ".tbpedidosexameslaudos ")
        StrEdit.Append(" where idpedidoexamelaudo=")
        StrEdit.Append(midpedidoexamelaudo & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(StrEdit.ToString)

        ' This only drops the local reference to clsDados; the delete has already been sent by
        ' then.
        objDados = Nothing

    End Sub

    ''' <summary>
    ''' Returns every tbpedidosexameslaudos row that matches the condition Campo Parametro Valor,
    ''' and sets NumRegistros to the row count. Unlike Buscar, it does not copy any row into the
    ''' fields.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, _
                              ByVal Parametro As String, _
                              ByVal Valor As String, _
                              ByVal tipo As String) As DataSet

        Dim strSelect As New System.Text.StringBuilder

        strSelect.Append("Select * From " + vNomeEsquemaWeb + ".tbpedidosexameslaudos ")
        ' The three arguments are joined with single spaces. For example, ("idpedidoexame", "=",
        ' "15") gives where idpedidoexame = 15. Valor is inserted verbatim, so text values must
        ' arrive already quoted, and Parametro can be any operator, such as like or >=.
        strSelect.Append("where " + Campo + " ")
        strSelect.Append(Parametro + " ")
        strSelect.Append(Valor)

        Dim strSql As String = strSelect.ToString

        Dim DsConsulta As DataSet
        Dim objDados As New clsDados
        DsConsulta = objDados.RetornarDataSet(strSelect.ToString)
        ' DsConsulta.Tables(0) is read directly, so this line expects RetornarDataSet to return a
        ' DataSet with at least one table.
        NumRegistros = DsConsulta.Tables(0).Rows.Count

        objDados = Nothing

        Return DsConsulta

    End Function

    ''' <summary>
    ''' Returns a four-column list of order id, client name, exam description (aliased exame) and
    ''' order date, filtered by Campo Parametro Valor and sorted newest first, then by name. It does
    ''' not update NumRegistros.
    ''' </summary>
    Public Function PesquisaResumida(ByVal Campo As String, _
                                     ByVal Parametro As String, _
                                     ByVal Valor As String, _
                                     ByVal tipo As String) As DataSet

        Dim strSelect As New System.Text.StringBuilder
        strSelect.Append("SELECT ")
        strSelect.Append("tbpedidos.idpedido,")
        strSelect.Append("tbclientes.nome,")
        strSelect.Append("tbexames.descricao as exame, ")
        strSelect.Append("tbpedidos.data ")
        strSelect.Append("FROM ")
        strSelect.Append("" & vNomeEsquemaWeb & ".tbpedidosexames tbpedidosexames ")
        ' The query starts from tbpedidosexames and LEFT joins the laudos. An exam without a laudo
        ' still appears once, with NULL laudo columns. An exam with several laudos appears once
        ' per laudo, so Campo can also filter on laudo columns such as
        ' tbpedidosexameslaudos.datadigitacao.
        strSelect.Append("LEFT OUTER JOIN " + vNomeEsquemaWeb + ".tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        ' These joins are INNER, so a row is dropped when its exam, its order or its order's
        ' client has no matching record.
        strSelect.Append("INNER JOIN " + vNomeEsquemaWeb + ".tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSelect.Append("INNER JOIN " + vNomeEsquemaWeb + ".tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSelect.Append("INNER JOIN " + vNomeEsquemaWeb + ".tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        ' Campo should name its table alias, such as tbpedidos.data. A column like idpedidoexame
        ' exists in both tbpedidosexames and tbpedidosexameslaudos, and MySQL rejects an
        ' unqualified reference to it as ambiguous.
        strSelect.Append(" WHERE " + Campo + " ")
        strSelect.Append(Parametro + " ")
        strSelect.Append(Valor)
        ' Sorts by order date descending and breaks ties by client name. The semicolon ends the
        ' statement here, so nothing can be appended after it.
        strSelect.Append(" order by tbpedidos.data desc, tbclientes.nome;")

        Dim strSql As String = strSelect.ToString

        Dim DsConsulta As DataSet
        Dim objDados As New clsDados
        DsConsulta = objDados.RetornarDataSet(strSql)
        Return DsConsulta

    End Function

    ''' <summary>
    ''' Lists orders with their client's name, national card number, responsible person's name,
    ''' order date, main guide number and authorization code. The filter is Campo Parametro Valor,
    ''' pasted in as in Pesquisar, and results are sorted by order id descending.
    ''' </summary>
    Public Function PesquisaPedido(ByVal Campo As String, _
                                     ByVal Parametro As String, _
                                     ByVal Valor As String, _
                                     ByVal tipo As String) As DataSet

        Dim strSelect As New System.Text.StringBuilder
        strSelect.Append("SELECT ")
        strSelect.Append("tbpedidos.idpedido,")
        strSelect.Append("tbclientes.nome,")
        strSelect.Append("tbclientes.numcartaonacional, ")
        strSelect.Append("tbclientes.nomeresponsavel, ")
        strSelect.Append("tbpedidos.data,")
        strSelect.Append("tbpedidos.numeroguiaprincipal,")
        strSelect.Append("tbpedidos.senhautorizacao ")
        strSelect.Append("FROM " + vNomeEsquemaWeb + ".tbpedidos tbpedidos ")
        strSelect.Append("INNER JOIN " + vNomeEsquemaWeb + ".tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        ' Only tbpedidos and tbclientes are joined here, so Campo can refer to either table,
        ' preferably qualified with its alias.
        strSelect.Append(" WHERE " + Campo + " ")
        strSelect.Append(Parametro + " ")
        strSelect.Append(Valor)
        ' Sorting by idpedido descending lists the highest order ids first; client name only
        ' decides between rows with equal ids.
        strSelect.Append(" order by tbpedidos.idpedido desc, tbclientes.nome;")

        Dim strSql As String = strSelect.ToString

        Dim DsConsulta As DataSet
        Dim objDados As New clsDados
        DsConsulta = objDados.RetornarDataSet(strSql)

        objDados = Nothing

        Return DsConsulta

    End Function

    ''' <summary>
    ''' Same query as PesquisaPedido, with the result capped at pLinhas rows after sorting, so it
    ''' returns the pLinhas highest order ids that match.
    ''' </summary>
    Public Function PesquisaPedidoLinhas(ByVal Campo As String, _
                                         ByVal Parametro As String, _
                                         ByVal Valor As String, _
                                         ByVal tipo As String, _
                                         ByVal pLinhas As Integer) As DataSet

        Dim strSelect As New System.Text.StringBuilder
        strSelect.Append("SELECT ")
        strSelect.Append("tbpedidos.idpedido,")
        strSelect.Append("tbclientes.nome,")
        strSelect.Append("tbclientes.numcartaonacional, ")
        strSelect.Append("tbclientes.nomeresponsavel, ")
        strSelect.Append("tbpedidos.data,")
        strSelect.Append("tbpedidos.numeroguiaprincipal,")
        strSelect.Append("tbpedidos.senhautorizacao ")
        strSelect.Append("FROM " + vNomeEsquemaWeb + ".tbpedidos tbpedidos ")
        strSelect.Append("INNER JOIN " + vNomeEsquemaWeb + ".tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSelect.Append(" WHERE " + Campo + " ")
        strSelect.Append(Parametro + " ")
        strSelect.Append(Valor)
        strSelect.Append(" order by tbpedidos.idpedido desc, tbclientes.nome ")
        ' pLinhas is concatenated as an integer. For example, 50 gives limit 50, and 0 makes MySQL
        ' return an empty result. No semicolon follows, since the limit clause ends the statement.
        strSelect.Append(" limit " & pLinhas & " ")

        Dim strSql As String = strSelect.ToString

        Dim DsConsulta As DataSet
        Dim objDados As New clsDados
        DsConsulta = objDados.RetornarDataSet(strSql)

        objDados = Nothing

        Return DsConsulta

    End Function

#End Region


End Class
