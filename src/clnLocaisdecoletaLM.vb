Imports MySql.Data.MySqlClient
Public Class clnLocaisdecoletaLM
    Private midlocaldecoleta As Integer
    Private midinstituicao As Integer
    Private mdescricao As String
    Private mativo As Boolean
    Private midempresa As Integer

    ''' <summary>
    ''' Row count from the most recent Buscar or Buscar2 call. It stays 0 until one of them runs,
    ''' and callers read it to tell whether the other fields were loaded.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idlocaldecoleta As Integer
        Get
            Return midlocaldecoleta
        End Get
        Set(ByVal value As Integer)
            midlocaldecoleta = value
        End Set
    End Property

    Public Property idinstituicao As Integer
        Get
            Return midinstituicao
        End Get
        Set(ByVal value As Integer)
            midinstituicao = value
        End Set
    End Property

    Public Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property ativo As Boolean
        Get
            Return mativo
        End Get
        Set(ByVal value As Boolean)
            mativo = value
        End Set
    End Property

    Public Property idempresa As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property
    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property


    ''' <summary>
    ''' Turns a value into SQL literal text. A String or Char has any doubled single quotes
    ''' collapsed to one, is escaped with MySqlHelper.EscapeString and is wrapped in single quotes,
    ''' so "abc" becomes 'abc'. Any other value is appended as its string form, so 42 becomes 42 and
    ''' Nothing becomes empty text.
    ''' </summary>
    Private Shared Function LiteralSql(valor As Object) As String
        If TypeOf valor Is String OrElse TypeOf valor Is Char Then
            Return "'" & MySqlHelper.EscapeString(CStr(valor).Replace("''", "'")) & "'"
        End If
        Return valor & ""
    End Function

    ''' <summary>
    ''' Returns the idlocaldecoleta of the first row in descending order, as read by
    ''' clsDados.RetornarIdNumerico. A result of 0 is turned into 1, so the caller never receives 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSql As String
        sSql = "Select idlocaldecoleta From jalnenexmonitor.tblocaisdecoleta order by idlocaldecoleta desc limit 1"
        Dim Retorno As Integer
        Dim objDados As New clsDados
        Retorno = objDados.RetornarIdNumerico(sSql)
        If Retorno = 0 Then Retorno = 1
        Return Retorno
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar within company pIdempresa. Campo goes
    ''' into the SQL text as a column name, so it must be a real column of the table. ValorAProcurar
    ''' must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object, pIdempresa As Integer)
        Dim xSql As String
        Dim oAssunto As System.Type

        'Verifica o tipo do campo
        oAssunto = ValorAProcurar.GetType()

        ' Strings and chars are quoted through LiteralSql, while numbers and other types go in
        ' unquoted. For example, Buscar("idlocaldecoleta", 7, 2) yields Select * From
        ' jalnenexmonitor.tblocaisdecoleta Where idlocaldecoleta=7 And idempresa = 2;
        If oAssunto.ToString = "System.String" Or oAssunto.ToString = "System.Char" Then
            xSql = "Select * From jalnenexmonitor.tblocaisdecoleta Where " & Campo & "=" & LiteralSql(ValorAProcurar)
        Else
            xSql = "Select * From jalnenexmonitor.tblocaisdecoleta Where " & Campo & "=" & ValorAProcurar & ""
        End If

        xSql = xSql & " And idempresa = " & pIdempresa.ToString() & ";"

        Dim oDs As DataSet
        Dim objDados As New clsDados

        oDs = objDados.RetornarDataSet(xSql)
        ' Counts every matching row, but only the first row is copied below. With no rows, or with
        ' a NULL column, the affected fields keep whatever they held before, so a reused instance
        ' can still carry values from an earlier search.
        NumRegistros = oDs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idlocaldecoleta")) Then idlocaldecoleta = oDs.Tables(0).Rows(0).Item("idlocaldecoleta")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idinstituicao")) Then idinstituicao = oDs.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then descricao = oDs.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("ativo")) Then ativo = oDs.Tables(0).Rows(0).Item("ativo")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idempresa")) Then idempresa = oDs.Tables(0).Rows(0).Item("idempresa")
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as Buscar, with a second equality condition joined by and before the company
    ''' filter.
    ''' </summary>
    Public Sub Buscar2(Campo As String, ValorAProcurar As Object, Campo2 As String,
                       ValorAProcurar2 As Object, pIdempresa As Integer)

        Dim xSql As String
        Dim oAssunto As System.Type

        'Verifica o tipo do campo
        oAssunto = ValorAProcurar.GetType()

        ' Only the first value's type picks the branch. The second value always passes through
        ' LiteralSql, which quotes it only when it is itself a String or Char.
        If oAssunto.ToString = "System.String" Or oAssunto.ToString = "System.Char" Then
            xSql = "Select * From jalnenexmonitor.tblocaisdecoleta Where " & Campo & "=" & LiteralSql(ValorAProcurar) & " and " & Campo2 & "=" & LiteralSql(ValorAProcurar2) & " "
        Else
            xSql = "Select * From jalnenexmonitor.tblocaisdecoleta Where " & Campo & "=" & ValorAProcurar & "  and " & Campo2 & "=" & LiteralSql(ValorAProcurar2) & "  "
        End If

        xSql = xSql & " And idempresa = " & pIdempresa.ToString() & ";"

        Dim oDs As DataSet
        Dim objDados As New clsDados

        oDs = objDados.RetornarDataSet(xSql)
        NumRegistros = oDs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idlocaldecoleta")) Then idlocaldecoleta = oDs.Tables(0).Rows(0).Item("idlocaldecoleta")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idinstituicao")) Then idinstituicao = oDs.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then descricao = oDs.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("ativo")) Then ativo = oDs.Tables(0).Rows(0).Item("ativo")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idempresa")) Then idempresa = oDs.Tables(0).Rows(0).Item("idempresa")
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current fields as a new row, leaving idlocaldecoleta for the database to assign,
    ''' and returns the id reported by last_insert_id().
    ''' </summary>
    Public Function Gravar() As Integer
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("insert into jalnenexmonitor.tblocaisdecoleta ")
        sbTexto.Append(" (")
        sbTexto.Append("idinstituicao")
        sbTexto.Append(", ")
        sbTexto.Append("descricao")
        sbTexto.Append(", ")
        sbTexto.Append("ativo")
        sbTexto.Append(", ")
        sbTexto.Append("idempresa")
        sbTexto.Append(") ")
        sbTexto.Append(" VALUES (")
        sbTexto.Append(midinstituicao & "")
        sbTexto.Append(", ")
        ' Single quotes are removed from descricao before escaping, so d'agua is stored as dagua.
        ' A Nothing description becomes ''.
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(mdescricao, "'", "") & "") & "'")
        sbTexto.Append(", ")
        ' The Boolean is written as its text, True or False, which MySQL reads as 1 or 0.
        sbTexto.Append(mativo & "")
        sbTexto.Append(", ")
        sbTexto.Append(midempresa & "")
        sbTexto.Append(");")

        Dim objDados As New clsDados

        ' The insert and the last_insert_id() query run between START TRANSACTION and COMMIT.
        ' last_insert_id() is per connection, so the id read here belongs to the new row only
        ' while clsDados sends all of these commands over one connection.
        objDados.ExecutarComando("START TRANSACTION;")
        objDados.ExecutarComando(sbTexto.ToString)

        Dim oDs As DataSet
        oDs = objDados.RetornarDataSet("Select last_insert_id()")
        objDados.ExecutarComando("COMMIT;")

        ' Reads the single value returned by the query and converts it implicitly to Integer.
        Dim retorno As Integer = oDs.Tables(0).Rows(0).Item(0)
        oDs = Nothing
        Return retorno

    End Function

    ''' <summary>
    ''' Rewrites idinstituicao, descricao and ativo of the row matching both idlocaldecoleta and
    ''' idempresa, taking the values from the fields. idempresa only filters and is never changed,
    ''' and if no row matches, nothing is updated.
    ''' </summary>
    Public Sub Editar()
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Update jalnenexmonitor.tblocaisdecoleta ")
        sbTexto.Append("set ")
        sbTexto.Append("idinstituicao=")
        sbTexto.Append(midinstituicao & "")
        sbTexto.Append(", ")
        sbTexto.Append("descricao=")
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(mdescricao, "'", "") & "") & "'")
        sbTexto.Append(", ")
        sbTexto.Append("ativo=")
        sbTexto.Append(mativo & "")
        sbTexto.Append(" where idlocaldecoleta=")
        sbTexto.Append(midlocaldecoleta & " And ")
        sbTexto.Append("idempresa=")
        sbTexto.Append(midempresa & "")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sbTexto.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row matching the idlocaldecoleta and idempresa fields, so both must be set
    ''' first, for example by a prior Buscar.
    ''' </summary>
    Public Sub Excluir()
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Delete From jalnenexmonitor.tblocaisdecoleta ")
        sbTexto.Append(" where idlocaldecoleta=")
        sbTexto.Append(midlocaldecoleta & " And ")
        sbTexto.Append("idempresa=")
        sbTexto.Append(midempresa & "")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sbTexto.ToString)

    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from raw text, so Valor must already be a valid SQL
    ''' operand with its own quotes. For example, Pesquisar("descricao", "like", "'%sala%'", 3)
    ''' produces Select * From jalnenexmonitor.tblocaisdecoleta where descricao like '%sala%' and
    ''' idempresa = 3
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, pIdempresa As Integer) As DataSet
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Select * From jalnenexmonitor.tblocaisdecoleta ")
        sbTexto.Append("where " & Campo & " ")
        sbTexto.Append(Parametro & " ")
        sbTexto.Append(Valor)
        sbTexto.Append(" and idempresa = " & pIdempresa & " ")

        Dim sSql As String
        sSql = sbTexto.ToString

        Dim oDataSet As DataSet
        Dim oDados As New clsDados

        oDataSet = oDados.RetornarDataSet(sSql)
        Return oDataSet

    End Function
    ''' <summary>
    ''' Same query as Pesquisar, with limit pLinhas appended after the company filter, so at most
    ''' pLinhas rows come back.
    ''' </summary>
    Public Function PesquisarLinhas(Campo As String, Parametro As String, Valor As String, pLinhas As Integer, pIdempresa As Integer) As DataSet
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Select * From jalnenexmonitor.tblocaisdecoleta ")
        sbTexto.Append("where " & Campo & " ")
        sbTexto.Append(Parametro & " ")
        sbTexto.Append(Valor)
        sbTexto.Append(" and idempresa = " & pIdempresa & " ")
        sbTexto.Append(" limit " & pLinhas & " ")


        Dim sSql As String
        sSql = sbTexto.ToString
        Dim oDataSet As DataSet
        Dim oDados As New clsDados

        oDataSet = oDados.RetornarDataSet(sSql)
        Return oDataSet
    End Function

End Class
