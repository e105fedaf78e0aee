Imports MySql.Data
Imports MySql.Data.MySqlClient


''' <summary>
''' Holds one tbcaixa row in private fields shared by every method. The lookup methods fill those
''' fields from the first row of their query, and Gravar, Editar, FecharCaixa and Excluir build SQL
''' text from the same fields and pass it to clsDados.ExecutarComando. When a lookup finds a null
''' column, it leaves that field holding whatever an earlier call or the caller put there.
''' </summary>
Public Class clnCaixaAbertura
	' local variable(s) to hold property value(s)
	Private midcaixa As Integer
	''' <summary>
	''' Gravar, Editar and FecharCaixa write this and the other String fields between single quotes.
	''' Before that, each backslash is doubled and each single quote is dropped, so a stored text
	''' value can never contain a single quote.
	''' </summary>
	Private mnumerocaixa As String
	Private midcomputador As String
	Private midpostodecoleta As Integer
	Private mdataabertura As Date
	Private mhorarioabertura As String
	Private moperadorabertura As Integer
	Private msupervisorabertura As Integer
	Private msaldoinicialdinheiro As Decimal
	Private msaldoinicialcheque As Decimal
	Private msaldoinicialoutros As Decimal
	''' <summary>
	''' No code in this class sums the cash, cheque and other balances into this total, so the
	''' caller must set it; the same holds for msaldofinaltotal.
	''' </summary>
	Private msaldoinicialtotal As Decimal
	
	Private msaldofinaldinheiro As Decimal
	Private msaldofinalcheque As Decimal
	Private msaldofinaloutros As Decimal
	Private msaldofinaltotal As Decimal
	Private mdatafechamento As Date
	Private mhorariofechamento As String
	Private moperadorfechamento As Integer
	Private msupervisorfechamento As Integer
	''' <summary>
	''' Only BuscaSaldoAnterior assigns this field, and only when that lookup finds a row. A failed
	''' lookup leaves the previous flag unchanged.
	''' </summary>
	Private mCaixaAnteriorFechado As Boolean
	'local variable to hold number of records found in some queries
	Private mNumRegistros As Double
	
	''' <summary>
	''' Editar, FecharCaixa and Excluir use this key alone to pick their row. Gravar neither sends
	''' it nor reads it back, so it must be loaded by a lookup before those three calls.
	''' </summary>
	Public Property idcaixa() As Integer
		Get
			idcaixa = midcaixa
		End Get
		Set(ByVal Value As Integer)
			midcaixa = Value
		End Set
	End Property
	
	''' <summary>
	''' Meaningful only right after BuscaSaldoAnterior has found a row: True means that earlier row
	''' had a non-null closing date.
	''' </summary>
	Public Property CaixaAnteriorFechado() As Boolean
		Get
			CaixaAnteriorFechado = mCaixaAnteriorFechado
		End Get
		Set(ByVal Value As Boolean)
			mCaixaAnteriorFechado = Value
		End Set
	End Property
	
	Public Property numerocaixa() As String
		Get
			numerocaixa = mnumerocaixa
		End Get
		Set(ByVal Value As String)
			mnumerocaixa = Value
		End Set
	End Property
	
	Public Property idcomputador() As String
		Get
			idcomputador = midcomputador
		End Get
		Set(ByVal Value As String)
			midcomputador = Value
		End Set
	End Property
	
	Public Property idpostodecoleta() As Integer
		Get
			idpostodecoleta = midpostodecoleta
		End Get
		Set(ByVal Value As Integer)
			midpostodecoleta = Value
		End Set
	End Property

	Public Property dataabertura() As Date
		Get
			dataabertura = mdataabertura
		End Get
		Set(ByVal Value As Date)
			mdataabertura = Value
		End Set
	End Property
	
	Public Property horarioabertura() As String
		Get
			horarioabertura = mhorarioabertura
		End Get
		Set(ByVal Value As String)
			mhorarioabertura = Value
		End Set
	End Property
	
	Public Property horariofechamento() As String
		Get
			horariofechamento = mhorariofechamento
		End Get
		Set(ByVal Value As String)
			mhorariofechamento = Value
		End Set
	End Property
	
	Public Property operadorabertura() As Integer
		Get
			operadorabertura = moperadorabertura
		End Get
		Set(ByVal Value As Integer)
			moperadorabertura = Value
		End Set
	End Property
	
	Public Property supervisorabertura() As Integer
		Get
			supervisorabertura = msupervisorabertura
		End Get
		Set(ByVal Value As Integer)
			msupervisorabertura = Value
		End Set
	End Property
	
	Public Property operadorfechamento() As Integer
		Get
			operadorfechamento = moperadorfechamento
		End Get
		Set(ByVal Value As Integer)
			moperadorfechamento = Value
		End Set
	End Property
	
	Public Property supervisorfechamento() As Integer
		Get
			supervisorfechamento = msupervisorfechamento
		End Get
		Set(ByVal Value As Integer)
			msupervisorfechamento = Value
		End Set
	End Property
	
	Public Property saldoinicialdinheiro() As decimal
		Get
			saldoinicialdinheiro = msaldoinicialdinheiro
		End Get
		Set(ByVal Value As decimal)
			msaldoinicialdinheiro = Value
		End Set
	End Property
	
	Public Property saldoinicialcheque() As decimal
		Get
			saldoinicialcheque = msaldoinicialcheque
		End Get
		Set(ByVal Value As decimal)
			msaldoinicialcheque = Value
		End Set
	End Property
	
	Public Property saldoinicialoutros() As decimal
		Get
			saldoinicialoutros = msaldoinicialoutros
		End Get
		Set(ByVal Value As decimal)
			msaldoinicialoutros = Value
		End Set
	End Property
	
	Public Property saldoinicialtotal() As decimal
		Get
			saldoinicialtotal = msaldoinicialtotal
		End Get
		Set(ByVal Value As decimal)
			msaldoinicialtotal = Value
		End Set
	End Property
	
	Public Property saldofinaldinheiro() As decimal
		Get
			saldofinaldinheiro = msaldofinaldinheiro
		End Get
		Set(ByVal Value As decimal)
			msaldofinaldinheiro = Value
		End Set
	End Property
	
	Public Property saldofinalcheque() As decimal
		Get
			saldofinalcheque = msaldofinalcheque
		End Get
		Set(ByVal Value As decimal)
			msaldofinalcheque = Value
		End Set
	End Property
	
	Public Property saldofinaloutros() As decimal
		Get
			saldofinaloutros = msaldofinaloutros
		End Get
		Set(ByVal Value As decimal)
			msaldofinaloutros = Value
		End Set
	End Property
	
	Public Property saldofinaltotal() As decimal
		Get
			saldofinaltotal = msaldofinaltotal
		End Get
		Set(ByVal Value As decimal)
			msaldofinaltotal = Value
		End Set
	End Property
	
	Public Property datafechamento() As Date
		Get
			datafechamento = mdatafechamento
		End Get
		Set(ByVal Value As Date)
			mdatafechamento = Value
		End Set
	End Property
	
	''' <summary>
	''' Holds the row count from the latest call to Buscar, BuscarPosto, BuscaSaldoAnterior,
	''' CaixaAbertoRapido or CaixaAberto. Callers should check it before trusting the loaded fields,
	''' since a count of 0 leaves every other field untouched. Pesquisar and BuscarCod do not change
	''' it.
	''' </summary>
	Public Property NumRegistros() As Double
		Get
			NumRegistros = mNumRegistros
		End Get
		Set(ByVal Value As Double)
			mNumRegistros = Value
		End Set
	End Property
	
	''' <summary>
	''' Returns the highest idcaixa in the table. It does not depend on any field of this object and
	''' does not change them.
	''' </summary>
	Public Function BuscarCod() As Integer 
		' Procedure  : BuscarCod
		' DateTime   : 06/03/2007 10:42
		' Purpose   : Buscar o código do último caixa aberto

		Dim mSQL As String
		' Sorting descending and keeping one row yields the maximum key, whether or not that caixa
		' is still open.
		mSQL = "select idcaixa from tbcaixa order by idcaixa desc limit 1"
		Dim Dados As New clsDados
		Dim mvalor As Integer
		mvalor = Dados.RetornarIdNumerico(mSQL)
		' An empty table makes RetornarIdNumerico give 0, which is reported as 1; so a result of 1
		' can mean either no rows or a real key of 1.
		If mvalor = 0 Then
			mvalor = 1
		End If
		BuscarCod = mvalor
	End Function
	
	''' <summary>
	''' Loads the first row whose column Campo equals ValorAProcurar. Campo is placed into the
	''' statement as written, so it must be a real column name of tbcaixa.
	''' </summary>
	Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
		
		Dim strSQL As String
		Dim MeuTipo As Type 'comando de tipo
		' Calling GetType on Nothing throws a NullReferenceException, so ValorAProcurar must never
		' be Nothing.
		MeuTipo = ValorAProcurar.GetType()
		' Only String and Char values go through the @valor parameter. For example,
		' Buscar("numerocaixa", "03") sends "...Where numerocaixa=@valor" with @valor set to "03".
		If MeuTipo.ToString = "System.String" Or MeuTipo.ToString = "System.Char" Then
			strSQL = "Select * From jalnenex.tbcaixa Where " & Campo & "=@valor"
		Else
			' Other types are joined into the text by the & operator's conversion. For example,
			' Buscar("idcaixa", 12) gives "Select * From jalnenex.tbcaixa Where idcaixa=12", and
			' the @valor parameter passed below is then simply not referenced.
			strSQL = "Select * From jalnenex.tbcaixa Where " & Campo & "=" & ValorAProcurar & ""
		End If
		Dim Dados As New clsDados
		Dim Rst As DataSet = Dados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
		' Several matches are possible, but only row 0 is copied into the fields; the order among
		' duplicates is whatever the database returns.
		NumRegistros = Rst.Tables(0).Rows.Count
		
		If NumRegistros > 0 Then
			' Each column is copied only when non-null, so a null value keeps the field's prior
			' content rather than resetting it.
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcaixa")) Then idcaixa = CType(Rst.Tables(0).Rows(0)("idcaixa"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("numerocaixa")) Then numerocaixa= CType(Rst.Tables(0).Rows(0)("numerocaixa"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcomputador")) Then idcomputador= CType(Rst.Tables(0).Rows(0)("idcomputador"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = CType(Rst.Tables(0).Rows(0)("idpostodecoleta"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("dataabertura")) Then dataabertura = CType(Rst.Tables(0).Rows(0)("dataabertura"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horarioabertura")) Then horarioabertura= CType(Rst.Tables(0).Rows(0)("horarioabertura"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorabertura")) Then operadorabertura = CType(Rst.Tables(0).Rows(0)("operadorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorabertura")) Then supervisorabertura = CType(Rst.Tables(0).Rows(0)("supervisorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialdinheiro")) Then saldoinicialdinheiro = CType(Rst.Tables(0).Rows(0)("saldoinicialdinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialcheque")) Then saldoinicialcheque = CType(Rst.Tables(0).Rows(0)("saldoinicialcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialoutros")) Then saldoinicialoutros = CType(Rst.Tables(0).Rows(0)("saldoinicialoutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialtotal")) Then saldoinicialtotal = CType(Rst.Tables(0).Rows(0)("saldoinicialtotal"), Decimal)
			
			If Not IsDBNull(Rst.Tables(0).Rows(0)("datafechamento")) Then datafechamento = CType(Rst.Tables(0).Rows(0)("datafechamento"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horariofechamento")) Then horariofechamento= CType(Rst.Tables(0).Rows(0)("horariofechamento"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorfechamento")) Then operadorfechamento = CType(Rst.Tables(0).Rows(0)("operadorfechamento"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorfechamento")) Then supervisorfechamento = CType(Rst.Tables(0).Rows(0)("supervisorfechamento"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaldinheiro")) Then saldofinaldinheiro = CType(Rst.Tables(0).Rows(0)("saldofinaldinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinalcheque")) Then saldofinalcheque = CType(Rst.Tables(0).Rows(0)("saldofinalcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaloutros")) Then saldofinaloutros = CType(Rst.Tables(0).Rows(0)("saldofinaloutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaltotal")) Then saldofinaltotal = CType(Rst.Tables(0).Rows(0)("saldofinaltotal"), Decimal)
			
		End If
	End Sub
	''' <summary>
	''' Same as Buscar, with an extra filter on idpostodecoleta.
	''' </summary>
	Public Sub BuscarPosto(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdpostodecoleta As String)
		Dim strSQL As String
		'Comando que determina o tipo do valor a procurar,
		'Caso você passe como parametro uma string, será adicionado aspas simples ('') no filtro
		'Caso seja numero, não será colocado aspas e será tratado como numerico
		Dim MeuTipo As Type 'comando de tipo
		MeuTipo = ValorAProcurar.GetType()
		If MeuTipo.ToString = "System.String" Or MeuTipo.ToString = "System.Char" Then
			' pIdpostodecoleta is a String but is inserted without quotes, so it must hold numeric
			' text. For example, ("numerocaixa", "03", "5") gives "...Where numerocaixa=@valor and
			' idpostodecoleta = 5".
			strSQL = "Select * From jalnenex.tbcaixa Where " & Campo & "=@valor and idpostodecoleta = " & pIdpostodecoleta & ""
		Else
			strSQL = "Select * From jalnenex.tbcaixa Where " & Campo & "=" & ValorAProcurar & " and idpostodecoleta = " & pIdpostodecoleta & ""
		End If
		
		Dim Dados As New clsDados
		Dim Rst As DataSet = Dados.RetornarDataSet(strSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
		NumRegistros = Rst.Tables(0).Rows.Count
		
		If NumRegistros > 0 Then
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcaixa")) Then idcaixa = CType(Rst.Tables(0).Rows(0)("idcaixa"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("numerocaixa")) Then numerocaixa= CType(Rst.Tables(0).Rows(0)("numerocaixa"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcomputador")) Then idcomputador= CType(Rst.Tables(0).Rows(0)("idcomputador"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = CType(Rst.Tables(0).Rows(0)("idpostodecoleta"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("dataabertura")) Then dataabertura = CType(Rst.Tables(0).Rows(0)("dataabertura"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horarioabertura")) Then horarioabertura= CType(Rst.Tables(0).Rows(0)("horarioabertura"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorabertura")) Then operadorabertura = CType(Rst.Tables(0).Rows(0)("operadorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorabertura")) Then supervisorabertura = CType(Rst.Tables(0).Rows(0)("supervisorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialdinheiro")) Then saldoinicialdinheiro = CType(Rst.Tables(0).Rows(0)("saldoinicialdinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialcheque")) Then saldoinicialcheque = CType(Rst.Tables(0).Rows(0)("saldoinicialcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialoutros")) Then saldoinicialoutros = CType(Rst.Tables(0).Rows(0)("saldoinicialoutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialtotal")) Then saldoinicialtotal = CType(Rst.Tables(0).Rows(0)("saldoinicialtotal"), Decimal)
			
			If Not IsDBNull(Rst.Tables(0).Rows(0)("datafechamento")) Then datafechamento = CType(Rst.Tables(0).Rows(0)("datafechamento"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horariofechamento")) Then horariofechamento= CType(Rst.Tables(0).Rows(0)("horariofechamento"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorfechamento")) Then operadorfechamento = CType(Rst.Tables(0).Rows(0)("operadorfechamento"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorfechamento")) Then supervisorfechamento = CType(Rst.Tables(0).Rows(0)("supervisorfechamento"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaldinheiro")) Then saldofinaldinheiro = CType(Rst.Tables(0).Rows(0)("saldofinaldinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinalcheque")) Then saldofinalcheque = CType(Rst.Tables(0).Rows(0)("saldofinalcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaloutros")) Then saldofinaloutros = CType(Rst.Tables(0).Rows(0)("saldofinaloutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaltotal")) Then saldofinaltotal = CType(Rst.Tables(0).Rows(0)("saldofinaltotal"), Decimal)
			
		End If
	End Sub
	
	''' <summary>
	''' Finds the most recent caixa of the same posto opened strictly before pDataAtual. It loads
	''' that row's opening and final balances and sets CaixaAnteriorFechado according to whether the
	''' row was closed.
	''' </summary>
	Public Sub BuscaSaldoAnterior(ByVal pDataAtual As String, ByVal pidpostodecoleta As Integer)
		Dim strSQL As String
		' The strict "<" skips a row opened on pDataAtual itself. For example, with rows dated 1,
		' 3 and 5 and pDataAtual on day 5, the row from day 3 is chosen because of "order by
		' dataabertura desc limit 1".
		strSQL = "Select * From jalnenex.tbcaixa Where dataabertura <" & FormatoDataSql(pDataAtual) & " and idpostodecoleta = " & pidpostodecoleta & " order by dataabertura desc limit 1"
		Dim Dados As New clsDados
		Dim Rst As DataSet = Dados.RetornarDataSet(strSQL)
		NumRegistros = Rst.Tables(0).Rows.Count
		
		' When no earlier row exists, nothing is assigned, and that includes CaixaAnteriorFechado.
		' Callers must read NumRegistros first.
		If NumRegistros > 0 Then
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcaixa")) Then idcaixa = CType(Rst.Tables(0).Rows(0)("idcaixa"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("numerocaixa")) Then numerocaixa= CType(Rst.Tables(0).Rows(0)("numerocaixa"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcomputador")) Then idcomputador= CType(Rst.Tables(0).Rows(0)("idcomputador"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = CType(Rst.Tables(0).Rows(0)("idpostodecoleta"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("dataabertura")) Then dataabertura = CType(Rst.Tables(0).Rows(0)("dataabertura"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horarioabertura")) Then horarioabertura= CType(Rst.Tables(0).Rows(0)("horarioabertura"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorabertura")) Then operadorabertura = CType(Rst.Tables(0).Rows(0)("operadorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorabertura")) Then supervisorabertura = CType(Rst.Tables(0).Rows(0)("supervisorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialdinheiro")) Then saldoinicialdinheiro = CType(Rst.Tables(0).Rows(0)("saldoinicialdinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialcheque")) Then saldoinicialcheque = CType(Rst.Tables(0).Rows(0)("saldoinicialcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialoutros")) Then saldoinicialoutros = CType(Rst.Tables(0).Rows(0)("saldoinicialoutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialtotal")) Then saldoinicialtotal = CType(Rst.Tables(0).Rows(0)("saldoinicialtotal"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialtotal")) Then saldoinicialtotal = CType(Rst.Tables(0).Rows(0)("saldoinicialtotal"), Decimal)
			
			' A non-null datafechamento column is all it takes for the earlier caixa to count as
			' closed; the date's value is not examined here.
			If Not IsDBNull(Rst.Tables(0).Rows(0)("datafechamento")) Then 
				datafechamento = CType(Rst.Tables(0).Rows(0)("dataabertura"), Date)
				CaixaAnteriorFechado = True
			Else
				CaixaAnteriorFechado = False				
			End If
			
			' horariofechamento, operadorfechamento and supervisorfechamento are not read by this
			' method, so they keep their earlier values.
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaldinheiro")) Then saldofinaldinheiro = CType(Rst.Tables(0).Rows(0)("saldofinaldinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinalcheque")) Then saldofinalcheque = CType(Rst.Tables(0).Rows(0)("saldofinalcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaloutros")) Then saldofinaloutros = CType(Rst.Tables(0).Rows(0)("saldofinaloutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaltotal")) Then saldofinaltotal = CType(Rst.Tables(0).Rows(0)("saldofinaltotal"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldofinaltotal")) Then saldofinaltotal = CType(Rst.Tables(0).Rows(0)("saldofinaltotal"), Decimal)
			
		End If
	End Sub
	
	''' <summary>
	''' Reports whether the caixa opened on pData at the given posto is still open. It selects only
	''' the closing date and fills no fields except NumRegistros.
	''' </summary>
	Public Function CaixaAbertoRapido(ByVal pData As String, ByVal pidpostodecoleta As Integer) As Boolean
		CaixaAbertoRapido = False
		Dim strSQL As String
		strSQL = ""
		' dataabertura is matched by equality, so the date that FormatoDataSql produces must match
		' the stored value exactly.
		strSQL = "Select datafechamento from jalnenex.tbcaixa Where dataabertura =" & FormatoDataSql(pData) & " and idpostodecoleta = " & pidpostodecoleta & ";"
		Dim Dados As New clsDados
		Dim Rst As DataSet = Dados.RetornarDataSet(strSQL)
		NumRegistros = Rst.Tables(0).Rows.Count
		
		' No matching row means False, the value set at the top, so a day with no opening reads
		' the same as a closed one.
		If NumRegistros > 0 Then
			If IsDBNull(Rst.Tables(0).Rows(0)("datafechamento")) Then
				CaixaAbertoRapido = True
			Else
				If IsDate(Rst.Tables(0).Rows(0)("datafechamento")) Then
					' A non-null closing date earlier than 1990 also counts as open. For example,
					' 01/01/1900 returns True, while any date from 1990 onward returns False.
					If CType(Rst.Tables(0).Rows(0)("datafechamento"), Date).Year < 1990 Then
						CaixaAbertoRapido = True
					End If
				End If
			End If
		End If
		' The DataSet is released here because only one Boolean leaves this method.
		Rst.Dispose()
		Rst=Nothing
		Dados = Nothing		
	End Function
	
	''' <summary>
	''' Reports whether the caixa opened on pData at the given posto is open, and also loads that
	''' row's opening fields into the object.
	''' </summary>
	Public Function CaixaAberto(ByVal pData As String, ByVal pidpostodecoleta As Integer) As Boolean
		Dim strSQL As String
		strSQL = ""
		strSQL = "Select * from jalnenex.tbcaixa Where dataabertura =" & FormatoDataSql(pData) & " and idpostodecoleta = " & pidpostodecoleta & ";"
		' After the statement is assembled, every pair of adjacent single quotes becomes one
		' before the text is sent.
		strSQL = Replace(strSQL, "''", "'") 
		Dim Dados As New clsDados
		Dim Rst As DataSet = Dados.RetornarDataSet(strSQL)
		NumRegistros = Rst.Tables(0).Rows.Count
		
		' The opening fields are filled even when the method ends up returning False for a closed
		' caixa. To tell "closed" apart from "no row", check NumRegistros.
		If NumRegistros > 0 Then
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcaixa")) Then idcaixa = CType(Rst.Tables(0).Rows(0)("idcaixa"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("numerocaixa")) Then numerocaixa= CType(Rst.Tables(0).Rows(0)("numerocaixa"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idcomputador")) Then idcomputador= CType(Rst.Tables(0).Rows(0)("idcomputador"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = CType(Rst.Tables(0).Rows(0)("idpostodecoleta"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("dataabertura")) Then dataabertura = CType(Rst.Tables(0).Rows(0)("dataabertura"), Date)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("horarioabertura")) Then horarioabertura= CType(Rst.Tables(0).Rows(0)("horarioabertura"), String)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("operadorabertura")) Then operadorabertura = CType(Rst.Tables(0).Rows(0)("operadorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("supervisorabertura")) Then supervisorabertura = CType(Rst.Tables(0).Rows(0)("supervisorabertura"), Integer)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialdinheiro")) Then saldoinicialdinheiro = CType(Rst.Tables(0).Rows(0)("saldoinicialdinheiro"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialcheque")) Then saldoinicialcheque = CType(Rst.Tables(0).Rows(0)("saldoinicialcheque"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialoutros")) Then saldoinicialoutros = CType(Rst.Tables(0).Rows(0)("saldoinicialoutros"), Decimal)
			If Not IsDBNull(Rst.Tables(0).Rows(0)("saldoinicialtotal")) Then saldoinicialtotal = CType(Rst.Tables(0).Rows(0)("saldoinicialtotal"), Decimal)
			' Only row 0 decides the result, and the closing fields of this object are not loaded.
			If IsDBNull(Rst.Tables(0).Rows(0)("datafechamento")) Then
				CaixaAberto = True
				Exit function
			Else
				' Unlike CaixaAbertoRapido, only a year of exactly 1900 counts as open. For
				' example, a closing date in 1985 gives True there but False here.
				If CType(Rst.Tables(0).Rows(0)("datafechamento"), Date).Year = 1900 Then 
					CaixaAberto = True
					Exit function
				End If
			End If
		End If
		' Reached both when no row matches and when row 0 has a real closing date.
		CaixaAberto = False
	End Function
	
	''' <summary>
	''' Inserts a new caixa row holding only the opening data. The closing columns and idcaixa are
	''' not sent, so midcaixa is unchanged afterwards and must be loaded before calling Editar,
	''' FecharCaixa or Excluir on this object.
	''' </summary>
	Public Sub Gravar()
		' Procedure  : Gravar
		' DateTime   : 18/02/2007 17:03
		' Purpose    :  inserção dos dados no banco
		
		Dim strSQL As System.Text.StringBuilder
		strSQL = New System.Text.StringBuilder()
		' The column list and the VALUES list below must stay in the same order, eleven entries
		' each; adding a column means adding to both.
		strSQL.Append("insert into jalnenex.tbcaixa ")
		strSQL.Append(" (")
		strSQL.Append( "numerocaixa")
		strSQL.Append( ", ")
		strSQL.Append( "idcomputador")
		strSQL.Append( ", ")
		strSQL.Append( "idpostodecoleta")
		strSQL.Append( ", ")
		strSQL.Append( "dataabertura")
		strSQL.Append( ", ")
		strSQL.Append( "horarioabertura")
		strSQL.Append( ", ")
		strSQL.Append( "operadorabertura")
		strSQL.Append( ", ")
		strSQL.Append( "supervisorabertura")
		strSQL.Append( ", ")
		strSQL.Append( "saldoinicialdinheiro")
		strSQL.Append( ", ")
		strSQL.Append( "saldoinicialcheque")
		strSQL.Append( ", ")
		strSQL.Append( "saldoinicialoutros")
		strSQL.Append( ", ")
		strSQL.Append( "saldoinicialtotal")
		strSQL.Append(") ")
		strSQL.Append(" VALUES (")

		' Text is escaped before quoting. For example, "A'B\C" becomes 'AB\\C', with the quote
		' removed and the backslash doubled.
		strSQL.Append("'" & Replace(Replace(mnumerocaixa, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("'" & Replace(Replace(midcomputador, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		' Integer fields go in through CStr with no quotes.
		strSQL.Append(CStr(midpostodecoleta))
		strSQL.Append(", ")
		strSQL.Append(FormatoDataSql(mdataabertura) & "")
		strSQL.Append(", ")
		strSQL.Append("'" & Replace(Replace(mhorarioabertura, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append(CStr(moperadorabertura))
		strSQL.Append(", ")
		strSQL.Append(CStr(msupervisorabertura))
		strSQL.Append(", ")
		
		Dim vartexto As String
		' Decimal.ToString follows the current culture, so 1234.5 may arrive here as "1234,5".
		' FormatoDecimalSql receives that culture-dependent text.
		vartexto = msaldoinicialdinheiro.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialcheque.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialoutros.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialtotal.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append(vartexto)
		strSQL.Append(");")
		
		Dim Exec As New clsDados
		Exec.ExecutarComando(strSQL.ToString)
	End Sub
	''' <summary>
	''' Overwrites the opening columns of the row whose idcaixa equals midcaixa, using the same
	''' escaping and formatting as Gravar. The closing columns are left unchanged.
	''' </summary>
	Public Sub Editar()
		' Procedure  : Editar
		' DateTime   : 06/03/2007 09:34
		' Purpose   : objetivo, alterar o cadastro atual no banco de dados
		
		Dim strSQL As System.Text.StringBuilder
		strSQL = New System.Text.StringBuilder()
		
		strSQL.Append("Update jalnenex.tbcaixa ")
		strSQL.Append("set ")
		strSQL.Append("numerocaixa=")
		strSQL.Append("'" & Replace(Replace(mnumerocaixa, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("idcomputador=")
		strSQL.Append("'" & Replace(Replace(midcomputador, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("idpostodecoleta=")
		strSQL.Append(CStr(midpostodecoleta))
		strSQL.Append(", ")
		strSQL.Append("dataabertura=")
		strSQL.Append(FormatoDataSql(mdataabertura))
		strSQL.Append(", ")
		strSQL.Append("horarioabertura=")
		strSQL.Append("'" & Replace(Replace(mhorarioabertura, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("operadorabertura=")
		strSQL.Append(CStr(moperadorabertura))
		strSQL.Append(", ")
		strSQL.Append("supervisorabertura=")
		strSQL.Append(CStr(msupervisorabertura))
		strSQL.Append(", ")
		
		Dim vartexto As String
		vartexto = msaldoinicialdinheiro.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldoinicialdinheiro=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialcheque.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldoinicialcheque=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialoutros.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldoinicialoutros=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldoinicialtotal.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldoinicialtotal=")
		strSQL.Append(vartexto)
		' With midcaixa still at its default 0, the statement targets idcaixa=0.
		strSQL.Append(" where idcaixa=")
		strSQL.Append(midcaixa & ";")
		
		Dim Exec As New clsDados
		
		Exec.ExecutarComando(strSQL.ToString)
	End Sub
	
	''' <summary>
	''' Writes the closing date, time, operator, supervisor and final balances to the row identified
	''' by midcaixa. The opening columns are not touched.
	''' </summary>
	Public Sub FecharCaixa()
		' Procedure  : FecharCaixa
		' DateTime   : 06/03/2007 09:34
		' Purpose   : objetivo, alterar o cadastro atual no banco de dados
		
		Dim strSQL As System.Text.StringBuilder
		strSQL = New System.Text.StringBuilder()
		
		strSQL.Append("Update jalnenex.tbcaixa ")
		strSQL.Append("set ")

		' If datafechamento was never assigned, mdatafechamento holds the Date default, year 1.
		' That is neither null nor 1900, so neither CaixaAberto nor CaixaAbertoRapido would treat
		' such a row as open.
		strSQL.Append("datafechamento=")
		strSQL.Append(FormatoDataSql(mdatafechamento))
		strSQL.Append(", ")
		strSQL.Append("horariofechamento=")
		strSQL.Append("'" & Replace(Replace(mhorariofechamento, "\", "\\"), "'", "") & "'")
		strSQL.Append(", ")
		strSQL.Append("operadorfechamento=")
		strSQL.Append(CStr(moperadorfechamento))
		strSQL.Append(", ")
		strSQL.Append("supervisorfechamento=")
		strSQL.Append(CStr(msupervisorfechamento))
		strSQL.Append(", ")
		
		Dim vartexto As String
		' Final balances use the same ToString and FormatoDecimalSql path as the initial ones in
		' Gravar.
		vartexto = msaldofinaldinheiro.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldofinaldinheiro=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldofinalcheque.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldofinalcheque=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldofinaloutros.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldofinaloutros=")
		strSQL.Append(vartexto)
		strSQL.Append(", ")
		
		vartexto = msaldofinaltotal.ToString()
		vartexto = FormatoDecimalSql(vartexto)
		strSQL.Append("saldofinaltotal=")
		strSQL.Append(vartexto)
		strSQL.Append(" where idcaixa=")
		strSQL.Append(midcaixa & ";")
		
		Dim Exec As New clsDados
		
		Exec.ExecutarComando(strSQL.ToString)
	End Sub	
	
	''' <summary>
	''' Deletes the single row whose idcaixa equals midcaixa. The fields of this object stay as they
	''' were.
	''' </summary>
	Public Sub Excluir()
		' Procedure  : Excluir
		' DateTime   : 06/03/2007 10:57
		' Purpose   : Exclui o cadastro atual no banco de dados
		
		Dim strSQL As System.Text.StringBuilder
		strSQL = New System.Text.StringBuilder()
		
		strSQL.Append("Delete From jalnenex.tbcaixa ")
		strSQL.Append(" where idcaixa=")
		strSQL.Append(midcaixa & ";")
		
		Dim Exec As New clsDados
		Exec.ExecutarComando(strSQL.ToString)
	End Sub
	
	''' <summary>
	''' Returns every tbcaixa row matching "Campo Parametro Valor", for example a DataGridView
	''' source. It fills no fields and does not change NumRegistros.
	''' </summary>
	Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

		' Procedure  : Pesquisar
		' DateTime   : 06/03/2007 10:57
		' Purpose   : Retorna um DataSet com o resultado da pesquisa passada por parâmetro para atualizar o DataGridView

		Dim strSQL As System.Text.StringBuilder
		strSQL = New System.Text.StringBuilder()
		strSQL.Append("Select * From jalnenex.tbcaixa ")
		' The three pieces are joined with spaces, and the caller supplies the operator and any
		' quotes. For example, ("numerocaixa", "like", "'%3%'") gives "Select * From
		' jalnenex.tbcaixa where numerocaixa like '%3%'".
		strSQL.Append("where " & Campo & " ")
		strSQL.Append(Parametro & " ")
		strSQL.Append(Valor)
		Dim gsql As String
		gsql = strSQL.ToString
		Dim Rst As DataSet
		Dim Dados As New clsDados
		' The DataSet comes back exactly as clsDados returned it, with all columns, so the caller
		' decides how to display it.
		Rst = Dados.RetornarDataSet(strSQL.ToString)

		Return Rst
	End Function
	
End Class
