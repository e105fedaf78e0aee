Imports System.Text
Imports MySql.Data.MySqlClient
Imports ClosedXML
Imports ClosedXML.Excel
''' <summary>
''' Holds one row of tbexameslaudospropriedadesvlref in its properties and builds SQL text that
''' clsDados runs to read, insert, update, delete, copy and rescale such rows. The load methods fill
''' the properties, and Gravar, Editar and Excluir write them back.
''' </summary>
Public Class clnExameslaudospropriedadesvlref


#Region "Propriedades"
	''' <summary>
	''' Key of the row. Editar and Excluir use it in their WHERE clause. Gravar never writes it, so
	''' inserting with Gravar does not set this value.
	''' </summary>
	Private midexamelaudopropriedadevlref As Integer
	Public Property idexamelaudopropriedadevlref As Integer
		Get
			Return midexamelaudopropriedadevlref
		End Get
		Set(ByVal value As Integer)
			midexamelaudopropriedadevlref = value
		End Set
	End Property

	''' <summary>
	''' Parent property key. Importar, ImportarPerc and BuscarValorDeReferencia select rows by this
	''' column.
	''' </summary>
	Private midexamelaudopropriedade As Integer
	Public Property idexamelaudopropriedade As Integer
		Get
			Return midexamelaudopropriedade
		End Get
		Set(ByVal value As Integer)
			midexamelaudopropriedade = value
		End Set
	End Property

	''' <summary>
	''' BuscarValorDeReferencia accepts a stored value of 2 for any requested sex, besides an exact
	''' match.
	''' </summary>
	Private msexo As Integer
	Public Property sexo As Integer
		Get
			Return msexo
		End Get
		Set(ByVal value As Integer)
            msexo = value
        End Set
	End Property

    ''' <summary>
    ''' A stored 0 still matches when BuscarValorDeReferencia is given a species above 0.
    ''' </summary>
    Private midespecie As Integer
    Public Property idespecie As Integer
        Get
            Return midespecie
        End Get
        Set(ByVal value As Integer)
            midespecie = value
        End Set
    End Property


    Private midademinima As Integer
	Public Property idademinima As Integer
		Get
			Return midademinima
		End Get
		Set(ByVal value As Integer)
            midademinima = value
        End Set
	End Property

	''' <summary>
	''' Unit of the minimum age. It is an Integer written unquoted, while undidademaxima is a String
	''' written quoted. Each unit goes through idadedias with its age value to produce the day
	''' columns.
	''' </summary>
	Private mundidademinima As Integer
	Public Property undidademinima As Integer
		Get
			Return mundidademinima
		End Get
		Set(ByVal value As Integer)
            mundidademinima = value
        End Set
	End Property

	Private midademaxima As Integer
	Public Property idademaxima As Integer
		Get
			Return midademaxima
		End Get
		Set(ByVal value As Integer)
            midademaxima = value
        End Set
	End Property

	Private mundidademaxima As String
	Public Property undidademaxima As String
		Get
			Return mundidademaxima
		End Get
		Set(ByVal value As String)
            mundidademaxima = value
        End Set
	End Property

	''' <summary>
	''' The age search compares against these day bounds. Gravar and Editar recompute them from the
	''' age value and unit on every save, so a value set here directly is not what gets stored.
	''' </summary>
	Private midademinimadias As Integer
	Public Property idademinimadias As Integer
		Get
			Return midademinimadias
		End Get
        Set(ByVal value As Integer)
            midademinimadias = value
        End Set
	End Property

	Private midademaximadias As Integer
	Public Property idademaximadias As Integer
		Get
			Return midademaximadias
		End Get
		Set(ByVal value As Integer)
            midademaximadias = value
        End Set
	End Property

	''' <summary>
	''' Any non-zero value is written as a true flag through formatoBoleano. PesquisarvValidacao
	''' returns only rows where this column is non-zero.
	''' </summary>
	Private mdestaquevermelho As Integer
	Public Property destaquevermelho As Integer
		Get
			Return mdestaquevermelho
		End Get
		Set(ByVal value As Integer)
            mdestaquevermelho = value
        End Set
	End Property

	Private mtextocomplementar As String
	Public Property textocomplementar As String
		Get
			Return mtextocomplementar
		End Get
		Set(ByVal value As String)
            mtextocomplementar = value
        End Set
	End Property

	Private mvalorminimo As Decimal
	Public Property valorminimo As Decimal
		Get
			Return mvalorminimo
		End Get
		Set(ByVal value As Decimal)
            mvalorminimo = value
        End Set
	End Property

	Private mvalormaximo As Decimal
	Public Property valormaximo As Decimal
		Get
			Return mvalormaximo
		End Get
		Set(ByVal value As Decimal)
            mvalormaximo = value
        End Set
	End Property

	''' <summary>
	''' Row count of the last query run by Buscar, BuscarValorDeReferencia or
	''' maiorTamanhoReferencia. Callers check it to know whether the properties were loaded.
	''' </summary>
	Private mNumRegistros As Double = 0
	Public Property NumRegistros() As Double
		Get
			Return mNumRegistros
		End Get
		Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
	End Property
#End Region

#Region "Funcoes Genericas de Manipulacao"

	''' <summary>
	''' Returns the highest existing key, not the next free one. When the helper gives 0 it is
	''' turned into 1, so 1 comes back both for an empty table and for a table whose highest key is
	''' 1.
	''' </summary>
	Public Function BuscarCod() As Integer
		Dim SQL As String = "select idexamelaudopropriedadevlref from tbexameslaudospropriedadesvlref order by idexamelaudopropriedadevlref desc limit 1"
		Dim vCodAuxiliar As Integer = 0

		Dim odados As New clsDados

		vCodAuxiliar = odados.RetornarIdNumerico(SQL)
		If vCodAuxiliar = 0 Then vCodAuxiliar = 1 'se nao encontrar nenhum registro, retornar 1
        Return vCodAuxiliar
    End Function

	''' <summary>
	''' Loads the first row where Campo equals ValorAProcurar. String and Char values are quoted and
	''' passed through MySqlHelper.EscapeString; any other type is concatenated as its text form.
	''' Campo is inserted as written, so it must be a valid column name.
	''' </summary>
	Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
		Dim strSQL As String

		Dim ClasseAuxiliar As Type = ValorAProcurar.GetType
		If ClasseAuxiliar.ToString = "System.String" Or ClasseAuxiliar.ToString = "System.Char" Then
			strSQL = "Select * From jalnenex.tbexameslaudospropriedadesvlref Where " & Campo & "='" & MySqlHelper.EscapeString(ValorAProcurar.ToString) & "'"
		Else
			strSQL = "Select * From jalnenex.tbexameslaudospropriedadesvlref Where " & Campo & "=" & ValorAProcurar & ""
		End If

		Dim dsAuxiliar As DataSet


		Dim odados As New clsDados


		dsAuxiliar = odados.RetornarDataSet(strSQL)

        ' With zero rows no property changes, so the object keeps the values from any earlier
        ' load; callers must check NumRegistros.
        NumRegistros = dsAuxiliar.Tables(0).Rows.Count

        If NumRegistros > 0 Then

			' A NULL column is skipped rather than reset, so that property keeps its previous
			' value. Only row 0 is read, even when several rows match.
			If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedadevlref")) Then
					idexamelaudopropriedadevlref = dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedadevlref")
            End If
			If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
					idexamelaudopropriedade = dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("sexo")) Then
					sexo = dsAuxiliar.Tables(0).Rows(0).Item("sexo")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idespecie")) Then
                idespecie = dsAuxiliar.Tables(0).Rows(0).Item("idespecie")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademinima")) Then
                    idademinima = dsAuxiliar.Tables(0).Rows(0).Item("idademinima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademinimadias")) Then
                    idademinimadias = dsAuxiliar.Tables(0).Rows(0).Item("idademinimadias")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademaximadias")) Then
                    idademaximadias = dsAuxiliar.Tables(0).Rows(0).Item("idademaximadias")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("destaquevermelho")) Then
                    destaquevermelho = dsAuxiliar.Tables(0).Rows(0).Item("destaquevermelho")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("undidademinima")) Then
                    undidademinima = dsAuxiliar.Tables(0).Rows(0).Item("undidademinima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademaxima")) Then
                    idademaxima = dsAuxiliar.Tables(0).Rows(0).Item("idademaxima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("undidademaxima")) Then
                    undidademaxima = dsAuxiliar.Tables(0).Rows(0).Item("undidademaxima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("textocomplementar")) Then
                    textocomplementar = dsAuxiliar.Tables(0).Rows(0).Item("textocomplementar")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("valorminimo")) Then
                    valorminimo = dsAuxiliar.Tables(0).Rows(0).Item("valorminimo")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("valormaximo")) Then
                    valormaximo = dsAuxiliar.Tables(0).Rows(0).Item("valormaximo")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the reference range for a property, a patient age in days and a sex. Example:
    ''' pIdadeEmDias 400 with pSexo 1 matches a row with sexo 1 or 2 whose idademinimadias is at
    ''' most 400 and whose idademaximadias is at least 400; both bounds are inclusive.
    ''' </summary>
    Public Sub BuscarValorDeReferencia(ByVal pidexamelaudopropriedade As Integer, ByVal pIdadeEmDias As Integer, pSexo As Integer, Optional pIdEspecie As Integer = 0)
        Dim strSQL As String

		' The species filter is added only when pIdEspecie is above 0, and it then also accepts
		' rows with idespecie 0. With the default 0, rows of every species are candidates. No
		' ORDER BY is given, so when several rows match, the database decides which one is loaded.
		strSQL = "Select * From jalnenex.tbexameslaudospropriedadesvlref Where idexamelaudopropriedade = " & pidexamelaudopropriedade & " and ((sexo = " & pSexo & ") or sexo = 2)" + " and (" +
				 "idademaximadias >= " & pIdadeEmDias & " and " & pIdadeEmDias & " >= idademinimadias) " & IIf(pIdEspecie > 0, " and (idespecie = " & pIdEspecie & " or idespecie = 0);", "")


        Dim dsAuxiliar As DataSet


		Dim odados As New clsDados


		dsAuxiliar = odados.RetornarDataSet(strSQL)

        NumRegistros = dsAuxiliar.Tables(0).Rows.Count

        ' Loads the same way as Buscar: first row only, NULL columns keep the previous property
        ' values, and no match leaves every property unchanged.
        If NumRegistros > 0 Then
			If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedadevlref")) Then
					idexamelaudopropriedadevlref = dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedadevlref")
            End If
			If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
					idexamelaudopropriedade = dsAuxiliar.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("sexo")) Then
					sexo = dsAuxiliar.Tables(0).Rows(0).Item("sexo")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idespecie")) Then
                idespecie = dsAuxiliar.Tables(0).Rows(0).Item("idespecie")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademinima")) Then
                    idademinima = dsAuxiliar.Tables(0).Rows(0).Item("idademinima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("undidademinima")) Then
                    undidademinima = dsAuxiliar.Tables(0).Rows(0).Item("undidademinima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademinimadias")) Then
                    idademinimadias = dsAuxiliar.Tables(0).Rows(0).Item("idademinimadias")
            End If

            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademaximadias")) Then
                    idademaximadias = dsAuxiliar.Tables(0).Rows(0).Item("idademaximadias")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("destaquevermelho")) Then
                    destaquevermelho = dsAuxiliar.Tables(0).Rows(0).Item("destaquevermelho")
            End If


            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("idademaxima")) Then
                    idademaxima = dsAuxiliar.Tables(0).Rows(0).Item("idademaxima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("undidademaxima")) Then
                    undidademaxima = dsAuxiliar.Tables(0).Rows(0).Item("undidademaxima")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("textocomplementar")) Then
                    textocomplementar = dsAuxiliar.Tables(0).Rows(0).Item("textocomplementar")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("valorminimo")) Then
                    valorminimo = dsAuxiliar.Tables(0).Rows(0).Item("valorminimo")
            End If
            If Not IsDBNull(dsAuxiliar.Tables(0).Rows(0).Item("valormaximo")) Then
                    valormaximo = dsAuxiliar.Tables(0).Rows(0).Item("valormaximo")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Inserts a new row from the current property values. The key column is not in the list, so
    ''' idexamelaudopropriedadevlref is neither written nor updated afterwards.
    ''' </summary>
    Public Sub Gravar()
		Dim strSql As New StringBuilder

		strSql.Append("insert into jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" (")
		strSql.Append("idexamelaudopropriedade")
		strSql.Append(", ")
		strSql.Append("sexo")
        strSql.Append(", ")
        strSql.Append("idespecie")
        strSql.Append(", ")
        strSql.Append("idademinima")
        strSql.Append(", ")
		strSql.Append("undidademinima")
		strSql.Append(", ")
		strSql.Append("idademaxima")
		strSql.Append(", ")
		strSql.Append("undidademaxima")
		strSql.Append(", ")
		strSql.Append("textocomplementar")
		strSql.Append(", ")
		strSql.Append("valorminimo")
		strSql.Append(", ")
		strSql.Append("valormaximo")
		strSql.Append(", ")
		strSql.Append("idademinimadias")
		strSql.Append(", ")
		strSql.Append("idademaximadias")
		strSql.Append(", ")
		strSql.Append("destaquevermelho")
		strSql.Append(") ")
		strSql.Append(" VALUES (")
		strSql.Append(midexamelaudopropriedade)
		strSql.Append(", ")
		strSql.Append(msexo)
        strSql.Append(", ")
        strSql.Append(midespecie)
        strSql.Append(", ")
        strSql.Append(midademinima)
		strSql.Append(", ")
		strSql.Append(mundidademinima)
		strSql.Append(", ")
		strSql.Append(midademaxima)
		strSql.Append(", ")
		' The unit text has backslashes doubled and apostrophes removed before it is quoted.
		strSql.Append("'" & Replace(Replace(mundidademaxima, "\", "\\"), "'", "") & "'")
		strSql.Append(", ")
		' A Nothing text becomes empty, trailing blanks are trimmed and apostrophes are dropped,
		' so the stored text can differ from the property.
		strSql.Append("'" & Replace(If(mtextocomplementar, "").TrimEnd, "'", "") & "'")
		strSql.Append(", ")

		' Decimal.ToString uses the current culture's decimal separator. The statement receives
		' the FormatoDecimalSql form of that text, not the raw text.
		Dim strDecimal As String = mvalorminimo.ToString
		strDecimal = FormatoDecimalSql(strDecimal)

		strSql.Append(strDecimal)
		strSql.Append(", ")
		strDecimal = mvalormaximo.ToString
		strDecimal = FormatoDecimalSql(strDecimal)

		strSql.Append(strDecimal)
		strSql.Append(", ")
		' The day columns are derived here from each age value and its unit through idadedias.
		' This keeps them in step with the age and unit columns saved in the same statement.
		strSql.Append(idadedias(midademinima, mundidademinima))
		strSql.Append(", ")
		strSql.Append(idadedias(midademaxima, mundidademaxima))
		strSql.Append(", ")
		' Any non-zero destaquevermelho becomes a true value.
		strSql.Append(formatoBoleano(Not mdestaquevermelho = 0))
		strSql.Append(");")

		Dim oDados As New clsDados
		oDados.ExecutarComando(strSql.ToString)

	End Sub

	''' <summary>
	''' Copies every reference row of pIdOrigem to pIdDestino with one INSERT ... SELECT, keeping
	''' all other columns. With pExcluir the destination's rows are deleted first. Without it the
	''' copies are added beside any existing rows, so importing twice duplicates them. Both ids are
	''' concatenated as given, so they must be numeric text.
	''' </summary>
	Public Sub Importar(ByVal pIdOrigem As String, ByVal pIdDestino As String, pExcluir As Boolean, pAjustarPercentual As Boolean)
		Dim oDados As New clsDados
		' The delete runs before the copy. Calling with pExcluir and the same id on both sides
		' therefore removes the source rows before they can be copied.
		If pExcluir Then oDados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedadesvlref where idexamelaudopropriedade = " & pIdDestino & ";")
		Dim strSql As New StringBuilder

		strSql.Append("insert into jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" (")
		strSql.Append("idexamelaudopropriedade")
		strSql.Append(", ")
		strSql.Append("sexo")
		strSql.Append(", ")
        strSql.Append("idespecie")
        strSql.Append(", ")
        strSql.Append("idademinima")
		strSql.Append(", ")
		strSql.Append("undidademinima")
		strSql.Append(", ")
		strSql.Append("idademaxima")
		strSql.Append(", ")
		strSql.Append("undidademaxima")
		strSql.Append(", ")
		strSql.Append("textocomplementar")
		strSql.Append(", ")
		strSql.Append("valorminimo")
		strSql.Append(", ")
		strSql.Append("valormaximo")
		strSql.Append(", ")
		strSql.Append("idademinimadias")
		strSql.Append(", ")
		strSql.Append("idademaximadias")
		strSql.Append(", ")
		strSql.Append("destaquevermelho")
		strSql.Append(") ")
		strSql.Append(" (")
		strSql.Append("select  ")
		' The destination id goes in as a quoted literal for the parent column, while the source
		' id in the WHERE clause is unquoted.
		strSql.Append("'" & pIdDestino & "'")
		strSql.Append(", ")
        strSql.Append("sexo")
        strSql.Append(", ")
        strSql.Append("idespecie")
        strSql.Append(", ")
        strSql.Append("idademinima")
		strSql.Append(", ")
		strSql.Append("undidademinima")
		strSql.Append(", ")
		strSql.Append("idademaxima")
		strSql.Append(", ")
		strSql.Append("undidademaxima")
		strSql.Append(", ")
		strSql.Append("textocomplementar")
		strSql.Append(", ")
		strSql.Append("valorminimo")
		strSql.Append(", ")
		strSql.Append("valormaximo")
		strSql.Append(", ")
		strSql.Append("idademinimadias")
		strSql.Append(", ")
		strSql.Append("idademaximadias")
		strSql.Append(", ")
		strSql.Append("destaquevermelho")
		strSql.Append(" from jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" where idexamelaudopropriedade=")
		strSql.Append(pIdOrigem)
		strSql.Append(");")

		oDados.ExecutarComando(strSql.ToString)
		' Rescaling runs on all destination rows after the copy, so with pExcluir false it also
		' rescales rows that were already there.
		If pAjustarPercentual Then ajustaPercentual(pIdDestino, pIdOrigem)

	End Sub

	''' <summary>
	''' Works like Importar, but stores each copied minimum as valorminimo*100/4500 and each maximum
	''' as valormaximo*100/10000, and empties textocomplementar. Example: a source row with 90 and
	''' 500 becomes 2 and 5.
	''' </summary>
	Public Sub ImportarPerc(ByVal pIdOrigem As String, ByVal pIdDestino As String, pExcluir As Boolean)
		Dim oDados As New clsDados
		Dim totalValorMinimoMult As Double = 0
		Dim totalValorMaximoMult As Double = 0

		If pExcluir Then oDados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedadesvlref where idexamelaudopropriedade=" & pIdDestino & ";")

		' Fixed divisors for the two limits. FormatNumber turns them into text with two decimals
		' before FormatoDecimalSql prepares them for the statement.
		totalValorMinimoMult = 4500
		totalValorMaximoMult = 10000

		Dim strSql As New StringBuilder
		strSql.Append("insert into jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" (")
		strSql.Append("idexamelaudopropriedade")
		strSql.Append(", ")
		strSql.Append("sexo")
		strSql.Append(", ")
		strSql.Append("idespecie")
		strSql.Append(", ")
		strSql.Append("idademinima")
		strSql.Append(", ")
		strSql.Append("undidademinima")
		strSql.Append(", ")
		strSql.Append("idademaxima")
		strSql.Append(", ")
		strSql.Append("undidademaxima")
		strSql.Append(", ")
		' Here the value columns come before textocomplementar. The SELECT list below follows the
		' same order, so both lists must change together when a column is added.
		strSql.Append("valorminimo")
		strSql.Append(", ")
		strSql.Append("valormaximo")
		strSql.Append(", ")
		strSql.Append("textocomplementar")
		strSql.Append(", ")
		strSql.Append("idademinimadias")
		strSql.Append(", ")
		strSql.Append("idademaximadias")
		strSql.Append(", ")
		strSql.Append("destaquevermelho")
		strSql.Append(") ")
		strSql.Append(" (")
		strSql.Append("select  ")
		strSql.Append("'" & pIdDestino & "'")
		strSql.Append(", ")
		strSql.Append("sexo")
		strSql.Append(", ")
		strSql.Append("idespecie")
		strSql.Append(", ")
		strSql.Append("idademinima")
		strSql.Append(", ")
		strSql.Append("undidademinima")
		strSql.Append(", ")
		strSql.Append("idademaxima")
		strSql.Append(", ")
		strSql.Append("undidademaxima")
		strSql.Append(", ")
		strSql.Append("(valorminimo*100)/" & FormatoDecimalSql(FormatNumber(totalValorMinimoMult, 2)) & "")
		strSql.Append(", ")
		strSql.Append("(valormaximo*100)/" & FormatoDecimalSql(FormatNumber(totalValorMaximoMult, 2)) & "")
		strSql.Append(", ")
		strSql.Append("''")
		strSql.Append(", ")
		strSql.Append("idademinimadias")
		strSql.Append(", ")
		strSql.Append("idademaximadias")
		strSql.Append(", ")
		strSql.Append("destaquevermelho")
		strSql.Append(" from jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" where idexamelaudopropriedade=")
		strSql.Append(pIdOrigem)
		strSql.Append(");")

		oDados.ExecutarComando(strSql.ToString)
	End Sub

	''' <summary>
	''' For each row of property pId, looks for a row with the same idademinima, idademaxima and
	''' sexo whose parent property is described as 'Tot_Percent', from any exam. It then rewrites
	''' the row's limits as percentages of that row's limits; rows with no match are left untouched.
	''' It uses the instance properties valorminimo, valormaximo and textocomplementar as working
	''' values, so their earlier contents are lost.
	''' </summary>
	Private Sub ajustaPercentual(ByVal pId As String, ByVal pIdOrigem As String)
		Dim oDados As New clsDados
		Dim dsTemp As DataSet
		dsTemp = Pesquisar("idexamelaudopropriedade", "=", pId, "")


		For i = 0 To dsTemp.Tables(0).Rows.Count - 1
			' The row values are concatenated unquoted into the WHERE clause, while the
			' description is passed already wrapped in quotes. The join inside Pesquisar4 is what
			' makes b.descricao available.
			Dim dsPercentual As DataSet = Pesquisar4("a.idademinima", "=", dsTemp.Tables(0).Rows(i)("idademinima"),
													 "a.idademaxima", "=", dsTemp.Tables(0).Rows(i)("idademaxima"),
													 "b.descricao", "=", "'Tot_Percent'",
													 "a.sexo", "=", dsTemp.Tables(0).Rows(i)("sexo"))
			If dsPercentual.Tables(0).Rows.Count > 0 Then

				textocomplementar = "0"
				valormaximo = 0
				valorminimo = 0

				' A total of 0 or less leaves the limit at 0, which avoids a division by zero.
				' Example: a row minimum of 3 against a total minimum of 12 gives 25.
				If dsPercentual.Tables(0).Rows(0)("valorminimo") > 0 Then valorminimo = (dsTemp.Tables(0).Rows(i)("valorminimo") * 100) / (dsPercentual.Tables(0).Rows(0)("valorminimo"))

				If dsPercentual.Tables(0).Rows(0)("valormaximo") > 0 Then valormaximo = (dsTemp.Tables(0).Rows(i)("valormaximo") * 100) / (dsPercentual.Tables(0).Rows(0)("valormaximo"))
				' The text is built only when the maximum is positive; for example, 25 and 30 give
				' "25 a 30". Otherwise it stays "0". CInt rounds half to even, so 2.5 becomes 2.
				If valormaximo > 0 Then textocomplementar = CInt(valorminimo) & " a " & CInt(valormaximo)

				Dim strSql As New StringBuilder
				strSql.Append("Update jalnenex.tbexameslaudospropriedadesvlref ")
				strSql.Append("set ")
				strSql.Append("textocomplementar = ")
				strSql.Append("'" & Replace(textocomplementar, "'", "") & "'")
				strSql.Append(", ")

				' Both limits are stored rounded by CInt to whole numbers, matching the text.
				Dim strDecimal As String = CInt(valorminimo).ToString
				strDecimal = FormatoDecimalSql(strDecimal)
				strSql.Append("valorminimo = ")
				strSql.Append(strDecimal)

				strSql.Append(", ")
				strDecimal = CInt(valormaximo).ToString
				strDecimal = FormatoDecimalSql(strDecimal)
				strSql.Append("valormaximo = ")
				strSql.Append(strDecimal)
				strSql.Append(" where idexamelaudopropriedadevlref = ")
				strSql.Append(dsTemp.Tables(0).Rows(i)("idexamelaudopropriedadevlref") & ";")

				oDados.ExecutarComando(strSql.ToString)
			End If

		Next
	End Sub

	''' <summary>
	''' Overwrites every column of the row whose key is idexamelaudopropriedadevlref with the
	''' current properties, recomputing the day columns as Gravar does. Load or set the key first,
	''' because the default 0 targets the row keyed 0.
	''' </summary>
	Public Sub Editar()
        Dim strSql As New StringBuilder

        strSql.Append("Update jalnenex.tbexameslaudospropriedadesvlref ")
        strSql.Append("set ")
        strSql.Append("idexamelaudopropriedade=")
        strSql.Append(midexamelaudopropriedade)
        strSql.Append(", ")
        strSql.Append("sexo=")
        strSql.Append(msexo)
        strSql.Append(", ")
        strSql.Append("idespecie=")
        strSql.Append(midespecie)
        strSql.Append(", ")
        strSql.Append("idademinima=")
        strSql.Append(midademinima)
        strSql.Append(", ")
        strSql.Append("undidademinima=")
        strSql.Append(mundidademinima)
        strSql.Append(", ")
        strSql.Append("idademaxima=")
        strSql.Append(midademaxima)
        strSql.Append(", ")
        strSql.Append("undidademaxima=")
        strSql.Append("'" & Replace(Replace(mundidademaxima, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("textocomplementar=")
        ' Unlike Gravar, this text has backslashes doubled and is not trimmed.
        strSql.Append("'" & Replace(Replace(mtextocomplementar, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        Dim strDecimal As String = mvalorminimo.ToString
        strDecimal = FormatoDecimalSql(strDecimal)
        strSql.Append("valorminimo=")
        strSql.Append(strDecimal)
        strSql.Append(", ")
        strDecimal = mvalormaximo.ToString
        strDecimal = FormatoDecimalSql(strDecimal)
        strSql.Append("valormaximo=")
        strSql.Append(strDecimal)
        strSql.Append(", ")
        strSql.Append("idademinimadias=")
        strSql.Append(idadedias(midademinima, mundidademinima))
        strSql.Append(", ")
        strSql.Append("idademaximadias=")
        strSql.Append(idadedias(midademaxima, mundidademaxima))
        strSql.Append(", ")
        strSql.Append("destaquevermelho=")
        strSql.Append(formatoBoleano(Not mdestaquevermelho = 0))
		strSql.Append(" where idexamelaudopropriedadevlref=")
		strSql.Append(midexamelaudopropriedadevlref & ";")
		Dim oDados As New clsDados
		oDados.ExecutarComando(strSql.ToString)
	End Sub

	''' <summary>
	''' Deletes only the row whose key is in idexamelaudopropriedadevlref.
	''' </summary>
	Public Sub Excluir()
		Dim strSql As New StringBuilder
		strSql.Append("Delete From jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append(" where idexamelaudopropriedadevlref=")
		strSql.Append(midexamelaudopropriedadevlref & ";")
		Dim oDados As New clsDados
		oDados.ExecutarComando(strSql.ToString)
	End Sub

	''' <summary>
	''' Returns every column of the rows matching "Campo Parametro Valor", each piece inserted as
	''' raw SQL. Parametro is the operator, and Valor must already carry quotes for text. Example:
	''' Pesquisar("sexo", "=", "2", "") gives where sexo = 2.
	''' </summary>
	Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
		Dim strSql As New StringBuilder
		strSql.Append("Select * From jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append("where " & Campo & " ")
		strSql.Append(Parametro & " ")
		strSql.Append(Valor)
		Dim strSQLAuxiliar As String = strSql.ToString
		Dim dsAuxiliar As DataSet
		Dim oDados As New clsDados
		dsAuxiliar = oDados.RetornarDataSet(strSql.ToString)
		Return dsAuxiliar
	End Function

	''' <summary>
	''' Uses the same filter as Pesquisar, limited to rows whose destaquevermelho is non-zero.
	''' </summary>
	Public Function PesquisarvValidacao(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("Select * From jalnenex.tbexameslaudospropriedadesvlref ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
		strSql.Append(" and destaquevermelho <> 0;")
		Dim strSQLAuxiliar As String = strSql.ToString
        Dim dsAuxiliar As DataSet
        Dim oDados As New clsDados
        dsAuxiliar = oDados.RetornarDataSet(strSql.ToString)
        Return dsAuxiliar
    End Function

    ''' <summary>
    ''' Joins to tbexameslaudospropriedades as b so conditions can test the parent property. Both
    ''' tables have idexamelaudopropriedade, so field names should carry the a. or b. prefix to stay
    ''' unambiguous. Only a's columns are returned, and the conditions are combined with AND.
    ''' </summary>
    Public Function Pesquisar2(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String _
                               , ByVal Campo2 As String, ByVal parametro2 As String, ByVal valor2 As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("Select a.* From jalnenex.tbexameslaudospropriedadesvlref a inner join jalnenex.tbexameslaudospropriedades b on a.idexamelaudopropriedade = b.idexamelaudopropriedade ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        strSql.Append(" and " & Campo2 & " ")
        strSql.Append(parametro2 & " ")
        strSql.Append(valor2)
        Dim strSQLAuxiliar As String = strSql.ToString
        Dim dsAuxiliar As DataSet
        Dim oDados As New clsDados
        dsAuxiliar = oDados.RetornarDataSet(strSQLAuxiliar)
        Return dsAuxiliar
    End Function
    ''' <summary>
    ''' Three-condition form of Pesquisar2, with the same join and aliases.
    ''' </summary>
    Public Function Pesquisar3(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String _
                           , ByVal Campo2 As String, ByVal parametro2 As String, ByVal valor2 As String _
                              , ByVal Campo3 As String, ByVal parametro3 As String, ByVal valor3 As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("Select a.* From jalnenex.tbexameslaudospropriedadesvlref a inner join jalnenex.tbexameslaudospropriedades b on a.idexamelaudopropriedade = b.idexamelaudopropriedade ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        strSql.Append(" and " & Campo2 & " ")
        strSql.Append(parametro2 & " ")
        strSql.Append(valor2)
        strSql.Append(" and " & Campo3 & " ")
        strSql.Append(parametro3 & " ")
        strSql.Append(valor3)
        Dim strSQLAuxiliar As String = strSql.ToString
        Dim dsAuxiliar As DataSet
        Dim oDados As New clsDados
        dsAuxiliar = oDados.RetornarDataSet(strSQLAuxiliar)
        Return dsAuxiliar
    End Function
    ''' <summary>
    ''' Four-condition form; ajustaPercentual uses it to find the 'Tot_Percent' row.
    ''' </summary>
    Public Function Pesquisar4(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String _
                                   , ByVal Campo2 As String, ByVal parametro2 As String, ByVal valor2 As String _
                                      , ByVal Campo3 As String, ByVal parametro3 As String, ByVal valor3 As String _
                                      , ByVal Campo4 As String, ByVal parametro4 As String, ByVal valor4 As String) As DataSet
        Dim strSql As New StringBuilder
        strSql.Append("Select a.* From jalnenex.tbexameslaudospropriedadesvlref a inner join jalnenex.tbexameslaudospropriedades b on a.idexamelaudopropriedade = b.idexamelaudopropriedade ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        strSql.Append(" and " & Campo2 & " ")
        strSql.Append(parametro2 & " ")
        strSql.Append(valor2)
        strSql.Append(" and " & Campo3 & " ")
        strSql.Append(parametro3 & " ")
        strSql.Append(valor3)
        strSql.Append(" and " & Campo4 & " ")
        strSql.Append(parametro4 & " ")
        strSql.Append(valor4)
        Dim strSQLAuxiliar As String = strSql.ToString
        Dim dsAuxiliar As DataSet
        Dim oDados As New clsDados
        dsAuxiliar = oDados.RetornarDataSet(strSQLAuxiliar)
        Return dsAuxiliar
    End Function
    ''' <summary>
    ''' Builds the same query as Pesquisar.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
		Dim strSql As New StringBuilder
		strSql.Append("Select * From jalnenex.tbexameslaudospropriedadesvlref ")
		strSql.Append("where " & Campo & " ")
		strSql.Append(Parametro & " ")
		strSql.Append(Valor)
		Dim strSQLAuxiliar As String = strSql.ToString
		Dim dsAuxiliar As DataSet
		Dim oDados As New clsDados
		dsAuxiliar = oDados.RetornarDataSet(strSql.ToString)
		Return dsAuxiliar
	End Function

	''' <summary>
	''' Returns the widest line, in characters, of the reference texts for the properties of
	''' pidexamelaudo placed in column pcoluna. It returns 1 when there is no text.
	''' </summary>
	Public Function maiorTamanhoReferencia(ByVal pidexamelaudo As Integer, ByVal pcoluna As Decimal) As Integer
		Dim retorno As Integer = 1
		' The left join keeps properties without reference rows, which give a NULL text. Only the
		' row with the longest total text is examined, measured by MySQL LENGTH, which counts
		' bytes.
		Dim SQL As String = "select a.coluna, b.textocomplementar, LENGTH(b.textocomplementar) as tam from tbexameslaudospropriedades a left join tbexameslaudospropriedadesvlref b on b.idexamelaudopropriedade = a.idexamelaudopropriedade where a.idexamelaudo = " & pidexamelaudo & " and a.coluna = " & FormatoDecimalSql(pcoluna) & " order by LENGTH(b.textocomplementar) desc limit 1;"
		Dim dsTemp As DataSet
		Dim odados As New clsDados
		dsTemp = odados.RetornarDataSet(SQL)

		Dim strTextocomplementar As String = ""
		Dim tamanhoComp As Integer = 1


        ' Also overwrites the shared NumRegistros, replacing any count left by Buscar.
        NumRegistros = dsTemp.Tables(0).Rows.Count

        If NumRegistros > 0 Then
			If Not IsDBNull(dsTemp.Tables(0).Rows(0).Item("textocomplementar")) Then
				' '#' and '|' are treated as line breaks. Example: "Ate 10#Acima de 20" splits
				' into two lines, tamanhoComp becomes 2, and the result is 11, the length of the
				' longer line.
				strTextocomplementar = dsTemp.Tables(0).Rows(0).Item("textocomplementar").Replace("#", vbLf).Replace("|", vbLf)
				Dim s() As String = Split(strTextocomplementar, vbLf)
				' UBound of the split array equals the number of separators, so tamanhoComp ends
				' up as the line count.
				tamanhoComp = tamanhoComp + UBound(s)
				If tamanhoComp > 1 Then
					Dim tamanho As Integer = 0
					For j As Integer = 0 To tamanhoComp - 1
						If s(j).ToString.Length > tamanho Then tamanho = s(j).ToString.Length
					Next
					retorno = tamanho
				Else
					' Single-line text returns the database LENGTH, which for multibyte characters
					' is larger than the .NET character count.
					retorno = dsTemp.Tables(0).Rows(0).Item("tam")
				End If
			End If

		End If
		dsTemp.Dispose()
		Return retorno
	End Function

#End Region

End Class
