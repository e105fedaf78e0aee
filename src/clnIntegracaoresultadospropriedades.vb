Imports System
Imports System.Data
Imports System.Text
Imports Jalnenex.modJalnenex
''' <summary>
''' Maps one row of the integration result properties table onto private fields and moves it to and
''' from the database with SQL text built by hand. Buscar and Buscar2 load the first matching row
''' into the fields. Gravar inserts the current field values and returns the key the database
''' generated. Editar and Excluir act on the row whose key is in idintegracaoresultadopropriedade,
''' so that field must be filled first, for example by Buscar. BuscarCod, Pesquisar, PesquisarLinhas
''' and PesquisarExameLaudo only read and leave the fields alone, and each method opens its own
''' clsDados to run its statement.
''' </summary>
Public Class clnIntegracaoresultadospropriedades
    ''' <summary>
    ''' Primary key of the mapped row. Gravar leaves it out so the database can assign it, while
    ''' Editar and Excluir use it as their only WHERE condition.
    ''' </summary>
    Private midintegracaoresultadopropriedade As Integer
    Private midintegracaoresultado As Integer
    Private midexamelaudopropriedade As Integer
    Private mnomeorigem As String
    ''' <summary>
    ''' PesquisarExameLaudo shows 0 in this field and in morientacaodado as 'Linha' and any other
    ''' value as 'Coluna', so 0 and non-zero are the meaningful cases.
    ''' </summary>
    Private morientacaoorigem As Integer
    Private morientacaodado As Integer
    Private mlocaldado As Integer
    ''' <summary>
    ''' Written without quotes after FormatoDecimalSql reformats its ToString text, so its SQL form
    ''' depends on that helper rather than on the current culture alone.
    ''' </summary>
    Private mfatormultiplicacao As Decimal
    Private mcampoidentificacaoexame As String
    ''' <summary>
    ''' This field and the three after it are plain integers that Gravar and Editar write unquoted,
    ''' exactly as they are stored.
    ''' </summary>
    Private mincremcolunaposnome_resultado As Integer
    Private mincremcolunaposnome_unidade As Integer
    Private mincremcolunaposnome_referencia As Integer
    Private mincremcolunaposnome_metodo As Integer
    ''' <summary>
    ''' Row count of the last Buscar or Buscar2 query. Callers must test it for a value above 0,
    ''' because when nothing matches the other fields are not cleared and still hold whatever they
    ''' held before.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idintegracaoresultadopropriedade() As Integer
        Get
            idintegracaoresultadopropriedade = midintegracaoresultadopropriedade
        End Get
        Set(ByVal Value As Integer)
            midintegracaoresultadopropriedade = Value
        End Set
    End Property
    Public Property idintegracaoresultado() As Integer
        Get
            idintegracaoresultado = midintegracaoresultado
        End Get
        Set(ByVal Value As Integer)
            midintegracaoresultado = Value
        End Set
    End Property
    Public Property idexamelaudopropriedade() As Integer
        Get
            idexamelaudopropriedade = midexamelaudopropriedade
        End Get
        Set(ByVal Value As Integer)
            midexamelaudopropriedade = Value
        End Set
    End Property
    Public Property nomeorigem() As String
        Get
            nomeorigem = mnomeorigem
        End Get
        Set(ByVal Value As String)
            mnomeorigem = Value
        End Set
    End Property
    Public Property orientacaoorigem() As Integer
        Get
            orientacaoorigem = morientacaoorigem
        End Get
        Set(ByVal Value As Integer)
            morientacaoorigem = Value
        End Set
    End Property
    Public Property orientacaodado() As Integer
        Get
            orientacaodado = morientacaodado
        End Get
        Set(ByVal Value As Integer)
            morientacaodado = Value
        End Set
    End Property
    Public Property localdado() As Integer
        Get
            localdado = mlocaldado
        End Get
        Set(ByVal Value As Integer)
            mlocaldado = Value
        End Set
    End Property
    Public Property fatormultiplicacao() As Decimal
        Get
            fatormultiplicacao = mfatormultiplicacao
        End Get
        Set(ByVal Value As Decimal)
            mfatormultiplicacao = Value
        End Set
    End Property
    Public Property campoidentificacaoexame() As String
        Get
            campoidentificacaoexame = mcampoidentificacaoexame
        End Get
        Set(ByVal Value As String)
            mcampoidentificacaoexame = Value
        End Set
    End Property
    Public Property incremcolunaposnome_resultado() As Integer
        Get
            incremcolunaposnome_resultado = mincremcolunaposnome_resultado
        End Get
        Set(ByVal Value As Integer)
            mincremcolunaposnome_resultado = Value
        End Set
    End Property
    Public Property incremcolunaposnome_unidade() As Integer
        Get
            incremcolunaposnome_unidade = mincremcolunaposnome_unidade
        End Get
        Set(ByVal Value As Integer)
            mincremcolunaposnome_unidade = Value
        End Set
    End Property
    Public Property incremcolunaposnome_referencia() As Integer
        Get
            incremcolunaposnome_referencia = mincremcolunaposnome_referencia
        End Get
        Set(ByVal Value As Integer)
            mincremcolunaposnome_referencia = Value
        End Set
    End Property
    Public Property incremcolunaposnome_metodo() As Integer
        Get
            incremcolunaposnome_metodo = mincremcolunaposnome_metodo
        End Get
        Set(ByVal Value As Integer)
            mincremcolunaposnome_metodo = Value
        End Set
    End Property
    Public Property NumRegistros As Double
        Get
            NumRegistros = mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the highest existing key by sorting it descending with limit 1. A result of 0 from
    ''' RetornarIdNumerico is turned into 1, so this never returns 0. With keys 3, 8 and 57 it
    ''' returns 57, the current maximum, not the next free value.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Sql As String
        Dim db As New clsDados
        Dim Resp As Integer
        Sql = "Select idintegracaoresultadopropriedade" & _
          " From jalnenex.tbintegracaoresultadospropriedades order by idintegracaoresultadopropriedade desc limit 1"
        Resp = db.RetornarIdNumerico(Sql)
        If Resp = 0 Then
            Resp = 1
        End If
        Return Resp
    End Function
    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar. Campo goes into the SQL
    ''' unquoted, so it must be a real column name. Passing Nothing fails at GetType before any
    ''' query runs.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim Tipo As Type
        Tipo = ValorAProcurar.GetType()
        ' Only a String or Char runtime type gets quotes and EscapaTextoSQL. Buscar("nomeorigem",
        ' "Glicose") gives "Where nomeorigem='Glicose'", while Buscar("idintegracaoresultado", 12)
        ' gives "Where idintegracaoresultado=12" from the value's own string form.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbintegracaoresultadospropriedades Where " & Campo & "=" & "'" & EscapaTextoSQL(ValorAProcurar) & "'"
        Else
            Sql = "Select * From jalnenex.tbintegracaoresultadospropriedades Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Resultado As DataSet
        Dim dbt As New clsDados
        Resultado = dbt.RetornarDataSet(Sql)
        ' Set before the check so callers can tell a miss from a hit. If several rows match, only
        ' Rows(0) is copied and NumRegistros still reports the full count.
        NumRegistros = Resultado.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is tested for DBNull before it is copied. A NULL column leaves its field
            ' at the old value instead of resetting it. The Object-to-field assignments depend on
            ' implicit conversion, as Option Strict is off here.
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")) Then
                Me.idintegracaoresultadopropriedade = Resultado.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idintegracaoresultado")) Then
                Me.idintegracaoresultado = Resultado.Tables(0).Rows(0).Item("idintegracaoresultado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                Me.idexamelaudopropriedade = Resultado.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("nomeorigem")) Then
                Me.nomeorigem = Resultado.Tables(0).Rows(0).Item("nomeorigem")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("orientacaoorigem")) Then
                Me.orientacaoorigem = Resultado.Tables(0).Rows(0).Item("orientacaoorigem")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("orientacaodado")) Then
                Me.orientacaodado = Resultado.Tables(0).Rows(0).Item("orientacaodado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("localdado")) Then
                Me.localdado = Resultado.Tables(0).Rows(0).Item("localdado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("fatormultiplicacao")) Then
                Me.fatormultiplicacao = Resultado.Tables(0).Rows(0).Item("fatormultiplicacao")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("campoidentificacaoexame")) Then
                Me.campoidentificacaoexame = Resultado.Tables(0).Rows(0).Item("campoidentificacaoexame")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_resultado")) Then
                Me.incremcolunaposnome_resultado = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_resultado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_unidade")) Then
                Me.incremcolunaposnome_unidade = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_unidade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_referencia")) Then
                Me.incremcolunaposnome_referencia = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_referencia")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_metodo")) Then
                Me.incremcolunaposnome_metodo = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_metodo")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as Buscar, but adds a second condition on the primary key, so a row matches only when
    ''' both hold. pIdPk is appended as raw text: Buscar2("idintegracaoresultado", 3, "15") builds
    ''' "Where idintegracaoresultado=3  and idintegracaoresultadopropriedade = 15 ".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim Sql As String
        Dim Tipo As Type
        Tipo = ValorAProcurar.GetType()
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbintegracaoresultadospropriedades Where " & Campo & "=" & "'" & EscapaTextoSQL(ValorAProcurar) & "'" & " and idintegracaoresultadopropriedade = " & pIdPk & " "
        Else
            Sql = "Select * From jalnenex.tbintegracaoresultadospropriedades Where " & Campo & "=" & ValorAProcurar & " " & " and idintegracaoresultadopropriedade = " & pIdPk & " "
        End If
        Dim Resultado As DataSet
        Dim dbt As New clsDados
        Resultado = dbt.RetornarDataSet(Sql)
        ' As in Buscar, a count of 0 leaves every field unchanged.
        NumRegistros = Resultado.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")) Then
                Me.idintegracaoresultadopropriedade = Resultado.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idintegracaoresultado")) Then
                Me.idintegracaoresultado = Resultado.Tables(0).Rows(0).Item("idintegracaoresultado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                Me.idexamelaudopropriedade = Resultado.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("nomeorigem")) Then
                Me.nomeorigem = Resultado.Tables(0).Rows(0).Item("nomeorigem")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("orientacaoorigem")) Then
                Me.orientacaoorigem = Resultado.Tables(0).Rows(0).Item("orientacaoorigem")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("orientacaodado")) Then
                Me.orientacaodado = Resultado.Tables(0).Rows(0).Item("orientacaodado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("localdado")) Then
                Me.localdado = Resultado.Tables(0).Rows(0).Item("localdado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("fatormultiplicacao")) Then
                Me.fatormultiplicacao = Resultado.Tables(0).Rows(0).Item("fatormultiplicacao")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("campoidentificacaoexame")) Then
                Me.campoidentificacaoexame = Resultado.Tables(0).Rows(0).Item("campoidentificacaoexame")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_resultado")) Then
                Me.incremcolunaposnome_resultado = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_resultado")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_unidade")) Then
                Me.incremcolunaposnome_unidade = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_unidade")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_referencia")) Then
                Me.incremcolunaposnome_referencia = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_referencia")
            End If
            If Not IsDBNull(Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_metodo")) Then
                Me.incremcolunaposnome_metodo = Resultado.Tables(0).Rows(0).Item("incremcolunaposnome_metodo")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts every field except the key and returns the key the database generated. The key field
    ''' itself is not updated, so a caller that wants Editar or Excluir to act on the new row must
    ''' store the returned value in idintegracaoresultadopropriedade.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim Sql As New StringBuilder
        Sql.Append("insert into jalnenex.tbintegracaoresultadospropriedades ")
        Sql.Append(" (")
        Sql.Append("idintegracaoresultado")
        Sql.Append(", ")
        Sql.Append("idexamelaudopropriedade")
        Sql.Append(", ")
        Sql.Append("nomeorigem")
        Sql.Append(", ")
        Sql.Append("orientacaoorigem")
        Sql.Append(", ")
        Sql.Append("orientacaodado")
        Sql.Append(", ")
        Sql.Append("localdado")
        Sql.Append(", ")
        Sql.Append("fatormultiplicacao")
        Sql.Append(", ")
        Sql.Append("campoidentificacaoexame")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_resultado")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_unidade")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_referencia")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_metodo")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append("" & midintegracaoresultado & "")
        Sql.Append(", ")
        Sql.Append("" & midexamelaudopropriedade & "")
        Sql.Append(", ")
        ' Text values have backslashes doubled and single quotes deleted, not escaped. So
        ' "C:\dados" is stored as C:\dados after MySQL string parsing, but "D'Avila" is stored as
        ' "DAvila".
        Sql.Append("'" & Replace(Replace(mnomeorigem, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("" & morientacaoorigem & "")
        Sql.Append(", ")
        Sql.Append("" & morientacaodado & "")
        Sql.Append(", ")
        Sql.Append("" & mlocaldado & "")
        Dim tmpfatormultiplicacao As String
        ' Decimal.ToString follows the current culture, so the text goes through FormatoDecimalSql
        ' before being placed unquoted among comma-separated VALUES. There, a comma decimal
        ' separator such as "1,5" would read as two values.
        tmpfatormultiplicacao = mfatormultiplicacao.ToString
        tmpfatormultiplicacao = FormatoDecimalSql(tmpfatormultiplicacao)
        Sql.Append(", ")
        Sql.Append("" & tmpfatormultiplicacao & "")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mcampoidentificacaoexame, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("" & mincremcolunaposnome_resultado & "")
        Sql.Append(", ")
        Sql.Append("" & mincremcolunaposnome_unidade & "")
        Sql.Append(", ")
        Sql.Append("" & mincremcolunaposnome_referencia & "")
        Sql.Append(", ")
        Sql.Append("" & mincremcolunaposnome_metodo & "")
        Sql.Append(");")
        Dim db As New clsDados
        db.ExecutarComando(Sql.ToString)
        Dim Resultado As DataSet
        ' last_insert_id() is read on the same clsDados instance that ran the insert. In MySQL
        ' this value is per connection, so it reflects this insert only if that instance uses one
        ' connection for both calls.
        Resultado = db.RetornarDataSet("Select last_insert_id()")
        ' Reads the first column of the first row and converts it implicitly to Integer for the
        ' return value.
        Gravar = Resultado.Tables(0).Rows(0).Item(0)
        Resultado = Nothing
    End Function
    ''' <summary>
    ''' Overwrites every non-key column with the current field values, using the same quote and
    ''' backslash handling and the same decimal formatting as Gravar. Fields never loaded are
    ''' written as 0 or empty. On a new instance the key is 0, so the WHERE clause targets key 0.
    ''' </summary>
    Public Sub Editar()
        Dim Sql As New StringBuilder
        Sql.Append("Update jalnenex.tbintegracaoresultadospropriedades ")
        Sql.Append("set ")
        Sql.Append("idintegracaoresultado=")
        Sql.Append("" & midintegracaoresultado & "")
        Sql.Append(", ")
        Sql.Append("idexamelaudopropriedade=")
        Sql.Append("" & midexamelaudopropriedade & "")
        Sql.Append(", ")
        Sql.Append("nomeorigem=")
        Sql.Append("'" & Replace(Replace(mnomeorigem, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("orientacaoorigem=")
        Sql.Append("" & morientacaoorigem & "")
        Sql.Append(", ")
        Sql.Append("orientacaodado=")
        Sql.Append("" & morientacaodado & "")
        Sql.Append(", ")
        Sql.Append("localdado=")
        Sql.Append("" & mlocaldado & "")
        Dim tmpfatormultiplicacao As String
        tmpfatormultiplicacao = mfatormultiplicacao.ToString
        tmpfatormultiplicacao = FormatoDecimalSql(tmpfatormultiplicacao)
        Sql.Append(", ")
        Sql.Append("fatormultiplicacao=")
        Sql.Append("" & tmpfatormultiplicacao & "")
        Sql.Append(", ")
        Sql.Append("campoidentificacaoexame=")
        Sql.Append("'" & Replace(Replace(mcampoidentificacaoexame, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_resultado=")
        Sql.Append("" & mincremcolunaposnome_resultado & "")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_unidade=")
        Sql.Append("" & mincremcolunaposnome_unidade & "")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_referencia=")
        Sql.Append("" & mincremcolunaposnome_referencia & "")
        Sql.Append(", ")
        Sql.Append("incremcolunaposnome_metodo=")
        Sql.Append("" & mincremcolunaposnome_metodo & "")
        ' The row is chosen by the key field alone, so the key must come from Buscar, Buscar2 or a
        ' value stored after Gravar.
        Sql.Append(" where idintegracaoresultadopropriedade=")
        Sql.Append("" & midintegracaoresultadopropriedade & ";")
        Dim db As New clsDados
        db.ExecutarComando(Sql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes by the key field only. No other field is checked, and no row count is returned.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New StringBuilder
        Sql.Append("Delete From jalnenex.tbintegracaoresultadospropriedades ")
        Sql.Append(" where idintegracaoresultadopropriedade=")
        Sql.Append("" & midintegracaoresultadopropriedade & ";")
        Dim db As New clsDados
        db.ExecutarComando(Sql.ToString)
    End Sub
    ''' <summary>
    ''' Concatenates Campo, Parametro and Valor with spaces, so the caller supplies the operator and
    ''' any quoting. Pesquisar("nomeorigem", "like", "'%GLI%'", "") builds "where nomeorigem like
    ''' '%GLI%'", and a Valor without quotes is read as SQL, not as text.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("Select * From jalnenex.tbintegracaoresultadospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim QuerySql As String
        QuerySql = Sql.ToString
        Dim Resultado As DataSet
        Dim db As New clsDados
        Resultado = db.RetornarDataSet(QuerySql)
        Return Resultado
    End Function
    ''' <summary>
    ''' Works in two queries. First it collects the property ids of exam layout pidexamelaudo whose
    ''' tipo is 1. Then it lists the integration mappings that point at those ids, joined with each
    ''' property's description and its integration's description.
    ''' </summary>
    Public Function PesquisarExameLaudo(ByVal pidexamelaudo As String) As DataSet
        Dim db = New clsDados
        Dim dsvalores As DataSet = db.RetornarDataSet("select idexamelaudopropriedade from jalnenex.tbexameslaudospropriedades a where idexamelaudo = " & pidexamelaudo & " and tipo = 1;")
        Dim sqlvalores As Text.StringBuilder = New Text.StringBuilder
        ' Builds the IN list with a separator between items only. Rows 4, 7 and 9 give "4, 7, 9",
        ' and a single row 4 gives "4".
        For i As Integer = 0 To dsvalores.Tables(0).Rows.Count - 1
            sqlvalores.Append(dsvalores.Tables(0).Rows(i).Item(0))
            If i < dsvalores.Tables(0).Rows.Count - 1 Then
                sqlvalores.Append(", ")
            End If
        Next
        ' With no matching properties, the IN list would be empty, which is a SQL syntax error.
        ' The fixed number keeps the statement valid and returns nothing as long as no property
        ' has that id.
        If dsvalores.Tables(0).Rows.Count = 0 Then
            sqlvalores.Append("9999998")
        End If

        Dim Sql As New StringBuilder
        ' The CASE expressions turn 0 into 'Linha' and everything else, NULL included, into
        ' 'Coluna'. relacao is built with concat, which yields NULL in MySQL when nomeorigem or
        ' the description is NULL.
        Sql.Append("Select c.descricao as integracao, a.idintegracaoresultadopropriedade, a.idintegracaoresultado, a.idexamelaudopropriedade, a.localdado, a.fatormultiplicacao, b.descricao as propriedadedestino, ")
        Sql.Append("a.nomeorigem, case orientacaoorigem when 0 then 'Linha' else 'Coluna' end as orientacaoorigem, ")
        Sql.Append("case a.orientacaodado when 0 then 'Linha' else 'Coluna' end as orientacaodado, a.localdado, ")
        Sql.Append("concat(a.nomeorigem,' = ', b.descricao) as relacao, a.campoidentificacaoexame, a.incremcolunaposnome_resultado, ")
        ' Inner joins drop any mapping whose property or integration row no longer exists, so the
        ' result can have fewer rows than the mapping table holds for these ids.
        Sql.Append("a.incremcolunaposnome_unidade, a.incremcolunaposnome_referencia, a.incremcolunaposnome_metodo From jalnenex.tbintegracaoresultadospropriedades a inner join jalnenex.tbexameslaudospropriedades b on b.idexamelaudopropriedade = a.idexamelaudopropriedade ")
        Sql.Append(" inner join jalnenex.tbintegracaoresultados c on c.idintegracaoresultado = a.idintegracaoresultado ")
        Sql.Append("where a.idexamelaudopropriedade in(" & sqlvalores.ToString & ") ;")
        Dim QuerySql As String
        QuerySql = Sql.ToString
        Dim Resultado As DataSet
        Resultado = db.RetornarDataSet(QuerySql)
        Return Resultado
    End Function

    ''' <summary>
    ''' Same filter text as Pesquisar plus a limit. With no ORDER BY, which rows fill the limit is
    ''' left to the database. PesquisarLinhas("idintegracaoresultado", "=", "3", "", 50) ends with
    ''' "= 3 limit 50 ".
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("Select * From jalnenex.tbintegracaoresultadospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Sql.Append(" limit " & pLinhas & " ")
        Dim QuerySql As String
        QuerySql = Sql.ToString
        Dim Resultado As DataSet
        Dim db As New clsDados
        Resultado = db.RetornarDataSet(QuerySql)
        Return Resultado
    End Function
End Class
