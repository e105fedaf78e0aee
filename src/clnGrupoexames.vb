''' <summary>
''' Holds one exam-group row and maps it to jalnenex.tbgrupoexames through SQL strings run by
''' clsDados. Buscar and Buscar2 copy the first matching row into the fields and NumRegistros, and
''' Buscar2 also requires a given key. Editar and Excluir then use midgrupoexame to target that row.
''' Gravar inserts descricao and datacriacao and returns the generated key. Pesquisar and
''' PesquisarLinhas return DataSets for caller-built conditions, and PesquisarLinhas caps the row
''' count.
''' </summary>
Public Class clnGrupoexames
    Private midgrupoexame As Integer
    Private mdescricao As String
    Private mdatacriacao As DateTime
    Private mNumRegistros As Double

    Public Property idgrupoexame() As Integer
        Get
            Return midgrupoexame
        End Get
        Set(ByVal value As Integer)
            midgrupoexame = value
        End Set
    End Property

    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property datacriacao() As DateTime
        Get
            Return mdatacriacao
        End Get
        Set(ByVal value As DateTime)
            mdatacriacao = value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Gives the highest idgrupoexame present, not the next one; 1 is returned only when the lookup
    ''' yields 0, as with an empty table.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSql As String
        xSql = "Select idgrupoexame From jalnenex.tbgrupoexames order by idgrupoexame desc limit 1"
        Dim cDados As New clsDados
        Dim xcodigo As Integer = cDados.RetornarIdNumerico(xSql)
        If xcodigo = 0 Then
            xcodigo = 1
        End If
        Return xcodigo
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim xSql As String
        Dim XTipo As Type

        ' GetType throws if ValorAProcurar is Nothing; String and Char values are quoted after
        ' passing through EscapaTextoSQL, and all other values are appended as their text.
        XTipo = ValorAProcurar.GetType()
        If XTipo.ToString = "System.String" Or XTipo.ToString = "System.Char" Then
            xSql = "Select * From jalnenex.tbgrupoexames Where " & Campo & "='" & EscapaTextoSQL(ValorAProcurar.ToString) & "'"
        Else
            xSql = "Select * From jalnenex.tbgrupoexames Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim oDs As DataSet
        Dim cDados As New clsDados
        oDs = cDados.RetornarDataSet(xSql)

        NumRegistros = oDs.Tables(0).Rows.Count

        ' Only row 0 is read; a field whose column is NULL, or every field when no row matched,
        ' keeps its earlier value.
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexame")) Then
                idgrupoexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then
                descricao = CType(oDs.Tables(0).Rows(0).Item("descricao"), String)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("datacriacao")) Then
                ' The column is turned to text and parsed back, and datacriacao changes only when
                ' that text is a valid date.
                If IsDate(oDs.Tables(0).Rows(0).Item("datacriacao").ToString) Then
                    datacriacao = CType(oDs.Tables(0).Rows(0).Item("datacriacao").ToString, Date)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like Buscar but also requires idgrupoexame = pIdPk, which is pasted in as text and so
    ''' must be a numeric literal; descricao, Rotina and 5 match only row 5, and only if its
    ''' descricao is Rotina.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)

        Dim xSql As String
        Dim XTipo As Type

        XTipo = ValorAProcurar.GetType()
        If XTipo.ToString = "System.String" Or XTipo.ToString = "System.Char" Then
            xSql = "Select * From jalnenex.tbgrupoexames Where " & Campo & "='" & EscapaTextoSQL(ValorAProcurar.ToString) & "' and idgrupoexame = " & pIdPk & " "
        Else
            xSql = "Select * From jalnenex.tbgrupoexames Where " & Campo & "=" & ValorAProcurar & "  and idgrupoexame = " & pIdPk & " "
        End If

        Dim oDs As DataSet
        Dim cDados As New clsDados
        oDs = cDados.RetornarDataSet(xSql)

        NumRegistros = oDs.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexame")) Then
                idgrupoexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then
                descricao = CType(oDs.Tables(0).Rows(0).Item("descricao"), String)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("datacriacao")) Then
                If IsDate(oDs.Tables(0).Rows(0).Item("datacriacao").ToString) Then
                    datacriacao = CType(oDs.Tables(0).Rows(0).Item("datacriacao").ToString, Date)
                End If
            End If

        End If

    End Sub

    Public Function Gravar() As Integer
        Dim xSql As New Text.StringBuilder
        xSql.Append("insert into jalnenex.tbgrupoexames ")
        xSql.Append(" (")
        xSql.Append("descricao")
        xSql.Append(", ")
        xSql.Append("datacriacao")
        xSql.Append(") ")
        xSql.Append(" VALUES (")
        ' Backslashes are doubled for the string literal and single quotes removed, so the stored
        ' description has no apostrophes.
        xSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSql.Append(", ")
        xSql.Append("" & FormatoDataSql(mdatacriacao) & "")
        xSql.Append(");")
        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)
        Dim oDs As DataSet
        oDs = cDados.RetornarDataSet("Select last_insert_id()")
        Dim xCodigo As Integer
        xCodigo = oDs.Tables(0).Rows(0).Item(0)
        oDs = Nothing
        Return xCodigo

    End Function

    ''' <summary>
    ''' Overwrites both columns of the row whose key is in midgrupoexame, so that field must be
    ''' loaded or set before the call.
    ''' </summary>
    Public Sub Editar()

        Dim xSql As New Text.StringBuilder
        xSql.Append("Update jalnenex.tbgrupoexames ")
        xSql.Append("set ")
        xSql.Append("descricao=")
        xSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSql.Append(", ")
        xSql.Append("datacriacao=")
        xSql.Append(FormatoDataSql(mdatacriacao))

        xSql.Append(" where idgrupoexame=")
        xSql.Append(midgrupoexame & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    Public Sub Excluir()
        Dim xSql As New Text.StringBuilder
        xSql.Append("Delete From jalnenex.tbgrupoexames ")
        xSql.Append(" where idgrupoexame=")
        xSql.Append(midgrupoexame & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    ''' <summary>
    ''' Valor is appended verbatim after the operator, so text needs its quotes, while numbers do
    ''' not: idgrupoexame, &gt;, 10 gives where idgrupoexame &gt; 10.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet

        Dim xSql As New Text.StringBuilder
        xSql.Append("Select * From jalnenex.tbgrupoexames ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")
        xSql.Append(Valor)

        Dim sqlRetorno As String
        sqlRetorno = xSql.ToString
        Dim oDataSet As DataSet
        Dim cdados As New clsDados
        oDataSet = cdados.RetornarDataSet(sqlRetorno)

        Return oDataSet
    End Function

    ''' <summary>
    ''' Adds LIMIT pLinhas to the same query; 20 returns at most 20 rows, and with no ORDER BY the
    ''' database chooses which ones.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String, pLinhas As Integer) As DataSet

        Dim xSql As New Text.StringBuilder
        xSql.Append("Select * From jalnenex.tbgrupoexames ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")
        xSql.Append(Valor)
        xSql.Append(" limit " & pLinhas & " ")

        Dim sqlRetorno As String
        sqlRetorno = xSql.ToString
        Dim oDataSet As DataSet
        Dim cdados As New clsDados
        oDataSet = cdados.RetornarDataSet(sqlRetorno)

        Return oDataSet
    End Function
End Class
