''' <summary>
''' Maps one row of the tbfornecedorcontatos table, prefixed by vNomeEsquema, to properties and
''' back. Callers set idfornecedorcontato before buscar, editar or excluir, since each of them picks
''' its row by that value. buscar fills the other properties from the first matching row. gravar and
''' editar build SQL text from the private fields, passing every string through textoSql, and each
''' method sends its SQL through a new clsDados. pesquisar returns a DataSet for a condition the
''' caller builds, and buscarcod reads the largest stored id.
''' </summary>
Public Class clnFornecedorContatos

#Region "Propriedades do Banco de Dados"

    Private midfornecedorcontato As Integer

    Public Property idfornecedorcontato() As Integer
        Get
            Return midfornecedorcontato
        End Get
        Set(ByVal value As Integer)
            midfornecedorcontato = value
        End Set
    End Property

    Private midfornecedor As Integer

    Public Property idfornecedor() As Integer
        Get
            Return midfornecedor
        End Get
        Set(ByVal value As Integer)
            midfornecedor = value
        End Set
    End Property

    Private mnomecontato As String

    Public Property nomecontato() As String
        Get
            Return mnomecontato
        End Get
        Set(ByVal value As String)
            mnomecontato = value
        End Set
    End Property

    Private mdepartamento As String

    Public Property departamento() As String
        Get
            Return mdepartamento
        End Get
        Set(ByVal value As String)
            mdepartamento = value
        End Set
    End Property

    Private mtelefone As String

    Public Property telefone() As String
        Get
            Return mtelefone
        End Get
        Set(ByVal value As String)
            mtelefone = value
        End Set
    End Property

    Private mcargo As String

    Public Property cargo() As String
        Get
            Return mcargo
        End Get
        Set(ByVal value As String)
            mcargo = value
        End Set
    End Property

    Private memail As String

    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property

    Private mapelido As String

    Public Property apelido() As String
        Get
            Return mapelido
        End Get
        Set(ByVal value As String)
            mapelido = value
        End Set
    End Property


#End Region

#Region "Funções de Banco de Dados"

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, so O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Shared Function textoSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Public Sub buscar()
        Dim sql As String
        ' The id is numeric, so it is appended without quotes.
        sql = " select * from " & vNomeEsquema & "tbfornecedorcontatos where idfornecedorcontato=" & midfornecedorcontato & ""

        Dim ds As DataSet
        Dim bd As New clsDados
        ds = bd.RetornarDataSet(sql)

        ' When no row matches, every property keeps its earlier value.
        If (ds.Tables(0).Rows.Count > 0) Then
            ' Columns are read by position, so this mapping depends on the table's column order:
            ' id, supplier, name, department, phone, role, email, then apelido.
            idfornecedorcontato = ds.Tables(0).Rows(0)(0)
            idfornecedor = ds.Tables(0).Rows(0)(1)
            nomecontato = ds.Tables(0).Rows(0)(2)
            departamento = ds.Tables(0).Rows(0)(3)
            telefone = ds.Tables(0).Rows(0)(4)
            cargo = ds.Tables(0).Rows(0)(5)
            email = ds.Tables(0).Rows(0)(6)
            apelido = ds.Tables(0).Rows(0)(7)

        End If
    End Sub

    Public Function buscarcod() As Integer
        Dim sql As String
        ' Descending order with limit 1 yields the largest idfornecedorcontato, not the next free
        ' one.
        sql = "select idfornecedorcontato from " & vNomeEsquema & "tbfornecedorcontatos order by idfornecedorcontato desc limit 1"
        Dim Codigo As Integer
        Dim bd As New clsDados
        Codigo = bd.RetornarIdNumerico(sql)
        ' For an Integer, Nothing compares as 0, so a result of 0 comes back as 1.
        If Codigo = Nothing Then
            Codigo = 1
        End If
        Return Codigo
    End Function

    Public Sub editar()
        Dim csql As New Text.StringBuilder
        csql.Append("update " & vNomeEsquema & "tbfornecedorcontatos ")
        csql.Append("set ")
        ' The id is written back with its own value and also used in the where clause, so it
        ' cannot be changed through this update.
        csql.Append("idfornecedorcontato=")
        csql.Append(midfornecedorcontato)
        csql.Append(", idfornecedor=")
        csql.Append(midfornecedor)
        csql.Append(", nomecontato='")
        csql.Append(textoSql(mnomecontato))
        csql.Append("', departamento='")
        csql.Append(textoSql(mdepartamento))
        csql.Append("', telefone='")
        csql.Append(textoSql(mtelefone))
        csql.Append("', cargo='")
        csql.Append(textoSql(mcargo))
        csql.Append("', email='")
        csql.Append(textoSql(memail))
        csql.Append("', apelido='")
        csql.Append(textoSql(mapelido))
        csql.Append("'")
        csql.Append(" where idfornecedorcontato=")
        csql.Append(midfornecedorcontato & ";")
        Dim linhasAfetadas As Integer
        Dim bd As New clsDados
        linhasAfetadas = bd.ExecutarComando(csql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose id equals the current midfornecedorcontato; the other fields play no
    ''' part.
    ''' </summary>
    Public Sub excluir()
        'monta a variável que recebe o comando
        Dim csql As New Text.StringBuilder
        'monta o comando de exclusão
        csql.Append("delete from " & vNomeEsquema & "tbfornecedorcontatos ")
        csql.Append("where idfornecedorcontato=")
        csql.Append(midfornecedorcontato)
        'chamo as funcões de dados
        Dim linhasAfetadas As Integer
        Dim bd As New clsDados
        linhasAfetadas = bd.ExecutarComando(csql.ToString)
    End Sub

    Public Sub gravar()
        'monta a variável que recebe o comando

        Dim csql As New Text.StringBuilder

        'monta o comando de inserção
        csql.Append("insert into " & vNomeEsquema & "tbfornecedorcontatos ")
        csql.Append("(")
        ' When vGerarCodigo is true, the id is supplied explicitly from midfornecedorcontato.
        ' Otherwise it is left out of the column list.
        If vGerarCodigo Then
            csql.Append("idfornecedorcontato,")
        End If
        csql.Append("idfornecedor,")
        csql.Append("nomecontato,")
        csql.Append("departamento,")
        csql.Append("telefone,")
        csql.Append("cargo,")
        csql.Append("email,")
        csql.Append("apelido")
        csql.Append(") ")
        csql.Append(" values (")
        ' This test must match the one above, so the value list lines up with the column list,
        ' with either eight or seven entries.
        If vGerarCodigo Then
            csql.Append(midfornecedorcontato & ",")
        End If
        ' The supplier id is numeric and unquoted, while every text field below is quoted and
        ' escaped.
        csql.Append(" " & midfornecedor & "")
        csql.Append(", " & "'" & textoSql(mnomecontato) & "'")
        csql.Append(", " & "'" & textoSql(mdepartamento) & "'")
        csql.Append(", " & "'" & textoSql(mtelefone) & "'")
        csql.Append(", " & "'" & textoSql(mcargo) & "'")
        csql.Append(", " & "'" & textoSql(memail) & "'")
        csql.Append(", " & "'" & textoSql(mapelido) & "'")
        csql.Append(");")
        'chamo as funcões de dados
        Dim linhasAfetadas As Integer
        Dim bd As New clsDados
        linhasAfetadas = bd.ExecutarComando(csql.ToString)
    End Sub

    ''' <summary>
    ''' The condition is joined as field, operator, value with single spaces. For example, campo
    ''' nomecontato, parametro like and valor '%abc%' give "where nomecontato like '%abc%'". No
    ''' escaping happens here, so a text valor must arrive already quoted.
    ''' </summary>
    Public Function pesquisar(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        'monta a condição de pesquisa
        Dim csql As New Text.StringBuilder

        csql.Append("select * from " & vNomeEsquema & "tbfornecedorcontatos ")
        csql.Append("where " & campo & " ")
        csql.Append(parametro & " ")
        csql.Append(valor)

        Dim sql As String = csql.ToString

        'chama a classe de dados
        Dim ds As DataSet
        Dim bd As New clsDados
        ' The DataSet comes back unchanged, and every column of each matching row is included.
        ds = bd.RetornarDataSet(csql.ToString)

        Return ds
    End Function


#End Region

End Class
