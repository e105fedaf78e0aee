Option Explicit On
Imports MySql.Data.MySqlClient

Public Class clnStatusamostraLM

    ''' <summary>
    ''' Backing fields for the properties below. Buscar and Buscar2 fill them from the first
    ''' matching row, and Gravar and Editar read them when they build their SQL.
    ''' </summary>
    Private midstatusamostra As Integer
    Private mdescricao As String
    Private midempresa As Integer
    ''' <summary>
    ''' Holds the row count from the latest Buscar or Buscar2 call, stored as a Double. Zero means
    ''' no row matched.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idstatusamostra() As Integer
        Get
            Return midstatusamostra
        End Get
        Set(ByVal value As Integer)
            midstatusamostra = value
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
    ''' Queries for the largest idstatusamostra in tbstatusamostra and returns it as
    ''' RetornarIdNumerico gives it back. This is the highest existing key, not the next one.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSQL As String
        strSQL = "Select idstatusamostra From jalnenexmonitor.tbstatusamostra order by idstatusamostra desc limit 1"
        Dim aux As Integer
        Dim objDados As New clsDados

        aux = objDados.RetornarIdNumerico(strSQL)
        ' An Integer compared to Nothing is compared to 0, so a helper result of 0 becomes 1, and
        ' any other value such as 9 is returned unchanged.
        If aux = Nothing Then
            aux = 1
        End If
        Return aux
    End Function
    ''' <summary>
    ''' Copies the first tbstatusamostra row where Campo equals ValorAProcurar and idempresa equals
    ''' pIdempresa into the fields. Fields whose column is DBNull, and all fields when nothing
    ''' matches, keep their previous values.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdempresa As Integer)
        Dim strSQL As String

        Dim t As Type
        t = ValorAProcurar.GetType()
        ' String and Char values use the @valor parameter, and other types are written into the
        ' text. The company filter is appended in each branch with no semicolon, so
        ' Buscar("idstatusamostra", 3, 2) gives "...Where idstatusamostra=3 and idempresa = 2".
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            strSQL = "Select * From jalnenexmonitor.tbstatusamostra Where " & Campo & "=@valor and idempresa = " & pIdempresa & ""
        Else
            strSQL = "Select * From jalnenexmonitor.tbstatusamostra Where " & Campo & "=" & ValorAProcurar & " and idempresa = " & pIdempresa & ""
        End If
        ' Every space followed by two apostrophes in the finished statement is collapsed into one
        ' apostrophe. In the text built above, such a sequence can come only from Campo or from
        ' the text of a non-string ValorAProcurar.
        strSQL = Replace(strSQL, " ''", "'")

        Dim ds As DataSet
        Dim objDados As New clsDados
        ' @valor is always supplied, even when the statement text does not contain it.
        ds = objDados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count

        ' Only the first row is read. Other matches only raise NumRegistros.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idstatusamostra")) Then
                Me.idstatusamostra = CInt(ds.Tables(0).Rows(0).Item("idstatusamostra"))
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
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String, ByVal pIdempresa As Integer)
        ' Works like Buscar but also requires idstatusamostra to equal pIdPk, which is
        ' concatenated as text. Buscar2("descricao", "Pendente", "5", 2) filters on
        ' descricao=@valor, idstatusamostra = 5 and idempresa = 2.
        Dim strSQL As String

        Dim t As Type
        t = ValorAProcurar.GetType()
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            strSQL = "Select * From jalnenexmonitor.tbstatusamostra Where " & Campo & "=@valor and idstatusamostra = " & pIdPk & " and idempresa = " & pIdempresa & ""
        Else
            strSQL = "Select * From jalnenexmonitor.tbstatusamostra Where " & Campo & "=" & ValorAProcurar & "  and idstatusamostra = " & pIdPk & " and idempresa = " & pIdempresa & ""
        End If
        ' Applies the same apostrophe collapse as in Buscar.
        strSQL = Replace(strSQL, " ''", "'")

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        ' A count of 0 leaves every field unchanged.
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idstatusamostra")) Then
                Me.idstatusamostra = CInt(ds.Tables(0).Rows(0).Item("idstatusamostra"))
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
    ''' Inserts descricao and idempresa as a new row and returns the key from last_insert_id(). The
    ''' key is not written to midstatusamostra, so set idstatusamostra before calling Editar or
    ''' Excluir on this object.
    ''' </summary>
    Public Function Gravar() As Integer

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("insert into jalnenexmonitor.tbstatusamostra ")
        strSQL.Append(" (")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("idempresa")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' Doubles backslashes and removes apostrophes before quoting. Input d'agua\x becomes the
        ' literal 'dagua\\x', which is stored as dagua\x.
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("" & midempresa & "")
        strSQL.Append(");")

        Dim ds As DataSet
        Dim objDados As New clsDados
        ' The insert and the last_insert_id() read run on the same clsDados object inside START
        ' TRANSACTION and COMMIT, and the key is read before COMMIT.
        objDados.ExecutarComando("START TRANSACTION;")
        objDados.ExecutarComando(strSQL.ToString)

        ds = objDados.RetornarDataSet("Select last_insert_id()")
        objDados.ExecutarComando("COMMIT;")
        ' The single-cell result is converted with CInt and returned.
        Dim IdInserido As Integer = CInt(ds.Tables(0).Rows(0).Item(0))
        ds = Nothing
        Return IdInserido

    End Function
    ''' <summary>
    ''' Writes both descricao and idempresa from the fields but finds the row by midstatusamostra
    ''' and the pIdempresa argument. If midempresa differs, the row changes company: with midempresa
    ''' = 4 and pIdempresa = 2, company 2's row is updated and ends up under company 4.
    ''' </summary>
    Public Sub Editar(ByVal pIdempresa As Integer)

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Update jalnenexmonitor.tbstatusamostra ")
        strSQL.Append("set ")
        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("idempresa=")
        strSQL.Append("" & midempresa & "")
        strSQL.Append(" where idstatusamostra=")
        strSQL.Append("" & midstatusamostra & " and idempresa = " & pIdempresa & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString)

    End Sub
    ''' <summary>
    ''' The WHERE clause holds only idstatusamostra = midstatusamostra, so the matching row is
    ''' removed whatever its idempresa.
    ''' </summary>
    Public Sub Excluir(ByVal pIdempresa As Integer)

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Delete From jalnenexmonitor.tbstatusamostra ")
        strSQL.Append(" where idstatusamostra=")
        strSQL.Append("" & midstatusamostra & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Concatenates Campo, Parametro and Valor, so the caller provides the operator and a quoted
    ''' value. Pesquisar("descricao", "=", "'Ok'", 2) yields "...where descricao = 'Ok'  and
    ''' idempresa = 2". The DataSet is returned directly, without touching NumRegistros.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String,
                                    ByVal Parametro As String,
                                    ByVal Valor As String,
                                    ByVal pIdempresa As Integer) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenexmonitor.tbstatusamostra ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append("  and idempresa = " & pIdempresa & "")

        Dim sqlPesquisar As String = strSQL.ToString

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sqlPesquisar)

        Return ds
    End Function

    ''' <summary>
    ''' Builds the same filter as Pesquisar, then appends the limit after the company clause, so
    ''' pLinhas = 5 returns at most five rows of company pIdempresa.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String,
                                          ByVal Parametro As String,
                                          ByVal Valor As String,
                                          ByVal pLinhas As Integer,
                                          ByVal pIdempresa As Integer) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenexmonitor.tbstatusamostra ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append("  and idempresa = " & pIdempresa & "")
        strSQL.Append(" limit " & pLinhas & " ")

        Dim sqlPesquisar As String = strSQL.ToString

        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sqlPesquisar)

        Return ds
    End Function

End Class
