Imports MySql.Data.MySqlClient
''' <summary>
''' Holds one row of jalnenex.tbespecies (idespecie, descricao, tipo, bandeira). Each method opens
''' its own clsDados and sends SQL text to it.
''' </summary>
Public Class clnEspecies
    Dim midespecie As Integer
    Dim mdescricao As String
    Dim mtipo As Integer
    Dim mbandeira As String
	''' <summary>
	''' Set by Buscar to the row count of the last lookup.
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

	Public Property tipo() As Integer
		Get
			Return mtipo
		End Get
		Set(value As Integer)
			mtipo = value
		End Set
	End Property

	Public Property bandeira() As String
		Get
			Return mbandeira
		End Get
		Set(value As String)
			mbandeira = value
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
		Dim Comando As String = "Select idespecie From jalnenex.tbespecies order by idespecie desc limit 1"
		Cod = Dados.RetornarIdNumerico(Comando)
		' Nothing equals 0 for an Integer, so a zero result becomes 1. Otherwise the method
		' returns the highest idespecie in the table.
		If Cod = Nothing Then
			Cod = 1
		End If
		Return Cod
	End Function

	Public Sub Buscar(Campo As String, ValorAProcurar As Object)
		Dim Dados As New clsDados
		Dim ds As DataSet
		Dim strSQL As String

		' If ValorAProcurar is Nothing, GetType throws. String and Char values are bound through
		' @valor; other types are concatenated directly, so 3 gives "Campo=3".
		Dim x As System.Type = ValorAProcurar.GetType
		If x.ToString = "System.String" Or x.ToString = "System.Char" Then
			strSQL = "Select * From jalnenex.tbespecies Where " & Campo & "=@valor"
		Else
			strSQL = "Select * From jalnenex.tbespecies Where " & Campo & "=" & ValorAProcurar & ""
		End If

		' The parameter is always supplied, even when the SQL text does not reference @valor.
		ds = Dados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))

		' Only the first row is copied into the properties. With zero rows, all four keep their
		' earlier values.
		NumRegistros = ds.Tables(0).Rows.Count

		If NumRegistros>0 Then
			' DBNull columns are skipped, so the matching property is left unchanged.
			If IsDBNull(ds.Tables(0).Rows(0).Item("idespecie")) = False Then
				Me.idespecie = ds.Tables(0).Rows(0).Item("idespecie")
			End If
			If IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) = False Then
				Me.descricao = ds.Tables(0).Rows(0).Item("descricao")
			End If
			If IsDBNull(ds.Tables(0).Rows(0).Item("tipo")) = False Then
				Me.tipo = ds.Tables(0).Rows(0).Item("tipo")
			End If
			If IsDBNull(ds.Tables(0).Rows(0).Item("bandeira")) = False Then
				Me.bandeira = ds.Tables(0).Rows(0).Item("bandeira")
			End If
		End If
	End Sub

	''' <summary>
	''' Inserts descricao, tipo and bandeira. Unlike clnEspecie.Gravar, it does not read back the
	''' new idespecie.
	''' </summary>
	Public Sub Gravar()
		Dim strSQL As New Text.StringBuilder
		Dim Dados As New clsDados
		strSQL.Append("insert into jalnenex.tbespecies ")
		strSQL.Append(" (")
		strSQL.Append("descricao")
		strSQL.Append(", ")
		strSQL.Append("tipo")
		strSQL.Append(", ")
		strSQL.Append("bandeira")
		strSQL.Append(") ")
		strSQL.Append(" VALUES (")
		' Single quotes are stripped from both text columns; tipo is written as plain number text.
		strSQL.Append("'" & Replace(Me.mdescricao, "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append(Me.mtipo & "")
		strSQL.Append(", ")
		strSQL.Append("'" & Replace(Me.mbandeira, "'", "") & "'")
		strSQL.Append(");")

		Dados.ExecutarComando(strSQL.ToString)
	End Sub

	''' <summary>
	''' Rewrites all three columns on the row matching midespecie. Load or set the id and every
	''' field first, because each one is overwritten.
	''' </summary>
	Public Sub Editar()
		Dim strSQL As New Text.StringBuilder
		Dim Dados As New clsDados
		strSQL.Append("Update jalnenex.tbespecies ")
		strSQL.Append("set ")
		strSQL.Append("descricao=")
		strSQL.Append("'" & Replace(Me.mdescricao, "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("tipo=")
		strSQL.Append(Me.mtipo & "")
		strSQL.Append(", ")
		strSQL.Append("bandeira=")
		strSQL.Append("'" & Replace(Me.mbandeira, "'", "") & "'")
		strSQL.Append(" where idespecie=")
		strSQL.Append(Me.midespecie & ";")

		Dados.ExecutarComando(strSQL.ToString)
	End Sub

	''' <summary>
	''' Removes the row whose idespecie equals midespecie.
	''' </summary>
	Public Sub Excluir()
		Dim strSQL As New Text.StringBuilder
		Dim Dados As New clsDados
		strSQL.Append("Delete From jalnenex.tbespecies ")
		strSQL.Append(" where idespecie=")
		strSQL.Append(Me.midespecie & ";")
		Dados.ExecutarComando(strSQL.ToString)
	End Sub
    ''' <summary>
    ''' Concatenates Campo, Parametro and Valor into the where clause as given, so Valor must
    ''' include any quoting the comparison needs.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet

        Dim strSQL As New Text.StringBuilder
        strSQL.Append("Select * From jalnenex.tbespecies ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        Dim SqlStr = strSQL.ToString
        Dim ds As DataSet
        Dim Dados As New clsDados
        ds = Dados.RetornarDataSet(strSQL.ToString)
        Return ds
    End Function
End Class
