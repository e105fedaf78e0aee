Imports Jalnenex.clsDados
Imports System.Text

''' <summary>
''' Holds one row of the exam report exception table in memory and builds the SQL for reading,
''' inserting, updating and deleting that row through clsDados.
''' </summary>
Public Class clnExameslaudosexcecoes
    Dim midexamelaudoexecao As Integer
    Dim midexamelaudo As Integer
    Dim mmensagem As String
    Dim mformula1 As String
    Dim moperador As String
    Dim mformulacomparacao As String


    Property idexamelaudoexecao As Integer
        Get
            Return midexamelaudoexecao
        End Get
        Set(value As Integer)
            midexamelaudoexecao = value
        End Set
    End Property

    Property idexamelaudo As Integer
        Get
            Return midexamelaudo
        End Get
        Set(value As Integer)
            midexamelaudo = value
        End Set
    End Property

    Property mensagem As String
        Get
            Return mmensagem
        End Get
        Set(value As String)
            mmensagem = value
        End Set
    End Property

    Property formula1 As String
        Get
            Return mformula1
        End Get
        Set(value As String)
            mformula1 = value
        End Set
    End Property

    Property operador As String
        Get
            Return moperador
        End Get
        Set(value As String)
            moperador = value
        End Set
    End Property

    Property formulacomparacao As String
        Get
            Return mformulacomparacao
        End Get
        Set(value As String)
            mformulacomparacao = value
        End Set
    End Property

    Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Set by Buscar to the number of rows its last query returned, so callers can tell whether the
    ''' other properties were just loaded.
    ''' </summary>
    Dim mNumRegistros As Double

    Public Function BuscarCod() As Integer
        Dim aux As Integer

        ' Sorting by id in descending order and keeping one row yields the highest id present, for
        ' example 7 when the ids are 3 and 7.
        Dim SQL As String = "select idexamelaudoexecao from tbexameslaudosexcecoes order by idexamelaudoexecao desc limit 1"
        Dim Dados As New clsDados
        aux = Dados.RetornarIdNumerico(SQL)
        ' If the helper yields 0, the result becomes 1, so callers never receive 0 from this
        ' method.
        If aux = 0 Then aux = 1
        Return aux
    End Function

    Public Sub Buscar(Campo As String, ValorAProcurar As Object)

        Dim SQL As String
        ' A Nothing value throws NullReferenceException here, before any query is built.
        Dim t As Type = ValorAProcurar.GetType()

        ' Strings and chars are quoted with their single quotes removed, so O'Brien is matched as
        ' 'OBrien'. Any other type is concatenated in its string form without quotes.
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            SQL = "Select * From jalnenex.tbexameslaudosexcecoes Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            SQL = "Select * From jalnenex.tbexameslaudosexcecoes Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim dados As New clsDados
        Dim ds As DataSet

        ds = dados.RetornarDataSet(SQL)
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only the first row is copied. With no rows, or with a null column, the affected
        ' properties keep whatever values they held before this call.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamelaudoexecao")) Then idexamelaudoexecao = CInt(ds.Tables(0).Rows(0)("idexamelaudoexecao"))
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamelaudo")) Then idexamelaudo = CInt(ds.Tables(0).Rows(0)("idexamelaudo"))
            If Not IsDBNull(ds.Tables(0).Rows(0)("mensagem")) Then mensagem = CStr(ds.Tables(0).Rows(0)("mensagem"))
            If Not IsDBNull(ds.Tables(0).Rows(0)("formula1")) Then formula1 = CStr(ds.Tables(0).Rows(0)("formula1"))
            If Not IsDBNull(ds.Tables(0).Rows(0)("operador")) Then operador = CStr(ds.Tables(0).Rows(0)("operador"))
            If Not IsDBNull(ds.Tables(0).Rows(0)("formulacomparacao")) Then formulacomparacao = CStr(ds.Tables(0).Rows(0)("formulacomparacao"))
        End If

    End Sub

    ''' <summary>
    ''' idexamelaudoexecao is not in the column list, so the new row's key comes from the database
    ''' and not from this object.
    ''' </summary>
    Public Sub Gravar()
        Dim SQL As New StringBuilder
        SQL.Append("insert into jalnenex.tbexameslaudosexcecoes ")
        SQL.Append(" (")
        SQL.Append("idexamelaudo")
        SQL.Append(", ")
        SQL.Append("mensagem")
        SQL.Append(", ")
        SQL.Append("formula1")
        SQL.Append(", ")
        SQL.Append("operador")
        SQL.Append(", ")
        SQL.Append("formulacomparacao")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append("" & midexamelaudo & "")
        SQL.Append(", ")
        ' Backslashes are doubled first and single quotes dropped next, so a\b'c is written as
        ' 'a\\bc'.
        SQL.Append("'" & Replace(Replace(mmensagem, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mformula1, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(moperador, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mformulacomparacao, "\", "\\"), "'", "") & "'")
        SQL.Append(");")

        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Every column is overwritten from the current fields, so load the row with Buscar or set all
    ''' properties before calling. The row is chosen by midexamelaudoexecao.
    ''' </summary>
    Public Sub Editar()
        Dim SQL As New StringBuilder
        SQL.Append("Update jalnenex.tbexameslaudosexcecoes ")
        SQL.Append("set ")

        SQL.Append("idexamelaudo=")
        SQL.Append("" & midexamelaudo & "")
        SQL.Append(", ")
        SQL.Append("mensagem=")
        SQL.Append("'" & Replace(Replace(mmensagem, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("formula1=")
        SQL.Append("'" & Replace(Replace(mformula1, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("operador=")
        SQL.Append("'" & Replace(Replace(moperador, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("formulacomparacao=")
        SQL.Append("'" & Replace(Replace(mformulacomparacao, "\", "\\"), "'", "") & "'")

        SQL.Append(" where idexamelaudoexecao=")
        SQL.Append(midexamelaudoexecao & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose key equals the current idexamelaudoexecao, so that property must be
    ''' set first.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New StringBuilder
        SQL.Append("Delete From jalnenex.tbexameslaudosexcecoes ")
        SQL.Append(" where idexamelaudoexecao=")
        SQL.Append(midexamelaudoexecao & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim SQL As New StringBuilder
        SQL.Append("Select * From jalnenex.tbexameslaudosexcecoes ")
        ' Field, operator and value are joined with spaces. For example, idexamelaudo, = and 5
        ' give "where idexamelaudo = 5". Valor is appended as given, so text values must arrive
        ' already quoted.
        SQL.Append("where " & Campo & " ")
        SQL.Append("" & Parametro & " ")
        SQL.Append(Valor)
        Dim St As String = SQL.ToString

        Dim Dados As New clsDados
        Dim ds As DataSet
        ds = Dados.RetornarDataSet(SQL.ToString)
        Return ds
    End Function

End Class
