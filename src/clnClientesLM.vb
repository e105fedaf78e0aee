Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Holds one row of jalnenexmonitor.tbclientes in private fields. Buscar and Buscar2 load the
''' fields from the first matching row, and Gravar, Editar, AtualizarUsuario and Excluir write them
''' back through clsDados. Each method creates its own clsDados instance.
''' </summary>
Public Class clnClientesLM
	''' <summary>
	''' Client key. Editar, AtualizarUsuario and Excluir use it, together with midempresa, in their
	''' WHERE clause. Gravar never writes it and does not set it from the id it returns, so the
	''' caller must assign that id here before editing or deleting the new row.
	''' </summary>
	Private midcliente As Integer
	Public Property idcliente() As Integer
		Get
			Return midcliente
		End Get
		Set(Value As Integer)
            midcliente = Value
		End Set
	End Property
	
	Private mnome As String
	Public Property nome() As String
		Get
			Return mnome
		End Get
		Set(Value As String)
            mnome = Value
		End Set
	End Property
	
	Private mcpf As String
	Public Property cpf() As String
		Get
			Return mcpf
		End Get
		Set(Value As String)
            mcpf = Value
		End Set
	End Property
	
	Private mrg As String
	Public Property rg() As String
		Get
			Return mrg
		End Get
		Set(Value As String)
            mrg = Value
		End Set
	End Property
	
	Private mnomeresponsavel As String
	Public Property nomeresponsavel() As String
		Get
			Return mnomeresponsavel
		End Get
		Set(Value As String)
            mnomeresponsavel = Value
		End Set
	End Property
	
	''' <summary>
	''' Stays Date.MinValue until it is set or loaded. Gravar and Editar pass it through
	''' FormatoDataSql and add no quotes around the result, so that function's output goes into the
	''' SQL exactly as returned.
	''' </summary>
	Private mdatanascimento As Date
	Public Property datanascimento() As Date
		Get
			Return mdatanascimento
		End Get
		Set(Value As Date)
            mdatanascimento = Value
		End Set
	End Property
	
	''' <summary>
	''' Written into the SQL unquoted as a plain integer, so it is 0 when never set.
	''' </summary>
	Private msexo As Integer
	Public Property sexo() As Integer
		Get
			Return msexo
		End Get
		Set(Value As Integer)
            msexo = Value
		End Set
	End Property
	
	Private memail As String
	Public Property email() As String
		Get
			Return memail
		End Get
		Set(Value As String)
            memail = Value
		End Set
	End Property
	
	Private mdatacadastro As Date
	Public Property datacadastro() As Date
		Get
			Return mdatacadastro
		End Get
		Set(Value As Date)
            mdatacadastro = Value
		End Set
	End Property
	
	Private mcodsistemaorigem As String
	Public Property codsistemaorigem() As String
		Get
			Return mcodsistemaorigem
		End Get
		Set(Value As String)
            mcodsistemaorigem = Value
		End Set
	End Property
	
	''' <summary>
	''' Stored and written as ordinary text through TextoSql, so any apostrophes in it are removed
	''' on save.
	''' </summary>
	Private msenhaweb As String
	Public Property senhaweb() As String
		Get
			Return msenhaweb
		End Get
		Set(Value As String)
            msenhaweb = Value
		End Set
	End Property
	
	Private midusuario As Integer
	Public Property idusuario() As Integer
		Get
			Return midusuario
		End Get
		Set(Value As Integer)
            midusuario = Value
		End Set
	End Property
	
	Private midempresa As Integer
	Public Property idempresa() As Integer
		Get
			Return midempresa
		End Get
		Set(Value As Integer)
            midempresa = Value
		End Set
	End Property
	
	''' <summary>
	''' Row count of the last Buscar or Buscar2 call. Callers test it for a value above zero to know
	''' whether the properties were just filled from the database.
	''' </summary>
	Private mNumRegistros As Double
	Public Property NumRegistros() As Double
		Get
			Return mNumRegistros
		End Get
		Set(Value As Double)
			mNumRegistros = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns the highest idcliente in the whole table, with no idempresa filter, not that value
	''' plus one. For example, if the largest id is 57 it returns 57. If RetornarIdNumerico yields
	''' 0, as for an empty table, it returns 1.
	''' </summary>
	Public Function BuscarCod() As Integer
		Dim SQL As String

        BuscarCod = 0

        SQL = "Select idcliente From jalnenexmonitor.tbclientes order by idcliente desc limit 1"

        Dim objDados As New clsDados

        BuscarCod = objDados.RetornarIdNumerico(SQL)

        If BuscarCod = 0 Then
            BuscarCod = 1
        End If
    End Function

    ''' <summary>
    ''' Campo goes into the SQL text as it is, so it must be a column name. A Nothing ValorAProcurar
    ''' throws at GetType before any query runs. Only the first returned row is copied into the
    ''' properties.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdempresa As Integer)
		Dim dsDados As DataSet
		Dim SQL As String
		Dim strTipo As Type

		strTipo = ValorAProcurar.GetType

		' String and Char values are quoted and escaped. Any other type is concatenated through
		' its string form. For example, Campo "idcliente" with Integer 42 and pIdempresa 3 gives
		' "idcliente=42 and idempresa = 3".
		If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenexmonitor.tbclientes Where " & Campo & "='" & MySqlHelper.EscapeString(ValorAProcurar.ToString) & "' and idempresa = " & pIdempresa & " "
		Else
            SQL = "Select * From jalnenexmonitor.tbclientes Where " & Campo & "=" & ValorAProcurar & " and idempresa = " & pIdempresa & " "
		End If

		Dim objDados As New clsDados

        dsDados = objDados.RetornarDataSet(SQL)

		' The count is set before the row check. With zero rows, every property keeps whatever
		' value it held before the call, because nothing is cleared.
		NumRegistros = dsDados.Tables(0).Rows.Count

		If NumRegistros > 0 Then

			' Each column is copied only when it is not DBNull. A NULL column therefore leaves the
			' previous value in place: reusing one instance for two lookups can keep the first
			' client's email if the second client's email is NULL.
			If IsDBNull(dsDados.Tables(0).Rows(0).Item("idcliente")) = False Then
				idcliente = dsDados.Tables(0).Rows(0).Item("idcliente")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("nome")) = False Then
				nome = dsDados.Tables(0).Rows(0).Item("nome")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("cpf")) = False Then
				cpf = dsDados.Tables(0).Rows(0).Item("cpf")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("rg")) = False Then
				rg = dsDados.Tables(0).Rows(0).Item("rg")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("nomeresponsavel")) = False Then
				nomeresponsavel = dsDados.Tables(0).Rows(0).Item("nomeresponsavel")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("datanascimento")) = False Then
				' The date is converted to text and checked with IsDate. Assigning the text to the
				' Date property then converts it back. Text that IsDate rejects leaves the
				' property unchanged.
				If IsDate(dsDados.Tables(0).Rows(0).Item("datanascimento").ToString) = True Then
					datanascimento = dsDados.Tables(0).Rows(0).Item("datanascimento").ToString
				End If
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("sexo")) = False Then
				sexo = dsDados.Tables(0).Rows(0).Item("sexo")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("email")) = False Then
				email = dsDados.Tables(0).Rows(0).Item("email")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("datacadastro")) = False Then
				If IsDate(dsDados.Tables(0).Rows(0).Item("datacadastro").ToString) = True Then
					datacadastro = dsDados.Tables(0).Rows(0).Item("datacadastro").ToString
				End If
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("codsistemaorigem")) = False Then
				codsistemaorigem = dsDados.Tables(0).Rows(0).Item("codsistemaorigem")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("senhaweb")) = False Then
				senhaweb = dsDados.Tables(0).Rows(0).Item("senhaweb")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("idusuario")) = False Then
				idusuario = dsDados.Tables(0).Rows(0).Item("idusuario")
			End If

			If IsDBNull(dsDados.Tables(0).Rows(0).Item("idempresa")) = False Then
				idempresa = dsDados.Tables(0).Rows(0).Item("idempresa")
			End If
		End If
	End Sub
	
    ''' <summary>
    ''' Same lookup and field copying as Buscar, but the row must also have idcliente equal to
    ''' pIdPk. pIdPk is compared as a quoted string, and pIdPk &amp; "" turns Nothing into an empty
    ''' string before escaping.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String, ByVal pIdempresa As Integer)
        Dim dsDados As DataSet
        Dim SQL As String
        Dim strTipo As Type

        strTipo = ValorAProcurar.GetType

        If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenexmonitor.tbclientes Where " & Campo & "='" & MySqlHelper.EscapeString(ValorAProcurar.ToString) & "' and idcliente = '" & MySqlHelper.EscapeString(pIdPk & "") & "' and idempresa = " & pIdempresa & " "
        Else
            SQL = "Select * From jalnenexmonitor.tbclientes Where " & Campo & "=" & ValorAProcurar & "  and idcliente = '" & MySqlHelper.EscapeString(pIdPk & "") & "' and idempresa = " & pIdempresa & " "
        End If

        Dim objDados As New clsDados
        dsDados = objDados.RetornarDataSet(SQL)

        ' Same rules as in Buscar: a zero count leaves every property untouched, and only row 0 is
        ' read.
        NumRegistros = dsDados.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("idcliente")) = False Then
                idcliente = dsDados.Tables(0).Rows(0).Item("idcliente")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("nome")) = False Then
                nome = dsDados.Tables(0).Rows(0).Item("nome")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("cpf")) = False Then
                cpf = dsDados.Tables(0).Rows(0).Item("cpf")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("rg")) = False Then
                rg = dsDados.Tables(0).Rows(0).Item("rg")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("nomeresponsavel")) = False Then
                nomeresponsavel = dsDados.Tables(0).Rows(0).Item("nomeresponsavel")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("datanascimento")) = False Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("datanascimento").ToString) = True Then
                    datanascimento = dsDados.Tables(0).Rows(0).Item("datanascimento").ToString
                End If
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("sexo")) = False Then
                sexo = dsDados.Tables(0).Rows(0).Item("sexo")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("email")) = False Then
                email = dsDados.Tables(0).Rows(0).Item("email")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("datacadastro")) = False Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("datacadastro").ToString) = True Then
                    datacadastro = dsDados.Tables(0).Rows(0).Item("datacadastro").ToString
                End If
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("codsistemaorigem")) = False Then
                codsistemaorigem = dsDados.Tables(0).Rows(0).Item("codsistemaorigem")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("senhaweb")) = False Then
                senhaweb = dsDados.Tables(0).Rows(0).Item("senhaweb")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("idusuario")) = False Then
                idusuario = dsDados.Tables(0).Rows(0).Item("idusuario")
            End If

            If IsDBNull(dsDados.Tables(0).Rows(0).Item("idempresa")) = False Then
                idempresa = dsDados.Tables(0).Rows(0).Item("idempresa")
            End If
        End If
    End Sub
	
    ''' <summary>
    ''' Returns "" for Nothing or empty input. Otherwise it removes every apostrophe and then
    ''' escapes what remains, so "D'Avila" is stored as "DAvila". Buscar escapes rather than strips,
    ''' so searching nome for "D'Avila" will not find a row saved through this method.
    ''' </summary>
    Private Shared Function TextoSql(ByVal Valor As String) As String
        If String.IsNullOrEmpty(Valor) Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(Replace(Valor, "'", ""))
    End Function

    ''' <summary>
    ''' Inserts every field except idcliente and returns the id MySQL generated for the row.
    ''' midcliente stays as it was.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim SQL As StringBuilder
        SQL = New StringBuilder

        SQL.Append("insert into jalnenexmonitor.tbclientes ")
        SQL.Append(" (")
        SQL.Append("nome")
        SQL.Append(", ")
        SQL.Append("cpf")
        SQL.Append(", ")
        SQL.Append("rg")
        SQL.Append(", ")
        SQL.Append("nomeresponsavel")
        SQL.Append(", ")
        SQL.Append("datanascimento")
        SQL.Append(", ")
        SQL.Append("sexo")
        SQL.Append(", ")
        SQL.Append("email")
        SQL.Append(", ")
        SQL.Append("datacadastro")
        SQL.Append(", ")
        SQL.Append("codsistemaorigem")
        SQL.Append(", ")
        SQL.Append("senhaweb")
        SQL.Append(", ")
        SQL.Append("idusuario")
        SQL.Append(", ")
        SQL.Append("idempresa")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append("'" & TextoSql(mnome) & "'")
        SQL.Append(", ")
        SQL.Append("'" & TextoSql(mcpf) & "'")
        SQL.Append(", ")
        SQL.Append("'" & TextoSql(mrg) & "'")
        SQL.Append(", ")
        SQL.Append("'" & TextoSql(mnomeresponsavel) & "'")
        SQL.Append(", ")
		' No quotes are added here; the text from FormatoDataSql goes into the SQL exactly as
		' returned.
		SQL.Append("" & FormatoDataSql(mdatanascimento) & "")
		SQL.Append(", ")
		' Integer columns are appended unquoted, so unset values are written as 0.
		SQL.Append("" & msexo)
		SQL.Append(", ")
        SQL.Append("'" & TextoSql(memail) & "'")
        SQL.Append(", ")
		SQL.Append("" & FormatoDataSql(mdatacadastro) & "")
		SQL.Append(", ")
        SQL.Append("'" & TextoSql(mcodsistemaorigem) & "'")
        SQL.Append(", ")
        SQL.Append("'" & TextoSql(msenhaweb) & "'")
        SQL.Append(", ")
		SQL.Append("" & midusuario)
		SQL.Append(", ")
		SQL.Append("" & midempresa)
		SQL.Append(");")

		Dim objDados As New clsDados

		' last_insert_id is read between the insert and COMMIT. In MySQL that value is per
		' connection, so the returned id belongs to this insert only when these calls share one
		' connection.
		objDados.ExecutarComando("START TRANSACTION;")
		objDados.ExecutarComando(SQL.ToString)
		Dim dsID As DataSet = objDados.RetornarDataSet("Select last_insert_id()")
		objDados.ExecutarComando("COMMIT;")

		' Reads column 0 of row 0 of the last_insert_id result and converts it to Integer.
		Dim NewID As Integer = dsID.Tables(0).Rows(0).Item(0)

		dsID = Nothing

		Return (NewID)
    End Function
	
	''' <summary>
	''' Overwrites every column except idcliente and idempresa, matching on both midcliente and
	''' midempresa. All fields should therefore be loaded first, for example by Buscar, or unloaded
	''' ones overwrite the stored values with empty text, 0 or the default date. If no row matches
	''' both ids, nothing changes.
	''' </summary>
	Public Sub Editar()
        Dim SQL As StringBuilder
        SQL = New StringBuilder

        SQL.Append("Update jalnenexmonitor.tbclientes ")

        SQL.Append("set ")
        SQL.Append("nome=")
        SQL.Append("'" & TextoSql(mnome) & "'")
        SQL.Append(", ")
        SQL.Append("cpf=")
        SQL.Append("'" & TextoSql(mcpf) & "'")
        SQL.Append(", ")
        SQL.Append("rg=")
        SQL.Append("'" & TextoSql(mrg) & "'")
        SQL.Append(", ")
        SQL.Append("nomeresponsavel=")
        SQL.Append("'" & TextoSql(mnomeresponsavel) & "'")
        SQL.Append(", ")
		SQL.Append("datanascimento=")
		SQL.Append(FormatoDataSql(mdatanascimento))
		SQL.Append(", ")
        SQL.Append("sexo=")
		SQL.Append("" & msexo)
		SQL.Append(", ")
        SQL.Append("email=")
        SQL.Append("'" & TextoSql(memail) & "'")
        SQL.Append(", ")
		SQL.Append("datacadastro=")
		SQL.Append(FormatoDataSql(mdatacadastro))
		SQL.Append(", ")
        SQL.Append("codsistemaorigem=")
        SQL.Append("'" & TextoSql(mcodsistemaorigem) & "'")
        SQL.Append(", ")
        SQL.Append("senhaweb=")
        SQL.Append("'" & TextoSql(msenhaweb) & "'")
        SQL.Append(", ")
        SQL.Append("idusuario=")
		SQL.Append("" & midusuario)
		SQL.Append(" where idcliente = ")
		SQL.Append(midcliente & " and ")
		SQL.Append("idempresa = ")
		SQL.Append("" & midempresa)

        Dim objDados As New clsDados
        objDados.ExecutarComando(SQL.ToString)
	End Sub	

	''' <summary>
	''' Changes only idusuario, for the row matching midcliente and midempresa. The other fields do
	''' not need to be loaded, but both ids must be set.
	''' </summary>
	Public Sub AtualizarUsuario()
		Dim SQL As StringBuilder
		SQL = New StringBuilder

		SQL.Append("Update jalnenexmonitor.tbclientes ")
		SQL.Append("set ")
		SQL.Append("idusuario=")
		SQL.Append("" & midusuario)
		SQL.Append(" where idcliente = ")
		SQL.Append(midcliente & " and ")
		SQL.Append("idempresa = ")
		SQL.Append("" & midempresa)

		Dim objDados As New clsDados
		objDados.ExecutarComando(SQL.ToString)
	End Sub

	''' <summary>
	''' Deletes the single row matching both midcliente and midempresa, so both must be set before
	''' the call.
	''' </summary>
	Public Sub Excluir()
        Dim SQL As StringBuilder
        SQL = New StringBuilder

        SQL.Append("Delete From jalnenexmonitor.tbclientes ")
        SQL.Append(" where idcliente = ")
        SQL.Append(midcliente & " and ")
		SQL.Append("idempresa = ")
		SQL.Append("" & midempresa)

        Dim objDados As New clsDados
        objDados.ExecutarComando(SQL.ToString)
    End Sub
    
    ''' <summary>
    ''' Campo, Parametro and Valor are concatenated as they are. The caller supplies the operator
    ''' and a complete literal including its quotes, for example "nome", "like", "'%ana%'" with
    ''' company 2 gives "where nome like '%ana%' and idempresa = 2 ". The DataSet is returned as is,
    ''' and neither the properties nor NumRegistros change.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pIdempresa As Integer) As DataSet

        Dim SQL As StringBuilder
        SQL = New StringBuilder

        SQL.Append("Select * From jalnenexmonitor.tbclientes ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" and idempresa = " & pIdempresa & " ")

        Dim Dados As String = SQL.ToString
        Dim ObjDados As clsDados = New clsDados
        Dim dsDados As DataSet = ObjDados.RetornarDataSet(Dados)

        Return dsDados

    End Function

    ''' <summary>
    ''' Same filter as Pesquisar plus "limit pLinhas". There is no ORDER BY, so with pLinhas 10
    ''' MySQL may return any 10 matching rows.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal pIdempresa As Integer) As DataSet

        Dim SQL As StringBuilder
        SQL = New StringBuilder

        SQL.Append("Select * From jalnenexmonitor.tbclientes ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" and idempresa = " & pIdempresa & " ")
        SQL.Append(" limit " & pLinhas & " ")

        Dim Dados As String = SQL.ToString
        Dim ObjDados As clsDados = New clsDados
        Dim dsDados As DataSet = ObjDados.RetornarDataSet(Dados)

        Return dsDados

    End Function
End Class
