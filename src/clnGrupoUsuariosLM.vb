''' <summary>
''' Holds one user-group row in its fields and moves it to and from jalnenexmonitor.tbgrupousuarios
''' by building SQL text and passing it to clsDados. Buscar fills the fields and NumRegistros from
''' the first matching row. Editar and Excluir then act on the row whose key is in midgrupousuario,
''' and Gravar inserts the current descricao and observacoes under a given company. Pesquisar
''' returns a DataSet for a caller-built condition, and atribuiPermissoes copies a group's per-form
''' permissions onto one user and moves that user into the group.
''' </summary>
Public Class clnGrupoUsuariosLM
    Private midgrupousuario As Integer
    Private mdescricao As String
    Private mobservacoes As String
    Private mNumRegistros As Double

    Public Property idgrupousuario() As Integer
        Get
            Return midgrupousuario
        End Get
        Set(ByVal value As Integer)
            midgrupousuario = value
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

    Public Property observacoes() As String
        Get
            Return mobservacoes
        End Get
        Set(ByVal value As String)
            mobservacoes = value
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
    ''' Returns the largest idgrupousuario now in the table, not the next free one; 1 is returned
    ''' only when the lookup yields 0, as with an empty table.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSql As String
        xSql = "select idgrupousuario from tbgrupousuarios order by idgrupousuario desc limit 1"
        Dim cDados As New clsDados
        Dim xcodigo As Integer = cDados.RetornarIdNumerico(xSql)
        If xcodigo = 0 Then
            xcodigo = 1
        End If
        Return xcodigo
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdempresa As Integer)

        Dim xSql As String
        Dim XTipo As Type

        ' ValorAProcurar must not be Nothing, since GetType is called on it; its runtime type
        ' decides between quoted and bare SQL.
        XTipo = ValorAProcurar.GetType()
        If XTipo.ToString = "System.String" Or XTipo.ToString = "System.Char" Then
            ' Text is quoted after every single quote is removed, so O'Neil is searched as
            ' 'ONeil'; the company filter is appended in both branches.
            xSql = "Select * From jalnenexmonitor.tbgrupousuarios Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "' and idempresa = " & pIdempresa & ""
        Else
            ' Other values are written unquoted as their text, e.g. idgrupousuario and 7 with
            ' company 2 gives where idgrupousuario=7 and idempresa = 2.
            xSql = "Select * From jalnenexmonitor.tbgrupousuarios Where " & Campo & "=" & ValorAProcurar & " and idempresa = " & pIdempresa & ""
        End If

        Dim oDs As DataSet
        Dim cDados As New clsDados
        oDs = cDados.RetornarDataSet(xSql)

        NumRegistros = oDs.Tables(0).Rows.Count

        ' Only the first row is read; a NULL column, or no row at all, leaves that field with its
        ' earlier value.
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idgrupousuario")) Then
                idgrupousuario = CType(oDs.Tables(0).Rows(0).Item("idgrupousuario"), Integer)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then
                descricao = CType(oDs.Tables(0).Rows(0).Item("descricao"), String)
            End If
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("observacoes")) Then
                observacoes = CType(oDs.Tables(0).Rows(0).Item("observacoes"), String)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a new group for pIdempresa; idgrupousuario is neither written nor returned here.
    ''' </summary>
    Public Sub Gravar(pIdempresa As Integer)
        Dim xSql As New Text.StringBuilder
        xSql.Append("insert into jalnenexmonitor.tbgrupousuarios ")
        xSql.Append(" (")
        xSql.Append("descricao")
        xSql.Append(", ")
        xSql.Append("observacoes")
        xSql.Append(", ")
        xSql.Append("idempresa")
        xSql.Append(") ")
        xSql.Append(" VALUES (")
        ' Backslashes are doubled and single quotes dropped, so a\b'c becomes the literal 'a\\bc'
        ' and is stored as a\bc.
        xSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSql.Append(", ")
        xSql.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        xSql.Append(", ")
        xSql.Append("" & pIdempresa & "")
        xSql.Append(");")
        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    ''' <summary>
    ''' Targets the row whose key is in midgrupousuario, so that field must be set first, for
    ''' instance by Buscar; the WHERE clause has no company condition.
    ''' </summary>
    Public Sub Editar()

        Dim xSql As New Text.StringBuilder
        xSql.Append("Update jalnenexmonitor.tbgrupousuarios ")
        xSql.Append("set ")
        xSql.Append("descricao=")
        xSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSql.Append(", ")
        xSql.Append("observacoes=")
        xSql.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")

        xSql.Append(" where idgrupousuario=")
        xSql.Append(midgrupousuario & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    Public Sub Excluir()
        Dim xSql As New Text.StringBuilder
        xSql.Append("Delete From jalnenexmonitor.tbgrupousuarios ")
        xSql.Append(" where idgrupousuario=")
        xSql.Append(midgrupousuario & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(xSql.ToString)

    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor go in as SQL text, so Valor carries its own quotes: descricao,
    ''' like, '%adm%' with company 3 gives where descricao like '%adm%' and idempresa = 3.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String, pidempresa As Integer) As DataSet

        Dim xSql As New Text.StringBuilder
        xSql.Append("Select * From jalnenexmonitor.tbgrupousuarios ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")
        xSql.Append(Valor)
        xSql.Append(" and idempresa = " & pidempresa & " ")

        Dim sqlRetorno As String
        sqlRetorno = xSql.ToString
        Dim oDataSet As DataSet
        Dim cdados As New clsDados
        oDataSet = cdados.RetornarDataSet(xSql.ToString)

        Return oDataSet
    End Function

    ''' <summary>
    ''' Runs three statements in order and returns True only if none throws; a failure in a later
    ''' step leaves the earlier steps applied, as nothing here groups them into one transaction.
    ''' </summary>
    Public Function atribuiPermissoes(pIdUsuario As String, pIdGrupousuario As String, pIdempresa As Integer) As Boolean

        Dim mSql As String
        Dim mDados As New clsDados

        Try

            ' Clears all of the user's current permission rows first, so the insert below replaces
            ' them instead of adding to them.
            mSql = "delete from jalnenexmonitor.tbalcadas where idusuario = " & pIdUsuario & ""
            mDados.ExecutarComando(mSql)

            ' Copies each form permission of the group for this company, turning each boolean flag
            ' into '1' or '0'; the inner join leaves out forms with no tbformularios row.
            mSql = "insert into tbalcadas (idusuario, idformulario, incluir, alterar, excluir, imprimir, acessar, outro, nomeform) Select " & pIdUsuario & ", a.idformulario, case when a.incluir then '1' else '0' end as incluir, case when a.alterar then '1' else '0' end as alterar, case when a.excluir then '1' else '0' end as excluir, case when a.imprimir then '1' else '0' end as imprimir, case when a.acessar then '1' else '0' end as acessar, case when a.outro then '1' else '0' end as outro, b.nomeform from tbalcadasgrupo a inner join tbformularios b on (a.idformulario = b.idformulario) where idgrupousuario = " & pIdGrupousuario & " and idempresa = " & pIdempresa & ""
            mDados.ExecutarComando(mSql)

            mSql = "update jalnenexmonitor.tbusuarios set idgrupousuario = " & pIdGrupousuario & " where idusuario = " & pIdUsuario & " and idempresa = " & pIdempresa & ""
            mDados.ExecutarComando(mSql)

        Catch ex As Exception
            Return False
        Finally
            mDados = Nothing
        End Try

        Return True

    End Function

End Class
