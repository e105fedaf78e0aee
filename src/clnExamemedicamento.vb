''' <summary>
''' Holds one medication row linked to an exam report and reads and writes the tbexamemedicamento
''' table through clsDados. Buscar copies the first row matching a column value and report id into
''' the fields and records how many rows matched in NumRegistros. Gravar inserts the report id and
''' medication text. Editar and Excluir target the row by idexamemedicamento, so that id must be set
''' first, by Buscar or the property. Pesquisar and BuscarCod run queries without changing the
''' fields.
''' </summary>
Public Class clnExamemedicamento

    Private midexamemedicamento As Integer
    Private midexamelaudo As Integer
    Private mmedicamento As String

    ''' <summary>
    ''' Row count from the last Buscar call, kept as a Double; stays 0 until Buscar runs.
    ''' </summary>
    Private mNumRegistros As Double = 0
    Public Property idexamemedicamento() As Integer
        Get
            idexamemedicamento = midexamemedicamento
        End Get
        Set(ByVal Value As Integer)
            midexamemedicamento = Value
        End Set
    End Property
    Public Property idexamelaudo() As Integer
        Get
            idexamelaudo = midexamelaudo
        End Get
        Set(ByVal Value As Integer)
            midexamelaudo = Value
        End Set
    End Property
    Public Property medicamento() As String
        Get
            medicamento = mmedicamento
        End Get
        Set(ByVal Value As String)
            mmedicamento = Value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get

            NumRegistros = mNumRegistros
        End Get
        Set(Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the current highest id, not the next free one: with ids 3 and 7 stored it returns 7.
    ''' A result of 0 becomes 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strsql As String = "select idexamemedicamento from tbexamemedicamento order by idexamemedicamento desc limit 1"

        Dim iCod As Integer

        Dim bd As New clsDados()
        iCod = bd.RetornarIdNumerico(strsql)
        If iCod = 0 Then
            iCod = 1
        End If

        Return iCod

    End Function

    ''' <summary>
    ''' ValorAProcurar must not be Nothing, since GetType is called on it. Campo is placed into the
    ''' SQL as the column name exactly as given.
    ''' </summary>
    Public Sub Buscar(ByVal pidExameLaudo As Integer, ByVal Campo As String, ByVal ValorAProcurar As Object)
        'Monta a QUERY (instrução de busca) concatenando com os parâmetros

        Dim StrSql As String
        Dim TipoVar As System.Type = ValorAProcurar.GetType
        'Como parâmetro devido ao tipo de dado String e Char
        If TipoVar.ToString = "System.String" Or TipoVar.ToString = "System.Char" Then
            ' Only String and Char values go through the @valor parameter; other types are written
            ' into the SQL as text. The parameter is passed to RetornarDataSet in both cases.
            StrSql = "Select * From jalnenex.tbexamemedicamento Where " & Campo & "=@valor and idexamelaudo = " & pidExameLaudo & ""
        Else
            'Sem aspas simples pois é numérico
            StrSql = "Select * From jalnenex.tbexamemedicamento Where " & Campo & "=" & ValorAProcurar & " and idexamelaudo = " & pidExameLaudo & ""
        End If

        Dim ds As DataSet

        Dim bd As New clsDados()
        ds = bd.RetornarDataSet(StrSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))


        NumRegistros = ds.Tables(0).Rows.Count

        ' With several matches only the first row is copied. With no match, or with a NULL column,
        ' the existing field values are kept.
        If Not NumRegistros = 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamemedicamento")) Then
                Me.idexamemedicamento = ds.Tables(0).Rows(0).Item("idexamemedicamento")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamelaudo")) Then
                Me.idexamelaudo = ds.Tables(0).Rows(0).Item("idexamelaudo")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("medicamento")) Then
                Me.medicamento = ds.Tables(0).Rows(0).Item("medicamento")
            End If
        End If

    End Sub

    Public Sub Gravar()
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("insert into jalnenex.tbexamemedicamento ")
        strSql.Append(" (")
        strSql.Append("idexamelaudo")
        strSql.Append(", ")
        strSql.Append("medicamento")
        strSql.Append(") ")
        strSql.Append(" VALUES (")
        ' The report id is written unquoted as a number.
        strSql.Append("" & midexamelaudo & "")
        strSql.Append(", ")
        ' Backslashes are doubled and single quotes removed before quoting, so O'Brien\A is stored
        ' as OBrien\A.
        strSql.Append("'" & Replace(Replace(mmedicamento, "\", "\\"), "'", "") & "'")
        strSql.Append(");")

        Dim bd As New clsDados()
        bd.ExecutarComando(strSql.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites both columns of the row whose id is in midexamemedicamento. The default 0 is used
    ''' if that id was never set.
    ''' </summary>
    Public Sub Editar()
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Update jalnenex.tbexamemedicamento ")
        strSql.Append("set ")
        strSql.Append("idexamelaudo=")
        strSql.Append("" & midexamelaudo & "")
        strSql.Append(", ")
        strSql.Append("medicamento=")
        strSql.Append("'" & Replace(Replace(mmedicamento, "\", "\\"), "'", "") & "'")
        strSql.Append(" where idexamemedicamento=")
        strSql.Append(midexamemedicamento & ";")

        Dim bd As New clsDados()
        bd.ExecutarComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes only the row whose id matches midexamemedicamento.
    ''' </summary>
    Public Sub Excluir()
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Delete From jalnenex.tbexamemedicamento ")
        strSql.Append(" where idexamemedicamento=")
        strSql.Append(midexamemedicamento & ";")

        Dim bd As New clsDados()
        bd.ExecutarComando(strSql.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces. Valor must carry its own quotes:
    ''' "medicamento", "like", "'%dip%'" gives where medicamento like '%dip%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim StrSql As New System.Text.StringBuilder

        StrSql.Append("Select * From jalnenex.tbexamemedicamento ")
        StrSql.Append("where " & Campo & " ")
        StrSql.Append(Parametro & " ")
        StrSql.Append(Valor)


        Dim instrucao As String = StrSql.ToString

        'Coloca todo o resultado do SELECT na variável DS (DataSet)
        Dim ds As DataSet
        Dim bd As New clsDados()
        ds = bd.RetornarDataSet(StrSql.ToString)


        'Retorna o resultado em forma de DATASET
        Return ds


    End Function

End Class
