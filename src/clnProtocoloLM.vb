''' <summary>
''' Maps one row of the jalnenexmonitor.tbprotocolo table onto an in-memory object and reads and
''' writes it through clsDados with hand-built SQL text. Buscar and Buscar2 fill the private fields
''' from the first matching row, and Gravar, Editar and Excluir turn those fields back into INSERT,
''' UPDATE and DELETE statements. Every query and write is limited to one idempresa, so a caller
''' must set that value or pass it in before any lookup or write. Editar and Excluir find their row
''' by idprotocolo plus idempresa, so those two values must first be loaded with Buscar or set by
''' hand. Pesquisar and PesquisarLinhas return whole DataSets and leave the object's fields
''' unchanged.
''' </summary>
Public Class clnProtocoloLM
	''' <summary>
	''' Row key. Buscar fills it, and Editar and Excluir use it in their WHERE clause. Gravar leaves
	''' it unchanged and only returns the new id.
	''' </summary>
	Private midprotocolo As Integer
	Private mnumprotocolo As String
	Private mos As String
	Private mdata As Date
	Private midcliente As Integer
	Private midinstituicao As Integer
	Private midrequisitante As Integer
	Private midlocalcoleta As Integer
	Private mresponsavelcoleta As String
	Private mdatacoleta As Date
	Private mhorariocoleta As String
	Private morigemcadastro As Integer
	''' <summary>
	''' Written as a column by Gravar and used as a filter key by Editar and Excluir, so an update
	''' never moves a row to another idempresa.
	''' </summary>
	Private midempresa As Integer

	''' <summary>
	''' Holds the row count of the most recent Buscar or Buscar2. It is set to 0 when nothing
	''' matched, which lets callers test for a match after the call.
	''' </summary>
	Private mNumRegistros As Double

	Public Property idprotocolo As Integer
		Get
			Return midprotocolo
		End Get
		Set(value As Integer)
			midprotocolo = value
		End Set
	End Property
	Public Property numprotocolo As String
		Get
			Return mnumprotocolo
		End Get
		Set(value As String)
			mnumprotocolo = value
		End Set
	End Property
	Public Property os As String
		Get
			Return mos
		End Get
		Set(value As String)
			mos = value
		End Set
	End Property
	Public Property data As Date
		Get
			Return mdata
		End Get
		Set(value As Date)
			mdata = value
		End Set
	End Property
	Public Property idcliente As Integer
		Get
			Return midcliente
		End Get
		Set(value As Integer)
			midcliente = value
		End Set
	End Property
	Public Property idinstituicao As Integer
		Get
			Return midinstituicao
		End Get
		Set(value As Integer)
			midinstituicao = value
		End Set
	End Property
	Public Property idrequisitante As Integer
		Get
			Return midrequisitante
		End Get
		Set(value As Integer)
			midrequisitante = value
		End Set
	End Property
	Public Property idlocalcoleta As Integer
		Get
			Return midlocalcoleta
		End Get
		Set(value As Integer)
			midlocalcoleta = value
		End Set
	End Property
	Public Property responsavelcoleta As String
		Get
			Return mresponsavelcoleta
		End Get
		Set(value As String)
			mresponsavelcoleta = value
		End Set
	End Property
	Public Property datacoleta As Date
		Get
			Return mdatacoleta
		End Get
		Set(value As Date)
			mdatacoleta = value
		End Set
	End Property
	Public Property horariocoleta As String
		Get
			Return mhorariocoleta
		End Get
		Set(value As String)
			mhorariocoleta = value
		End Set
	End Property
	Public Property origemcadastro As Integer
		Get
			Return morigemcadastro
		End Get
		Set(value As Integer)
			morigemcadastro = value
		End Set
	End Property
	Public Property idempresa As Integer
		Get
			Return midempresa
		End Get
		Set(value As Integer)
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
    ''' Wraps a column name in MySQL backticks and doubles any backtick inside it, so a name such as
    ''' a`b becomes `a``b` and stays a single identifier.
    ''' </summary>
    Private Shared Function NomeCampoSql(ByVal campo As String) As String
        Return "`" & campo.Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' Treats Nothing as empty text, then escapes the value with MySqlHelper.EscapeString so it can
    ''' sit between single quotes in the SQL.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(valor, ""))
    End Function

    ''' <summary>
    ''' Reads the highest idprotocolo in the whole table, across all values of idempresa. A result
    ''' of 0 from the helper is changed to 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim iRetorno As Integer
        Dim strSql As String
        Dim cDados As clsDados
        strSql = "Select idprotocolo From jalnenexmonitor.tbprotocolo order by idprotocolo desc limit 1"
        cDados = New clsDados
        iRetorno = cDados.RetornarIdNumerico(strSql)
        If iRetorno = 0 Then
            iRetorno = 1
        End If
        Return iRetorno
    End Function
    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar within one idempresa. ValorAProcurar
    ''' must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdempresa As Integer)
        Dim strSql As String
        Dim Obj As Type
        Dim TipoObjeto As String
        Obj = ValorAProcurar.GetType
        TipoObjeto = Obj.ToString
        ' Only String and Char values are escaped and quoted. Any other type, such as an Integer
        ' 42, is joined in by VB's own string conversion and gives a clause like `idcliente`=42.
        If TipoObjeto = "System.String" Or TipoObjeto = "System.Char" Then
            strSql = "Select * From jalnenexmonitor.tbprotocolo Where " & NomeCampoSql(Campo) & "='" & TextoSql(CStr(ValorAProcurar)) & "' "
        Else
            strSql = "Select * From jalnenexmonitor.tbprotocolo Where " & NomeCampoSql(Campo) & "=" & ValorAProcurar & "  "
        End If

        strSql = strSql & " And idempresa = " & pIdempresa.ToString & ";"

        Dim ds As DataSet
        Dim cDados As clsDados
        cDados = New clsDados
        ds = cDados.RetornarDataSet(strSql)
        ' Set before the row check, so a miss leaves NumRegistros at 0 while every other field
        ' keeps whatever it held before.
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only row 0 is read, even if several rows match. A column that is DBNull is skipped, so
        ' the property keeps its earlier value instead of being cleared.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idprotocolo")) Then
                idprotocolo = ds.Tables(0).Rows(0).Item("idprotocolo")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("numprotocolo")) Then
                numprotocolo = ds.Tables(0).Rows(0).Item("numprotocolo")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("os")) Then
                os = ds.Tables(0).Rows(0).Item("os")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("data")) Then
                ' The date goes through its string form. It is assigned only if IsDate accepts
                ' that text, and the string is then converted implicitly to Date.
                If IsDate(ds.Tables(0).Rows(0).Item("data").ToString) Then
                    data = ds.Tables(0).Rows(0).Item("data").ToString
                End If
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idcliente")) Then
                idcliente = ds.Tables(0).Rows(0).Item("idcliente")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idinstituicao")) Then
                idinstituicao = ds.Tables(0).Rows(0).Item("idinstituicao")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idrequisitante")) Then
                idrequisitante = ds.Tables(0).Rows(0).Item("idrequisitante")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idlocalcoleta")) Then
                idlocalcoleta = ds.Tables(0).Rows(0).Item("idlocalcoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("responsavelcoleta")) Then
                responsavelcoleta = ds.Tables(0).Rows(0).Item("responsavelcoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("datacoleta")) Then
                If IsDate(ds.Tables(0).Rows(0).Item("datacoleta").ToString) Then
                    datacoleta = ds.Tables(0).Rows(0).Item("datacoleta").ToString
                End If
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("horariocoleta")) Then
                horariocoleta = ds.Tables(0).Rows(0).Item("horariocoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("origemcadastro")) Then
                origemcadastro = ds.Tables(0).Rows(0).Item("origemcadastro")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                idempresa = ds.Tables(0).Rows(0).Item("idempresa")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Works like Buscar but also requires idprotocolo to equal pIdPk, so it checks that one known
    ''' row still has the given field value.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String, pIdempresa As Integer)
        Dim strSql As String
        Dim Obj As Type
        Dim TipoObjeto As String
        Obj = ValorAProcurar.GetType
        TipoObjeto = Obj.ToString
        If TipoObjeto = "System.String" Or TipoObjeto = "System.Char" Then
            ' pIdPk is escaped and quoted as text even though it is compared with the row key
            ' column.
            strSql = "Select * From jalnenexmonitor.tbprotocolo Where " & NomeCampoSql(Campo) & "='" & TextoSql(CStr(ValorAProcurar)) & "' and idprotocolo = '" & TextoSql(pIdPk) & "' "
        Else
            strSql = "Select * From jalnenexmonitor.tbprotocolo Where " & NomeCampoSql(Campo) & "=" & ValorAProcurar & "  and idprotocolo = '" & TextoSql(pIdPk) & "' "
        End If

        strSql = strSql & " And idempresa = " & pIdempresa.ToString & ";"

        Dim ds As DataSet
        Dim cDados As clsDados
        cDados = New clsDados
        ds = cDados.RetornarDataSet(strSql)
        NumRegistros = ds.Tables(0).Rows.Count
        ' The same row-0 copy as Buscar, with the same rule that DBNull columns leave the earlier
        ' values in place.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idprotocolo")) Then
                idprotocolo = ds.Tables(0).Rows(0).Item("idprotocolo")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("numprotocolo")) Then
                numprotocolo = ds.Tables(0).Rows(0).Item("numprotocolo")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("os")) Then
                os = ds.Tables(0).Rows(0).Item("os")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("data")) Then
                If IsDate(ds.Tables(0).Rows(0).Item("data").ToString) Then
                    data = ds.Tables(0).Rows(0).Item("data").ToString
                End If
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idcliente")) Then
                idcliente = ds.Tables(0).Rows(0).Item("idcliente")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idinstituicao")) Then
                idinstituicao = ds.Tables(0).Rows(0).Item("idinstituicao")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idrequisitante")) Then
                idrequisitante = ds.Tables(0).Rows(0).Item("idrequisitante")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idlocalcoleta")) Then
                idlocalcoleta = ds.Tables(0).Rows(0).Item("idlocalcoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("responsavelcoleta")) Then
                responsavelcoleta = ds.Tables(0).Rows(0).Item("responsavelcoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("datacoleta")) Then
                If IsDate(ds.Tables(0).Rows(0).Item("datacoleta").ToString) Then
                    datacoleta = ds.Tables(0).Rows(0).Item("datacoleta").ToString
                End If
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("horariocoleta")) Then
                horariocoleta = ds.Tables(0).Rows(0).Item("horariocoleta")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("origemcadastro")) Then
                origemcadastro = ds.Tables(0).Rows(0).Item("origemcadastro")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                idempresa = ds.Tables(0).Rows(0).Item("idempresa")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Inserts the current fields as a new row and returns the id the database gives it.
    ''' idprotocolo is left out of the column list because the new id comes from last_insert_id.
    ''' </summary>
    Public Function Gravar() As Integer
		Dim strSql As Text.StringBuilder
		strSql = New Text.StringBuilder
        strSql.Append("insert into jalnenexmonitor.tbprotocolo ")
        strSql.Append(" (")
        strSql.Append("numprotocolo")
        strSql.Append(", ")
        strSql.Append("os")
        strSql.Append(", ")
        strSql.Append("data")
        strSql.Append(", ")
        strSql.Append("idcliente")
        strSql.Append(", ")
        strSql.Append("idinstituicao")
        strSql.Append(", ")
        strSql.Append("idrequisitante")
        strSql.Append(", ")
        strSql.Append("idlocalcoleta")
        strSql.Append(", ")
        strSql.Append("responsavelcoleta")
        strSql.Append(", ")
        strSql.Append("datacoleta")
        strSql.Append(", ")
        strSql.Append("horariocoleta")
        strSql.Append(", ")
        strSql.Append("origemcadastro")
        strSql.Append(", ")
        strSql.Append("idempresa")
        strSql.Append(") ")

		' The VALUES list must keep the same order as the column list above: twelve entries, from
		' numprotocolo through idempresa.
		strSql.Append(" VALUES (")
		' Apostrophes are removed before escaping, so a stored text such as O'Neil comes back as
		' ONeil. Editar does the same.
		strSql.Append("'" & TextoSql(Replace(mnumprotocolo, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("'" & TextoSql(Replace(mos, "'", "")) & "'")
		strSql.Append(", ")
		' Dates are written by FormatoDataSql without surrounding quotes, so its output is placed
		' into the statement exactly as it is returned.
		strSql.Append("" & FormatoDataSql(mdata) & "")
		strSql.Append(", ")
		strSql.Append("" & midcliente & "")
		strSql.Append(", ")
		strSql.Append("" & midinstituicao & "")
		strSql.Append(", ")
		strSql.Append("" & midrequisitante & "")
		strSql.Append(", ")
		strSql.Append("" & midlocalcoleta & "")
		strSql.Append(", ")
		strSql.Append("'" & TextoSql(Replace(mresponsavelcoleta, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("" & FormatoDataSql(mdatacoleta) & "")
		strSql.Append(", ")
		strSql.Append("'" & TextoSql(Replace(mhorariocoleta, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("" & morigemcadastro & "")
		strSql.Append(", ")
		strSql.Append("" & midempresa & "")
		strSql.Append(");")

		Dim ds As DataSet
		Dim cDados As clsDados
		cDados = New clsDados
		Dim RId As Integer
		' The insert and the last_insert_id read sit between START TRANSACTION and COMMIT.
		' last_insert_id reports the id made in the current session, so these calls depend on
		' clsDados sending them on the same session.
		cDados.ExecutarComando("START TRANSACTION;")
		cDados.ExecutarComando(strSql.ToString)
		ds = cDados.RetornarDataSet("Select last_insert_id()")
		cDados.ExecutarComando("COMMIT;")
		' The id is read from the DataSet after COMMIT and converted to Integer when it is
		' assigned.
		RId = ds.Tables(0).Rows(0).Item(0)
		ds = Nothing
		Return RId
	End Function

	''' <summary>
	''' Rewrites every data column of the row matching idprotocolo and idempresa. idempresa only
	''' appears as a filter here, never in the SET list.
	''' </summary>
	Public Sub Editar()
		Dim strSql As Text.StringBuilder
		strSql = New Text.StringBuilder
		strSql.Append("Update jalnenexmonitor.tbprotocolo ")
		strSql.Append("set ")
		strSql.Append("numprotocolo=")
		strSql.Append("'" & TextoSql(Replace(mnumprotocolo, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("os=")
		strSql.Append("'" & TextoSql(Replace(mos, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("data=")
		strSql.Append(FormatoDataSql(mdata))
		strSql.Append(", ")
		strSql.Append("idcliente=")
		strSql.Append("" & midcliente & "")
		strSql.Append(", ")
		strSql.Append("idinstituicao=")
		strSql.Append("" & midinstituicao & "")
		strSql.Append(", ")
		strSql.Append("idrequisitante=")
		strSql.Append("" & midrequisitante & "")
		strSql.Append(", ")
		strSql.Append("idlocalcoleta=")
		strSql.Append("" & midlocalcoleta & "")
		strSql.Append(", ")
		strSql.Append("responsavelcoleta=")
		strSql.Append("'" & TextoSql(Replace(mresponsavelcoleta, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("datacoleta=")
		strSql.Append(FormatoDataSql(mdatacoleta))
		strSql.Append(", ")
		strSql.Append("horariocoleta=")
		strSql.Append("'" & TextoSql(Replace(mhorariocoleta, "'", "")) & "'")
		strSql.Append(", ")
		strSql.Append("origemcadastro=")
		strSql.Append("" & morigemcadastro & "")
		' If no row matches both keys, the statement changes nothing, and no count is returned to
		' show it.
		strSql.Append(" where idprotocolo=")
		strSql.Append(midprotocolo & " And ")
		strSql.Append("idempresa=")
		strSql.Append("" & midempresa & "")

		Dim cDados As clsDados
		cDados = New clsDados
		cDados.ExecutarComando(strSql.ToString)
	End Sub

	''' <summary>
	''' Deletes the row matching both idprotocolo and idempresa. With an unset key, no row is
	''' removed unless one has those exact values.
	''' </summary>
	Public Sub Excluir()
		Dim strSql As Text.StringBuilder
		strSql = New Text.StringBuilder
		strSql.Append("Delete From jalnenexmonitor.tbprotocolo ")
		strSql.Append(" where idprotocolo=")
		strSql.Append(midprotocolo & " And ")
		strSql.Append("idempresa=")
		strSql.Append("" & midempresa & "")
		Dim cDados As clsDados
		cDados = New clsDados
		cDados.ExecutarComando(strSql.ToString)
	End Sub

	''' <summary>
	''' Joins Campo, Parametro and Valor into the WHERE clause exactly as given, so the caller
	''' supplies the operator and any quoting. For example, Campo os, Parametro like, Valor '%12%'
	''' and Idempresa 3 give where os like '%12%' and idempresa = 3.
	''' </summary>
	Public Function Pesquisar(Campo As String,Parametro As String,Valor As String,Idempresa As Integer) As DataSet
		Dim strSql As Text.StringBuilder
		strSql = New Text.StringBuilder
		strSql.Append("Select * From jalnenexmonitor.tbprotocolo ")
		strSql.Append("where " & Campo & " ")
		strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        ' The idempresa filter is added after the caller's condition with and. Because and binds
        ' tighter than or, a caller condition containing or needs its own parentheses to stay
        ' limited to the company.
        strSql.Append(" and idempresa = " & Idempresa & " ")
        Dim strQuery As String
		strQuery = strSql.ToString
		Dim cDados As clsDados
		Dim ds As DataSet
		cDados = New clsDados
		ds = cDados.RetornarDataSet(strQuery)
		Return ds
	End Function

	''' <summary>
	''' Same query as Pesquisar with a limit of pLinhas rows added at the end. There is no order by,
	''' so which rows come back when more than pLinhas match is left to the database.
	''' </summary>
	Public Function PesquisarLinhas(Campo As String,Parametro As String,Valor As String,pLinhas as Integer,Idempresa As Integer) As DataSet
		Dim strSql As Text.StringBuilder
		strSql = New Text.StringBuilder
		strSql.Append("Select * From jalnenexmonitor.tbprotocolo ")
		strSql.Append("where " & Campo & " ")
		strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        strSql.Append(" and idempresa = " & Idempresa & " ")
        strSql.Append(" limit " & pLinhas & " ")
        Dim strQuery As String
		strQuery = strSql.ToString
		Dim cDados As clsDados
		Dim ds As DataSet
		cDados = New clsDados
		ds = cDados.RetornarDataSet(strQuery)
		Return ds
	End Function

End Class
