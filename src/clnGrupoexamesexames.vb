''' <summary>
''' Holds one link row between an exam and an exam group and maps it to jalnenex.tbgrupoexamesexames
''' through SQL run by clsDados. Buscar and Buscar2 load the first matching row into the three key
''' fields and set NumRegistros. Editar and Excluir then target the row by midgrupoexameexame.
''' Gravar inserts idexame and idgrupoexame and returns the generated key. Pesquisar returns links
''' joined with each exam's descricao, and PesquisarLinhas returns plain link rows capped at a
''' count.
''' </summary>
Public Class clnGrupoexamesexames
    Private midgrupoexameexame As Integer
    Private midexame As Integer
    Private midgrupoexame As Integer
    Private mNumRegistros As Double

    Public Property idgrupoexameexame() As Integer
        Get
            Return midgrupoexameexame
        End Get
        Set(ByVal value As Integer)
            midgrupoexameexame = value
        End Set
    End Property

    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal value As Integer)
            midexame = value
        End Set
    End Property

    Public Property idgrupoexame() As Integer
        Get
            Return midgrupoexame
        End Get
        Set(ByVal value As Integer)
            midgrupoexame = value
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
    ''' Returns the highest link key present, not the next one; 1 is returned only when the lookup
    ''' yields 0, as with an empty table.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSql As String
        xSql = "Select idgrupoexameexame From jalnenex.tbgrupoexamesexames order by idgrupoexameexame desc limit 1"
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

        ' ValorAProcurar must not be Nothing; String and Char values are quoted, and anything else
        ' is appended as its text.
        XTipo = ValorAProcurar.GetType()
        If XTipo.ToString = "System.String" Or XTipo.ToString = "System.Char" Then
            ' Backslashes and single quotes are both doubled, so O'Neil becomes 'O''Neil' and
            ' matches the text as written.
            xSql = "Select * From jalnenex.tbgrupoexamesexames Where " & Campo & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Else
            xSql = "Select * From jalnenex.tbgrupoexamesexames Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim oDs As DataSet
        Dim cDados As New clsDados
        oDs = cDados.RetornarDataSet(xSql)

        NumRegistros = oDs.Tables(0).Rows.Count

        ' Only the first row is used; a NULL column or an empty result leaves the earlier field
        ' values in place.
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexameexame")) Then
                idgrupoexameexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexameexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idexame")) Then
                idexame = CType(oDs.Tables(0).Rows(0).Item("idexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexame")) Then
                idgrupoexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexame"), Integer)
            End If

        End If

    End Sub

    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)

        Dim xSql As String
        Dim XTipo As Type

        XTipo = ValorAProcurar.GetType()
        If XTipo.ToString = "System.String" Or XTipo.ToString = "System.Char" Then
            ' Text is sent as the @valor parameter instead of being written into the SQL; pIdPk is
            ' still pasted in and must be numeric, e.g. idexame, 12, 3 checks that row 3 links
            ' exam 12.
            xSql = "Select * From jalnenex.tbgrupoexamesexames Where " & Campo & "=@valor and idgrupoexameexame = " & pIdPk & " "
        Else
            xSql = "Select * From jalnenex.tbgrupoexamesexames Where " & Campo & "=" & ValorAProcurar & "  and idgrupoexameexame = " & pIdPk & " "
        End If

        Dim oDs As DataSet
        Dim cDados As New clsDados
        ' The parameter value is the value's ToString text.
        oDs = cDados.RetornarDataSet(xSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = oDs.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexameexame")) Then
                idgrupoexameexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexameexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idexame")) Then
                idexame = CType(oDs.Tables(0).Rows(0).Item("idexame"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupoexame")) Then
                idgrupoexame = CType(oDs.Tables(0).Rows(0).Item("idgrupoexame"), Integer)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Both ids are written as plain numbers, so fields never set go in as 0; the new key comes
    ''' from last_insert_id() queried right after the insert.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim xSql As New Text.StringBuilder
        xSql.Append("insert into jalnenex.tbgrupoexamesexames ")
        xSql.Append(" (")
        xSql.Append("idexame")
        xSql.Append(", ")
        xSql.Append("idgrupoexame")
        xSql.Append(") ")
        xSql.Append(" VALUES (")
        xSql.Append("" & midexame & "")
        xSql.Append(", ")
        xSql.Append("" & midgrupoexame & "")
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
    ''' Points the link whose key is in midgrupoexameexame at the current idexame and idgrupoexame;
    ''' that key must be set first.
    ''' </summary>
    Public Sub Editar()

        Dim xSql As New Text.StringBuilder
        xSql.Append("Update jalnenex.tbgrupoexamesexames ")
        xSql.Append("set ")
        xSql.Append("idexame=")
        xSql.Append("" & midexame & "")
        xSql.Append(", ")
        xSql.Append("idgrupoexame=")
        xSql.Append("" & midgrupoexame & "")

        xSql.Append(" where idgrupoexameexame=")
        xSql.Append(midgrupoexameexame & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    ''' <summary>
    ''' Removes only the link row; the exam and the group rows it refers to are untouched.
    ''' </summary>
    Public Sub Excluir()
        Dim xSql As New Text.StringBuilder
        xSql.Append("Delete From jalnenex.tbgrupoexamesexames ")
        xSql.Append(" where idgrupoexameexame=")
        xSql.Append(midgrupoexameexame & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    ''' <summary>
    ''' The inner join drops links whose exam is missing from tbexames and adds that exam's
    ''' descricao; idexame exists in both aliased tables, so Campo should name it with its alias,
    ''' e.g. a.idexame, =, 4.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet

        Dim xSql As New Text.StringBuilder
        xSql.Append("Select a.*, b.descricao From jalnenex.tbgrupoexamesexames a inner join jalnenex.tbexames b on a.idexame = b.idexame ")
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
    ''' Unlike Pesquisar, this reads the link table alone, so no exam descricao comes back; pLinhas
    ''' caps the number of rows.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String, pLinhas As Integer) As DataSet

        Dim xSql As New Text.StringBuilder
        xSql.Append("Select * From jalnenex.tbgrupoexamesexames ")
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
