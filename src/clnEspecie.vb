Imports MySql.Data.MySqlClient
''' <summary>
''' Holds one row of jalnenex.tbespecie in memory. Each method creates its own clsDados and sends
''' SQL text to it, and the lookups copy columns from the result back into these fields.
''' </summary>
Public Class clnEspecie
    Dim midespecie As Integer
    Dim mdescricao As String
	''' <summary>
	''' Buscar and Buscar2 set this to the number of rows the last lookup returned, so callers can
	''' test it against 0 to see whether anything was found.
	''' </summary>
	Dim mNumRegistros As Double

	Public Property idespecie() As Integer
		Get
			Return midespecie
		End Get
		Set(value As Integer)
			midespecie = value
		End Set
	End Property

	Public Property descricao() As String
		Get
			Return mdescricao
		End Get
		Set(value As String)
			mdescricao = value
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

	Public Function BuscarCod() As Integer
		Dim Cod As Integer
		Dim Dados As New clsDados
		Dim Comando As String = "Select idespecie From jalnenex.tbespecie order by idespecie desc limit 1"
		Cod = Dados.RetornarIdNumerico(Comando)
		' For an Integer, Nothing compares as 0. A zero result is therefore returned as 1; any
		' other value is the largest existing idespecie as read.
		If Cod = Nothing Then
			Cod = 1
		End If
		Return Cod
	End Function

	Public Sub Buscar(Campo As String, ValorAProcurar As Object)
		Dim Dados As New clsDados
		Dim ds As DataSet
		Dim strSQL As String

		' If ValorAProcurar is Nothing, GetType throws before any SQL is built. Campo is placed
		' into the text unchanged as the column name.
		Dim x As System.Type = ValorAProcurar.GetType
		' String and Char values are quoted and passed through MySqlHelper.EscapeString. Any other
		' type is appended through its default string conversion, so 5 gives "idespecie=5".
		If x.ToString = "System.String" Or x.ToString = "System.Char" Then
			strSQL = "Select * From jalnenex.tbespecie Where " & Campo & "='" & MySqlHelper.EscapeString(CStr(ValorAProcurar)) & "'"
		Else
			strSQL = "Select * From jalnenex.tbespecie Where " & Campo & "=" & ValorAProcurar & ""
		End If

		ds = Dados.RetornarDataSet(strSQL)

		' Only the first returned row is copied. When no row matches, idespecie and descricao keep
		' whatever values they held before the call.
		NumRegistros = ds.Tables(0).Rows.Count

		If NumRegistros>0 Then
			' A DBNull column is skipped rather than cleared, leaving the earlier property value
			' in place.
			If IsDBNull(ds.Tables(0).Rows(0).Item("idespecie")) = False Then
				Me.idespecie = ds.Tables(0).Rows(0).Item("idespecie")
			End If
			If IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) = False Then
				Me.descricao = ds.Tables(0).Rows(0).Item("descricao")
			End If
		End If
	End Sub
	Public Sub Buscar2(Campo As String, ValorAProcurar As Object, pIdPk As String)
		Dim Dados As New clsDados
		Dim ds As DataSet
		Dim strSQL As String

		' This works like Buscar but also requires idespecie to equal pIdPk, which is appended as
		' raw text.
		Dim x As System.Type = ValorAProcurar.GetType
		If x.ToString = "System.String" Or x.ToString = "System.Char" Then
			strSQL = "Select * From jalnenex.tbespecie Where " & Campo & "=@valor and idespecie = " & pIdPk & " "
		Else
			strSQL = "Select * From jalnenex.tbespecie Where " & Campo & "=" & ValorAProcurar & "  and idespecie = " & pIdPk & " "
		End If

			' The @valor parameter is passed in both branches, but only the String/Char branch's
			' SQL refers to it.
			ds = Dados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))

			NumRegistros = ds.Tables(0).Rows.Count

			If NumRegistros > 0 Then
				If IsDBNull(ds.Tables(0).Rows(0).Item("idespecie")) = False Then
					Me.idespecie = ds.Tables(0).Rows(0).Item("idespecie")
				End If
				If IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) = False Then
					Me.descricao = ds.Tables(0).Rows(0).Item("descricao")
				End If
			End If

	End Sub

    ''' <summary>
    ''' Inserts only descricao, then returns the generated key.
    ''' </summary>
    Public Function Gravar()  As Integer
        Dim strSQL As New Text.StringBuilder
		Dim Dados As New clsDados
		strSQL.Append("insert into jalnenex.tbespecie ")
		strSQL.Append(" (")
 		strSQL.Append("descricao")
		strSQL.Append(") ")
 		strSQL.Append(" VALUES (")
 		' Single quotes are removed, not escaped, so "D'Agua" is stored as "DAgua".
 		strSQL.Append("'" & Replace(Me.mdescricao, "'", "") & "'")
		strSQL.Append(");")

		Dim strsql2 As String

		Dados.ExecutarComando(strSQL.ToString)

		' Select de último Id inserido

		Dim ds As DataSet
		' In MySQL, LAST_INSERT_ID() is scoped to the connection, so this read matches the insert
		' above only when clsDados runs both statements on the same connection.
		strsql2 = "Select last_insert_id()"
		ds = Dados.RetornarDataSet(strsql2)
		' The first column of the first row is converted implicitly to Integer.
		Dim lastId As Integer = ds.Tables(0).Rows(0).Item(0)

		ds = Nothing
		Return lastId
	End Function

	''' <summary>
	''' Overwrites descricao on the row whose idespecie equals midespecie. That id must be set
	''' first, for example by Buscar.
	''' </summary>
	Public Sub Editar()
		Dim strSQL As New Text.StringBuilder
        Dim Dados As New clsDados
		strSQL.Append("Update jalnenex.tbespecie ")
		strSQL.Append("set ")
		strSQL.Append("descricao=")
		strSQL.Append("'" & Replace(Me.mdescricao, "'", "") & "'")
 		strSQL.Append(" where idespecie=")
		strSQL.Append(Me.midespecie & ";")

		Dados.ExecutarComando(strSQL.ToString)
	End Sub

	''' <summary>
	''' Deletes the row matching midespecie; if no row has that id, nothing is deleted.
	''' </summary>
	Public Sub Excluir()
        Dim strSQL As New Text.StringBuilder
        Dim Dados As New clsDados
		strSQL.Append("Delete From jalnenex.tbespecie ")
		strSQL.Append(" where idespecie=")
		strSQL.Append(Me.midespecie & ";")
		Dados.ExecutarComando(strSQL.ToString)
    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" word for word. For example, "descricao", "like",
    ''' "'%ca%'" gives "where descricao like '%ca%'", so Valor must carry its own quotes.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenex.tbespecie ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        Dim SqlStr = strSQL.ToString
        Dim ds As DataSet
        Dim Dados As New clsDados
        ds = Dados.RetornarDataSet(SqlStr)
        Return ds
    End Function
    ''' <summary>
    ''' Same as Pesquisar, with " limit pLinhas" appended. A pLinhas of 10 returns at most ten rows.
    ''' </summary>
    Public Function PesquisarLinhas(Campo As String, Parametro As String, Valor As String, tipo As String, pLinhas As Integer) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenex.tbespecie ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" limit " & pLinhas & " ")
        Dim SqlStr = strSQL.ToString
        Dim ds As DataSet
        Dim Dados As New clsDados
        ds = Dados.RetornarDataSet(SqlStr)
        Return ds
    End Function
End Class
