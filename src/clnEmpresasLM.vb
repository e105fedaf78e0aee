Imports System.Data.SqlClient
Imports System.Text
''' <summary>
''' Maps one row of jalnenexmonitor.tbempresas onto the properties below; the lookups fill them from
''' the database and Gravar, Editar and Excluir write them back, each method creating its own
''' clsDados instance.
''' </summary>
Public Class clnEmpresasLM
    ''' <summary>
    ''' Key of the loaded row; Editar and Excluir pick the row by it alone, and Gravar never sends
    ''' it, leaving the new id to the database.
    ''' </summary>
    Private midempresa As Integer
    Private mnomerazao As String
    Private mnomefantasia As String
    Private mcnpj As String
    Private msiteweb As String
    Private mchaveproduto As String
    Private menderecocompleto As String
    Private mtelefonescontato As String
    Private memailprincipal As String
    Private mresponsaveltecnico As String
    Private mqtdlicencas As Integer
    ''' <summary>
    ''' Row count of the last Buscar or Buscar2 call; 0 until one runs, so check it before trusting
    ''' the other properties.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property
    Public Property nomerazao() As String
        Get
            Return mnomerazao
        End Get
        Set(ByVal value As String)
            mnomerazao = value
        End Set
    End Property
    Public Property nomefantasia() As String
        Get
            Return mnomefantasia
        End Get
        Set(ByVal value As String)
            mnomefantasia = value
        End Set
    End Property
    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(ByVal value As String)
            mcnpj = value
        End Set
    End Property
    Public Property siteweb() As String
        Get
            Return msiteweb
        End Get
        Set(ByVal value As String)
            msiteweb = value
        End Set
    End Property
    Public Property chaveproduto() As String
        Get
            Return mchaveproduto
        End Get
        Set(ByVal value As String)
            mchaveproduto = value
        End Set
    End Property
    Public Property qtdlicencas() As Integer
        Get
            Return mqtdlicencas
        End Get
        Set(ByVal value As Integer)
            mqtdlicencas = value
        End Set
    End Property
    Public Property enderecocompleto() As String
        Get
            Return menderecocompleto
        End Get
        Set(ByVal value As String)
            menderecocompleto = value
        End Set
    End Property
    Public Property telefonescontato() As String
        Get
            Return mtelefonescontato
        End Get
        Set(ByVal value As String)
            mtelefonescontato = value
        End Set
    End Property
    Public Property emailprincipal() As String
        Get
            Return memailprincipal
        End Get
        Set(ByVal value As String)
            memailprincipal = value
        End Set
    End Property
    Public Property responsaveltecnico() As String
        Get
            Return mresponsaveltecnico
        End Get
        Set(ByVal value As String)
            mresponsaveltecnico = value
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
    ''' Returns the highest idempresa now in the table (MySQL ORDER BY DESC LIMIT 1), the current
    ''' maximum rather than the next free id: with ids 3, 7 and 12 the result is 12.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String = "Select idempresa From jalnenexmonitor.tbempresas order by idempresa desc limit 1"
        Dim Cod As Integer
        Dim obj As New clsDados
        Cod = obj.RetornarIdNumerico(sql)
        ' A 0 from RetornarIdNumerico becomes 1, so the caller always gets at least 1.
        If Cod = 0 Then
            Cod = 1
        End If
        Return Cod
    End Function
    'Function Buscar
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        ' Loads the first row where column Campo equals ValorAProcurar. Campo is pasted into the
        ' SQL as is, so it must be an exact column name; ValorAProcurar must not be Nothing,
        ' because GetType is called on it.
        Dim Strsql As String
        Dim tipo As Type = ValorAProcurar.GetType()
        ' Only exact System.String and System.Char values go through @valor; any other type is
        ' turned to text in the query, e.g. Campo idempresa with the Integer 5 gives "Where
        ' idempresa=5".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            Strsql = "Select * From jalnenexmonitor.tbempresas Where " & Campo & "=@valor"
        Else
            Strsql = "Select * From jalnenexmonitor.tbempresas Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim MyDataSet As DataSet
        Dim obj As New clsDados
        ' @valor is always passed, holding ValorAProcurar as text, even when the query does not
        ' use it.
        MyDataSet = obj.RetornarDataSet(Strsql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Every match is counted, but only row 0 is copied, so with duplicates the first row the
        ' server returns wins.
        NumRegistros = MyDataSet.Tables(0).Rows.Count

        ' No match leaves every property as it was, and a DBNull column skips its property, so
        ' values from an earlier load or assignment survive and one reused instance can mix rows.
        If NumRegistros > 0 Then

            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("idempresa")) Then
                idempresa = MyDataSet.Tables(0).Rows(0)("idempresa")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("nomerazao")) Then
                nomerazao = MyDataSet.Tables(0).Rows(0)("nomerazao")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("nomefantasia")) Then
                nomefantasia = MyDataSet.Tables(0).Rows(0)("nomefantasia")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("cnpj")) Then
                cnpj = MyDataSet.Tables(0).Rows(0)("cnpj")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("siteweb")) Then
                siteweb = MyDataSet.Tables(0).Rows(0)("siteweb")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("chaveproduto")) Then
                chaveproduto = MyDataSet.Tables(0).Rows(0)("chaveproduto")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("qtdlicencas")) Then
                qtdlicencas = MyDataSet.Tables(0).Rows(0)("qtdlicencas")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("enderecocompleto")) Then
                enderecocompleto = MyDataSet.Tables(0).Rows(0)("enderecocompleto")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("telefonescontato")) Then
                telefonescontato = MyDataSet.Tables(0).Rows(0)("telefonescontato")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("emailprincipal")) Then
                emailprincipal = MyDataSet.Tables(0).Rows(0)("emailprincipal")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("responsaveltecnico")) Then
                responsaveltecnico = MyDataSet.Tables(0).Rows(0)("responsaveltecnico")
            End If
        End If
    End Sub
    'Função Buscar
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)

        ' Same lookup as Buscar, but the row must also have idempresa equal to pIdPk, which is
        ' inserted as text and so must be numeric, e.g. Campo cnpj, a string value and pIdPk "12"
        ' give "Where cnpj=@valor and idempresa = 12".
        Dim Strsql As String
        Dim tipo As Type = ValorAProcurar.GetType()
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            Strsql = "Select * From jalnenexmonitor.tbempresas Where " & Campo & "=@valor and idempresa = " & pIdPk & " "
        Else
            Strsql = "Select * From jalnenexmonitor.tbempresas Where " & Campo & "=" & ValorAProcurar & "  and idempresa = " & pIdPk & " "
        End If

        Dim MyDataSet As DataSet
        Dim obj As New clsDados
        MyDataSet = obj.RetornarDataSet(Strsql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = MyDataSet.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("idempresa")) Then
                idempresa = MyDataSet.Tables(0).Rows(0)("idempresa")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("nomerazao")) Then
                nomerazao = MyDataSet.Tables(0).Rows(0)("nomerazao")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("nomefantasia")) Then
                nomefantasia = MyDataSet.Tables(0).Rows(0)("nomefantasia")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("cnpj")) Then
                cnpj = MyDataSet.Tables(0).Rows(0)("cnpj")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("siteweb")) Then
                siteweb = MyDataSet.Tables(0).Rows(0)("siteweb")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("chaveproduto")) Then
                chaveproduto = MyDataSet.Tables(0).Rows(0)("chaveproduto")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("qtdlicencas")) Then
                qtdlicencas = MyDataSet.Tables(0).Rows(0)("qtdlicencas")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("enderecocompleto")) Then
                enderecocompleto = MyDataSet.Tables(0).Rows(0)("enderecocompleto")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("telefonescontato")) Then
                telefonescontato = MyDataSet.Tables(0).Rows(0)("telefonescontato")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("emailprincipal")) Then
                emailprincipal = MyDataSet.Tables(0).Rows(0)("emailprincipal")
            End If
            If Not IsDBNull(MyDataSet.Tables(0).Rows(0)("responsaveltecnico")) Then
                responsaveltecnico = MyDataSet.Tables(0).Rows(0)("responsaveltecnico")
            End If
        End If
    End Sub
    'Fução Gravar
    Public Function Gravar() As Integer
        ' Inserts a new row from the current field values without idempresa and returns the id
        ' generated for it; idempresa on this instance is not updated, so set it from the return
        ' value before Editar or Excluir.
        Dim strSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        strSQL.Append("insert into jalnenexmonitor.tbempresas ")
        strSQL.Append(" (")
        strSQL.Append("nomerazao")
        strSQL.Append(", ")
        strSQL.Append("nomefantasia")
        strSQL.Append(", ")
        strSQL.Append("cnpj")
        strSQL.Append(", ")
        strSQL.Append("siteweb")
        strSQL.Append(", ")
        strSQL.Append("chaveproduto")
        strSQL.Append(", ")
        strSQL.Append("qtdlicencas")
        strSQL.Append(", ")
        strSQL.Append("enderecocompleto")
        strSQL.Append(", ")
        strSQL.Append("telefonescontato")
        strSQL.Append(", ")
        strSQL.Append("emailprincipal")
        strSQL.Append(", ")
        strSQL.Append("responsaveltecnico")
        strSQL.Append(") ")

        strSQL.Append(" VALUES (")
        ' Backslashes are doubled and single quotes removed before quoting, e.g. D'Avila\Sul
        ' becomes 'DAvila\\Sul'; a field left as Nothing becomes ''.
        strSQL.Append("'" & Replace(Replace(mnomerazao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnomefantasia, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(msiteweb, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mchaveproduto, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        ' Unquoted number, e.g. 5.
        strSQL.Append("" & mqtdlicencas & "")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(menderecocompleto, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mtelefonescontato, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(memailprincipal, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        ' Here only single quotes are removed; backslashes pass through undoubled.
        strSQL.Append("'" & Replace(responsaveltecnico, "'", "") & "'")
        strSQL.Append(");")
        Dim obj As New clsDados
        ' The insert and the id query run between START TRANSACTION and COMMIT on one clsDados
        ' object; MySQL's last_insert_id() is per connection, so the id belongs to this insert
        ' only when all four statements share a connection.
        obj.ExecutarComando("START TRANSACTION;")
        obj.ExecutarComando(strSQL.ToString)
        Dim rs As DataSet
        rs = obj.RetornarDataSet("Select last_insert_id()")
        obj.ExecutarComando("COMMIT;")
        ' Read after COMMIT from the filled DataSet; the implicit conversion to Int32 throws
        ' OverflowException for an id above 2147483647.
        Dim registro As Int32 = rs.Tables(0).Rows(0)(0)
        rs = Nothing
        Return registro
    End Function

    'Função Editar
    Public Sub Editar()
        ' Overwrites every column of the row matching the idempresa field, with Gravar's quote and
        ' backslash handling on all text columns, responsaveltecnico included. Fields never set
        ' are written as '' or 0, so load the row with Buscar first to avoid blanking it.
        Dim strSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        strSQL.Append("Update jalnenexmonitor.tbempresas ")
        strSQL.Append("set ")
        strSQL.Append("nomerazao=")
        strSQL.Append("'" & Replace(Replace(mnomerazao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nomefantasia=")
        strSQL.Append("'" & Replace(Replace(mnomefantasia, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("cnpj=")
        strSQL.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("siteweb=")
        strSQL.Append("'" & Replace(Replace(msiteweb, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("chaveproduto=")
        strSQL.Append("'" & Replace(Replace(mchaveproduto, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("qtdlicencas=")
        strSQL.Append("" & mqtdlicencas & "")
        strSQL.Append(", ")
        strSQL.Append("enderecocompleto=")
        strSQL.Append("'" & Replace(Replace(menderecocompleto, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("telefonescontato=")
        strSQL.Append("'" & Replace(Replace(mtelefonescontato, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("emailprincipal=")
        strSQL.Append("'" & Replace(Replace(memailprincipal, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("responsaveltecnico=")
        strSQL.Append("'" & Replace(Replace(mresponsaveltecnico, "\", "\\"), "'", "") & "'")
        strSQL.Append(" where idempresa=")
        ' With idempresa still 0 only a row whose id is 0 would change; no affected-row count
        ' comes back, so an update that matched nothing passes unnoticed.
        strSQL.Append("" & midempresa & ";")

        Dim obj As New clsDados
        obj.ExecutarComando(strSQL.ToString)

    End Sub

    'Função Excluir
    Public Sub Excluir()
        ' Deletes the row matching the idempresa field; it relies on that field being set like
        ' Editar does, and the instance keeps its values afterwards.
        Dim strSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        strSQL.Append("Delete From jalnenexmonitor.tbempresas ")
        strSQL.Append(" where idempresa=")
        strSQL.Append("" & midempresa & ";")

        Dim obj As New clsDados
        obj.ExecutarComando(strSQL.ToString)
    End Sub

    'Função Pesquisar
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Builds "where Campo Parametro Valor" from three raw fragments and returns all matching
        ' rows without touching this instance; the caller supplies the operator and SQL-ready
        ' value, e.g. nomefantasia, like, '%lab%' gives "where nomefantasia like '%lab%'".
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Select * From jalnenexmonitor.tbempresas ")
        strsql.Append("where " & Campo & " ")
        strsql.Append("" & Parametro & " ")
        strsql.Append("" & Valor & "")
        Dim str As String = strsql.ToString
        Dim MyDataSet As DataSet
        Dim obj As New clsDados
        MyDataSet = obj.RetornarDataSet(str)
        Return MyDataSet

    End Function

    'Função Pesquisar
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        ' Same query plus "limit pLinhas", e.g. 10 returns at most 10 rows; with no ORDER BY,
        ' which rows are kept is up to the server.
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Select * From jalnenexmonitor.tbempresas ")
        strsql.Append("where " & Campo & " ")
        strsql.Append("" & Parametro & " ")
        strsql.Append("" & Valor & "")
        strsql.Append(" limit " & pLinhas & " ")
        Dim str As String = strsql.ToString
        Dim MyDataSet As DataSet
        Dim obj As New clsDados
        MyDataSet = obj.RetornarDataSet(str)
        Return MyDataSet

    End Function
End Class
