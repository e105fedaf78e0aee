Option Explicit On
Imports MySql.Data.MySqlClient

Public Class clnSecoesLM

    ''' <summary>
    ''' Backing fields for the properties below. Buscar and Buscar2 fill them from the first
    ''' matching row, and Gravar, Editar and Excluir read them when they build their SQL.
    ''' </summary>
    Private midsecao As Integer
    Private mdescricao As String
    Private midempresa As Integer
    ''' <summary>
    ''' Holds the row count from the latest Buscar or Buscar2 call, stored as a Double. Callers test
    ''' it against zero to see whether anything was found.
    ''' </summary>
    Private mNumRegistros As Double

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
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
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

    ''' <summary>
    ''' Queries for the largest idsecao in tbsecoes and returns it as RetornarIdNumerico gives it
    ''' back. The result is the current highest key, not the next free one.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSQL As String
        strSQL = "Select idsecao From jalnenexmonitor.tbsecoes order by idsecao desc limit 1"
        Dim aux As Integer
        Dim objDados As New clsDados

        aux = objDados.RetornarIdNumerico(strSQL)
        ' For an Integer, Nothing equals 0, so a helper result of 0 is returned as 1, while a
        ' result of 12 is returned unchanged.
        If aux = Nothing Then
            aux = 1
        End If
        Return aux
    End Function
    ''' <summary>
    ''' Loads the first tbsecoes row where Campo equals ValorAProcurar and idempresa equals
    ''' Idempresa into this object's fields. When no row matches, or a column is DBNull, the earlier
    ''' field values stay as they were, so NumRegistros is the only found/not-found signal.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal Idempresa As Integer)
        Dim strSQL As String

        Dim t As Type
        ' ValorAProcurar must not be Nothing, because calling GetType on it throws before any
        ' query is built.
        t = ValorAProcurar.GetType()
        ' String and Char values go into the SQL as the @valor parameter. Any other type is turned
        ' into text by & and written into the statement, so Buscar("idsecao", 5, 2) gives
        ' "...Where idsecao=5 And idempresa = 2;".
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            strSQL = "Select * From jalnenexmonitor.tbsecoes Where " & Campo & "=@valor"
        Else
            strSQL = "Select * From jalnenexmonitor.tbsecoes Where " & Campo & "=" & ValorAProcurar & ""
        End If
        strSQL = strSQL & " And idempresa = " & Idempresa.ToString & ";"

        Dim ds As DataSet
        Dim objDados As New clsDados
        ' The @valor parameter is passed on every call, including the non-string branch, whose SQL
        ' does not refer to it.
        ds = objDados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count

        ' Only row 0 is copied. Any further matching rows are counted in NumRegistros but
        ' otherwise ignored.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idsecao")) Then
                Me.idsecao = CInt(ds.Tables(0).Rows(0).Item("idsecao"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = CStr(ds.Tables(0).Rows(0).Item("descricao"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = CInt(ds.Tables(0).Rows(0).Item("idempresa"))
            End If

        End If

    End Sub

    '// Método para buscar um elemento na base de dados
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String, ByVal Idempresa As Integer)
        ' Works like Buscar but also requires idsecao to equal pIdPk, which is inserted as text.
        ' Buscar2("descricao", "Caixa", "7", 2) filters on descricao=@valor and idsecao = 7 And
        ' idempresa = 2.
        Dim strSQL As String

        Dim t As Type
        t = ValorAProcurar.GetType()
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            strSQL = "Select * From jalnenexmonitor.tbsecoes Where " & Campo & "=@valor and idsecao = " & pIdPk & " "
        Else
            strSQL = "Select * From jalnenexmonitor.tbsecoes Where " & Campo & "=" & ValorAProcurar & "  and idsecao = " & pIdPk & " "
        End If
        strSQL = strSQL & " And idempresa = " & Idempresa.ToString & ";"

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        ' As in Buscar, the fields change only when at least one row matched.
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idsecao")) Then
                Me.idsecao = CInt(ds.Tables(0).Rows(0).Item("idsecao"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = CStr(ds.Tables(0).Rows(0).Item("descricao"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = CInt(ds.Tables(0).Rows(0).Item("idempresa"))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts descricao and idempresa as a new tbsecoes row and returns the key read back with
    ''' last_insert_id(). idsecao is not in the column list, and the returned key is not stored in
    ''' midsecao, so assign idsecao before calling Editar or Excluir on this object.
    ''' </summary>
    Public Function Gravar() As Integer

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("insert into jalnenexmonitor.tbsecoes ")
        strSQL.Append(" (")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("idempresa")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' Backslashes are doubled and apostrophes are dropped before quoting. A description
        ' entered as d'agua\x becomes the literal 'dagua\\x', which MySQL stores as dagua\x.
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("" & midempresa & "")
        strSQL.Append(");")

        Dim ds As DataSet
        Dim objDados As New clsDados
        ' The insert and the last_insert_id() read both run through the same clsDados object
        ' between START TRANSACTION and COMMIT, and the id is read before the commit.
        objDados.ExecutarComando("START TRANSACTION;")
        objDados.ExecutarComando(strSQL.ToString)

        ds = objDados.RetornarDataSet("Select last_insert_id()")
        objDados.ExecutarComando("COMMIT;")
        ' The query returns a single row with a single column, and CInt converts that value to the
        ' key returned to the caller.
        Dim IdInserido As Integer = CInt(ds.Tables(0).Rows(0).Item(0))
        ds = Nothing
        Return IdInserido

    End Function
    ''' <summary>
    ''' Updates only descricao of the row matched by both midsecao and midempresa. Both fields must
    ''' hold the target row's values, for example after Buscar. If no row matches, nothing changes.
    ''' </summary>
    Public Sub Editar()

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Update jalnenexmonitor.tbsecoes ")
        strSQL.Append("set ")
        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(" where idsecao=")
        strSQL.Append("" & midsecao & " and ")
        strSQL.Append("idempresa=" & midempresa)

        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' Deletes the tbsecoes row whose idsecao and idempresa equal midsecao and midempresa, which is
    ''' the same key pair Editar uses.
    ''' </summary>
    Public Sub Excluir()

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Delete From jalnenexmonitor.tbsecoes ")
        strSQL.Append(" where idsecao=")
        strSQL.Append("" & midsecao & " and ")
        strSQL.Append("idempresa=" & midempresa & "")

        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" by plain concatenation, so the caller supplies the
    ''' operator and a ready-made SQL value with its quotes. Pesquisar("descricao", "like",
    ''' "'%ab%'", 3) produces "...where descricao like '%ab%' and idempresa = 3". The DataSet is
    ''' returned as is, and NumRegistros is not touched.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String,
                                    ByVal Parametro As String,
                                    ByVal Valor As String,
                                    ByVal Idempresa As Integer) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenexmonitor.tbsecoes ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" and idempresa = " & Idempresa & " ")

        Dim sqlPesquisar As String = strSQL.ToString

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sqlPesquisar)

        Return ds
    End Function

    ''' <summary>
    ''' Uses the same filter as Pesquisar and appends "limit pLinhas", so pLinhas = 10 returns at
    ''' most ten rows for that company.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String,
                                          ByVal Parametro As String,
                                          ByVal Valor As String,
                                          ByVal pLinhas As Integer,
                                          ByVal Idempresa As Integer) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenexmonitor.tbsecoes ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" and idempresa = " & Idempresa & " ")
        strSQL.Append(" limit " & pLinhas & " ")

        Dim sqlPesquisar As String = strSQL.ToString

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sqlPesquisar)

        Return ds
    End Function

End Class
