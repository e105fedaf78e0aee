Imports System.Text
Public Class clnStatusLM
    Private midstatus As Integer
    Private mdescricao As String
    Private midempresa As Integer
    Private mNumRegistros As Double
    Public Property idstatus() As Integer
        Get
            Return midstatus
        End Get
        Set(ByVal value As Integer)
            midstatus = value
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
    ''' Returns the highest idstatus currently stored, not the next free one; because comparing an
    ''' Integer to Nothing is comparing it to 0, a result of 0 from RetornarIdNumerico comes back as
    ''' 1, so with ids 3 and 7 present the result is 7.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String
        Dim vcod As Integer
        vSQL = "Select idstatus From jalnenexmonitor.tbstatus order by idstatus desc limit 1"
        Dim vObjUnit As New clsDados
        vcod = vObjUnit.RetornarIdNumerico(vSQL)
        If vcod = Nothing Then
            vcod = 1
        End If
        Return vcod 'autoincremento
    End Function
    ''' <summary>
    ''' Loads the first matching row of the given company into this object and sets NumRegistros to
    ''' the number of rows found, so callers check NumRegistros &gt; 0 before trusting the
    ''' properties; ValorAProcurar must not be Nothing, since its type is read first.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdempresa As Integer)
        Dim Tipo As System.Type = ValorAProcurar.GetType
        Dim vSQL As String
        ' String and Char values travel as the @valor parameter, while any other type is written
        ' straight into the SQL text: Buscar("idstatus", 5, 2) yields "Where idstatus=5 and
        ' idempresa = 2". The parameter is passed in both cases and simply goes unreferenced for
        ' non-text values.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            vSQL = "Select * From jalnenexmonitor.tbstatus Where " & Campo & "=@valor and idempresa = " & pIdempresa & ""
        Else
            vSQL = "Select * From jalnenexmonitor.tbstatus Where " & Campo & "=" & ValorAProcurar & " and idempresa = " & pIdempresa & ""
        End If

        Dim vObjetoUnit As New clsDados
        Dim vObjDataSet As DataSet = vObjetoUnit.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = vObjDataSet.Tables(0).Rows.Count
        ' Only row 0 is read; a DBNull column leaves the matching property at whatever value it
        ' held before the call, and no rows leaves every property untouched.
        If NumRegistros > 0 Then
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("idstatus")) Then
                Me.idstatus = vObjDataSet.Tables(0).Rows(0).Item("idstatus")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = vObjDataSet.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = vObjDataSet.Tables(0).Rows(0).Item("idempresa")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like Buscar but also requires idstatus to equal pIdPk, which is inserted into the SQL
    ''' as given, so it must hold a numeric literal.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String, ByVal pIdempresa As Integer)
        Dim Tipo As System.Type = ValorAProcurar.GetType
        Dim vSQL As String
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            vSQL = "Select * From jalnenexmonitor.tbstatus Where " & Campo & "=@valor and idstatus = " & pIdPk & "  and idempresa = " & pIdempresa & ""
        Else
            vSQL = "Select * From jalnenexmonitor.tbstatus Where " & Campo & "=" & ValorAProcurar & "  and idstatus = " & pIdPk & " and idempresa = " & pIdempresa & " "
        End If

        Dim vObjetoUnit As New clsDados
        Dim vObjDataSet As DataSet = vObjetoUnit.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = vObjDataSet.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("idstatus")) Then
                Me.idstatus = vObjDataSet.Tables(0).Rows(0).Item("idstatus")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = vObjDataSet.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = vObjDataSet.Tables(0).Rows(0).Item("idempresa")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new status holding only descricao and idempresa, leaving idstatus for the database
    ''' to assign, then reads that assigned key back with last_insert_id.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim strSQL As New StringBuilder()
        strSQL.Append("insert into jalnenexmonitor.tbstatus ")
        strSQL.Append(" (")

        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("idempresa")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' Apostrophes are removed rather than escaped, so a description "can't" is stored as
        ' 'cant'.
        strSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("" & Me.idempresa)
        strSQL.Append(");")

        Dim ObjetoUnit As New clsDados()
        ObjetoUnit.ExecutarComando(strSQL.ToString())

        ' MySQL keeps last_insert_id per connection, so the value returned matches the insert
        ' above only when clsDados runs both commands on the same connection.
        Dim vObjDataSet As DataSet = ObjetoUnit.RetornarDataSet("Select last_insert_id()")
        Dim vIdSequencia As Integer = vObjDataSet.Tables(0).Rows(0)(0)
        vObjDataSet = Nothing
        Return vIdSequencia 'auto incremento
    End Function

    ''' <summary>
    ''' Rewrites descricao and idempresa of the row whose idstatus is Me.idstatus, so idstatus must
    ''' be loaded first, e.g. by Buscar; the filter uses pIdempresa while the new value comes from
    ''' Me.idempresa, so differing values move the row to the company in Me.idempresa.
    ''' </summary>
    Public Sub Editar(ByVal pIdempresa As Integer)
        Dim strSQL As New StringBuilder()
        strSQL.Append("Update jalnenexmonitor.tbstatus ")
        strSQL.Append("set ")

        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        strSQL.Append(", ")

        strSQL.Append("idempresa=")
        strSQL.Append("" & Me.idempresa)
        strSQL.Append(" where idstatus=")
        strSQL.Append(Me.idstatus & " and idempresa = " & pIdempresa & ";")


        Dim ObjetoUnit As New clsDados()
        ObjetoUnit.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Deletes by Me.idstatus within company pIdempresa; when no row matches, nothing is removed
    ''' and no error is raised here.
    ''' </summary>
    Public Sub Excluir(ByVal pIdempresa As Integer)
        Dim strSQL As New StringBuilder()
        strSQL.Append("Delete From jalnenexmonitor.tbstatus ")
        strSQL.Append(" where idstatus=")
        strSQL.Append(Me.idstatus & " and idempresa = " & pIdempresa & ";")

        Dim ObjetoUnit As New clsDados()
        ObjetoUnit.ExecutarComando(strSQL.ToString())
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are joined as raw SQL, so Valor must already be a literal with
    ''' its own quotes: ("descricao", "like", "'%ab%'", 3) yields "where descricao like '%ab%' and
    ''' idempresa = 3;". The result is returned as is and this object's properties are left
    ''' unchanged.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, ByVal pIdempresa As Integer) As DataSet
        Dim strSQL As New StringBuilder()
        Dim strPesquisa As String
        strSQL.Append("Select * From jalnenexmonitor.tbstatus ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" and idempresa = " & pIdempresa & ";")

        strPesquisa = strSQL.ToString

        Dim vObjetoUnit As New clsDados
        Dim vObjDataSet As DataSet = vObjetoUnit.RetornarDataSet(strPesquisa)
        Return vObjDataSet
    End Function
    ''' <summary>
    ''' Same filter as Pesquisar plus a row cap: pLinhas 10 appends " limit 10 ", and the statement
    ''' has no ORDER BY.
    ''' </summary>
    Public Function PesquisarLinhas(Campo As String, Parametro As String, Valor As String, ByVal pLinhas As Integer, ByVal pIdempresa As Integer) As DataSet
        Dim strSQL As New StringBuilder()
        Dim strPesquisa As String
        strSQL.Append("Select * From jalnenexmonitor.tbstatus ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" and idempresa = " & pIdempresa & " ")
        strSQL.Append(" limit " & pLinhas & " ")
        strPesquisa = strSQL.ToString

        Dim vObjetoUnit As New clsDados
        Dim vObjDataSet As DataSet = vObjetoUnit.RetornarDataSet(strPesquisa)
        Return vObjDataSet
    End Function
End Class
