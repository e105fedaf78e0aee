''' <summary>
''' Mirrors one row of jalnenex.tbconselhos (idconselho, descricao, sigla) in private fields and
''' moves it to and from the database through SQL handed to clsDados. Buscar loads the first
''' matching row and sets NumRegistros. Gravar inserts the current descricao and sigla. Editar and
''' Excluir target the row whose id is in the idconselho property, which Buscar or the caller must
''' set first. BuscarCod picks its SQL dialect from vSGBD, and the two search functions return
''' DataSets without changing the fields.
''' </summary>
Public Class clnConselhos

#Region "Variáveis"
    Private midconselho As Integer
    Private mdescricao As String
    Private msigla As String

    Private mNumRegistros As Double

#End Region

#Region "Propriedades"
    Property idconselho() As Integer
        Get
            Return midconselho
        End Get
        Set(ByVal value As Integer)
            midconselho = value
        End Set
    End Property

    Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property
    Property sigla() As String
        Get
            Return msigla
        End Get
        Set(ByVal value As String)
            msigla = value
        End Set
    End Property


    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

#End Region

#Region "Métodos"

    Public Function BuscarCod() As Integer
        Dim xSQL As String
        ' When vSGBD is 1 the LIMIT form is used; any other value uses TOP 1. Both return the
        ' highest idconselho, and a 0 result is turned into 1.
        If vSGBD = 1 Then
            xSQL = "select idconselho from jalnenex.tbconselhos order by idconselho desc limit 1"
        Else
            xSQL = "select top 1 (idconselho) from jalnenex.tbconselhos order by idconselho desc"
        End If

        Dim IdTipoFat As Integer
        Dim xcon As New clsDados
        IdTipoFat = xcon.RetornarIdNumerico(xSQL)
        If IdTipoFat = 0 Then IdTipoFat = 1
        Return IdTipoFat
    End Function


    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSQL As String
        Dim xTipo As Type
        ' A Nothing ValorAProcurar fails here, before any query is built.
        xTipo = ValorAProcurar.GetType

        ' String and Char values go through the @valor placeholder instead of being spliced into
        ' the text; other types are concatenated directly after Campo.
        If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
            xSQL = "Select * From jalnenex.tbconselhos " & _
            "Where " & Campo & "=@valor"
        Else
            xSQL = "Select * From jalnenex.tbconselhos " & _
            "Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Dt As DataSet
        Dim xcon As New clsDados
        ' The @valor parameter, built from ValorAProcurar.ToString, is passed in both branches,
        ' but only the string query refers to it.
        Dt = xcon.RetornarDataSet(xSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        mNumRegistros = Dt.Tables(0).Rows.Count
        ' Copies only the first row; DBNull columns and an empty result leave earlier field values
        ' in place.
        If mNumRegistros > 0 Then
            If IsDBNull(Dt.Tables(0).Rows(0)("idconselho")) = False Then idconselho = Dt.Tables(0).Rows(0)("idconselho")
            If IsDBNull(Dt.Tables(0).Rows(0)("descricao")) = False Then descricao = Dt.Tables(0).Rows(0)("descricao")
            If IsDBNull(Dt.Tables(0).Rows(0)("sigla")) = False Then sigla = Dt.Tables(0).Rows(0)("sigla")

        End If
    End Sub

    Public Sub Gravar()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("insert into jalnenex.tbconselhos ")
        xSQL.Append(" (")
        xSQL.Append("descricao")
        xSQL.Append(", ")
        xSQL.Append("sigla")
        xSQL.Append(") ")
        xSQL.Append(" VALUES (")
        ' Values are embedded as text with backslashes doubled and apostrophes removed, so
        ' "Conselho D'Oeste" is stored as 'Conselho DOeste'.
        xSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        xSQL.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")
        xSQL.Append(");")


        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)


    End Sub

    ''' <summary>
    ''' Rewrites descricao and sigla on the row where idconselho equals midconselho, cleaning the
    ''' values the same way as Gravar.
    ''' </summary>
    Public Sub Editar()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Update jalnenex.tbconselhos ")
        xSQL.Append("set ")
        xSQL.Append("descricao=")
        xSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        xSQL.Append("sigla=")
        xSQL.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")
        xSQL.Append(" where idconselho=")
        xSQL.Append(midconselho & ";")

        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)

    End Sub

    ''' <summary>
    ''' Removes the row named by midconselho; if no row has that id, the statement affects nothing.
    ''' </summary>
    Public Sub Excluir()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Delete From jalnenex.tbconselhos ")
        xSQL.Append(" where idconselho=")
        xSQL.Append(midconselho & ";")

        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)
    End Sub

    ''' <summary>
    ''' Builds where Campo Parametro Valor from raw text, so the caller supplies a complete
    ''' condition including quotes, for example ("sigla", "=", "'CRM'").
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Select * From jalnenex.tbconselhos ")
        xSQL.Append("where " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)

        Dim xcmd As String = xSQL.ToString

        Dim dt As DataSet
        Dim xcon As New clsDados
        dt = xcon.RetornarDataSet(xSQL.ToString)
        Pesquisar = dt

    End Function


    ''' <summary>
    ''' Assembles the condition the same way as Pesquisar, then appends an ORDER BY on descricao
    ''' directly after Valor, so the rows come back sorted by description.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Select * From jalnenex.tbconselhos ")
        xSQL.Append("where " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)
        xSQL.Append(" order by descricao; ")
        Dim xcmd As String = xSQL.ToString

        Dim dt As DataSet
        Dim xcon As New clsDados
        dt = xcon.RetornarDataSet(xSQL.ToString)
        PesquisarImpressaoTabela = dt
    End Function


#End Region

End Class
