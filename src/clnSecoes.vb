''' <summary>
''' Maps one row of jalnenex.tbsecoes onto private fields exposed as properties, and runs that
''' table's SQL through a new clsDados on each call. Buscar fills the fields from the first matching
''' row and sets NumRegistros. Gravar inserts the fields. Editar and Excluir update or delete by the
''' idsecao property, so that property must be loaded or set first. Pesquisar and
''' PesquisarImpressaoTabela return DataSets and leave the fields untouched.
''' </summary>
Public Class clnSecoes


    '' campos da tabela secoes

    Private midsecao As Integer
    Private mdescricao As String
    Private mcodamb As String


    '' objetos de retorno para o usuário
    Private mNumRegistros As Double


    ''Propriedades

    Public Property idsecao() As Integer
        Get
            Return midsecao
        End Get
        Set(ByVal value As Integer)
            midsecao = value
        End Set
    End Property

    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property codamb() As String
        Get
            Return mcodamb
        End Get
        Set(ByVal value As String)
            mcodamb = value
        End Set
    End Property


    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property


    ''' <summary>
    ''' Returns the highest idsecao already stored, not a fresh one: with ids 3, 8 and 12 the query
    ''' yields 12. A 0 from RetornarIdNumerico is turned into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String = "select idsecao from tbsecoes order by idsecao desc limit 1"
        Dim vCodigo As Integer

        Dim cDados As New clsDados

        vCodigo = cDados.RetornarIdNumerico(sql)
        If vCodigo = 0 Then vCodigo = 1
        Return vCodigo

    End Function


    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sql As String

        Dim strTipo As Type
        strTipo = ValorAProcurar.GetType
        ' The check compares full type names. Only String and Char values go through the @valor
        ' parameter; other values are joined in as text, so Buscar("idsecao", 7) gives Where
        ' idsecao=7. Campo is always inserted as given, and a Nothing value throws at GetType
        ' before any query runs.
        If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbsecoes Where " & Campo & "=@valor"
        Else
            sql = "Select * From jalnenex.tbsecoes Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Only the first row is copied into the properties, while NumRegistros still counts every
        ' match. With no rows, or with a DBNull column, the properties keep their earlier values
        ' instead of being cleared.
        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then


            If Not IsDBNull(Ds.Tables(0).Rows(0)("idsecao")) Then idsecao = CInt(Ds.Tables(0).Rows(0)("idsecao"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then descricao = Ds.Tables(0).Rows(0)("descricao")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("codamb")) Then codamb = Ds.Tables(0).Rows(0)("codamb")

        End If


    End Sub


    Public Sub Gravar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("insert into jalnenex.tbsecoes ")
        Sql.Append(" (")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("codamb")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' Backslashes are doubled first and single quotes are then deleted, so O'Neil\A becomes
        ' the literal 'ONeil\\A'.
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mcodamb, "\", "\\"), "'", "") & "'")
        Sql.Append(");")


        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Editar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbsecoes ")
        Sql.Append("set ")

        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("codamb=")
        Sql.Append("'" & Replace(Replace(mcodamb, "\", "\\"), "'", "") & "'")
        ' The where clause uses only the idsecao field, so Editar rewrites whichever row carries
        ' that id.
        Sql.Append(" where idsecao=")
        Sql.Append(midsecao & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Excluir()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbsecoes ")
        Sql.Append(" where idsecao=")
        Sql.Append(midsecao & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined raw, so the caller supplies the operator and any
    ''' quoting. For example ("descricao", "like", "'%A%'") gives where descricao like '%A%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbsecoes ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function
    ''' <summary>
    ''' Adds order by descricao after Valor, so Valor must not carry its own order by or limit
    ''' clause.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbsecoes ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Sql.Append(" order by descricao; ")

        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

End Class
