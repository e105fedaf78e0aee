''' <summary>
''' Maps one row of the jalnenex.tbexameslaudos table onto a set of properties and issues its reads
''' and writes for that table through clsDados. The Buscar-style lookups run a SELECT, store the row
''' count in NumRegistros and copy the first row's non-NULL columns into the properties. Gravar,
''' Editar and the narrower update methods then build SQL text from the same backing fields.
''' AtualizaNota, Editar, EditarTipoLeiaute and Excluir act on the row whose key is currently in
''' Idexamelaudo, so that key has to be loaded or set first. The module-level flag
''' vPermitirVariosLeiautes decides whether lookups keep only rows with a nonzero ativo, while the
''' Pesquisar family returns DataSets without touching the properties.
''' </summary>
Public Class clnExameslaudos
    ''' <summary>
    ''' Backing fields, one per column of tbexameslaudos. Gravar and Editar read these fields
    ''' directly rather than through the properties, and numeric fields go into the SQL as plain
    ''' numbers, so an Integer that was never set is written as 0.
    ''' </summary>
    Private mIdexamelaudo As Integer
    Private midmetodologia As Integer
    Private midmaterial As Integer
    Private mmodelo As Integer
    Private mdescricao As String
    Private mtipoleiaute As Integer
    Private mnotaderodape As String
    Private mobservacaocoleta As String
    Private magrupar As Integer
    Private mativo As Integer
    Private mnaoincrementarlinharef As Integer
    Private midexame As Integer
    Private mvolumelaboratorial As String
    Private marmazenamento As String
    Private minterferentes As String
    ''' <summary>
    ''' Row count of the last lookup made by Buscar, BuscarAtivos, PesquisaLeiautesDisponiveis,
    ''' TemLeiautesDisponivel or RetornaLeiautesDisponivel; the Pesquisar methods leave it
    ''' unchanged.
    ''' </summary>
    Private mNumRegistros As Double
   
    ''' <summary>
    ''' Returns the highest stored Idexamelaudo, taken as the first row of a descending sort. This
    ''' is the existing maximum, not the maximum plus one. When the helper yields 0, 1 is returned
    ''' instead, so the result is never 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSql As String, xDataSet As DataSet
        xSql = "select Idexamelaudo from tbexameslaudos order by Idexamelaudo desc limit 1"
        Dim SQL As New clsDados
        BuscarCod = SQL.RetornarIdNumerico(xSql)
        If BuscarCod = 0 Then
            BuscarCod = 1
        End If
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into the properties. Campo is written
    ''' into the SQL as a column name, so it must be a real column of tbexameslaudos. ValorAProcurar
    ''' must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSql As String, xDataSet As DataSet
        Dim tipo As Type
        tipo = ValorAProcurar.GetType
        ' Only String and Char values are sent through the @valor parameter. Any other type is
        ' written into the text in its string form; for example, the Integer 42 with Campo
        ' Idexamelaudo gives Where Idexamelaudo=42.
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            xSql = "Select * From jalnenex.tbexameslaudos Where " + Campo + "=@valor"
        Else
            xSql = "Select * From jalnenex.tbexameslaudos Where " + Campo + "=" & ValorAProcurar & ""
        End If

        Dim SQL As New clsDados
        ' The @valor parameter is passed on both branches, but in the numeric branch nothing in
        ' the query text refers to it.
        xDataSet = SQL.RetornarDataSet(xSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' NumRegistros is set before the copy, so callers can test it for 0 to learn whether the
        ' properties were filled.
        NumRegistros = xDataSet.Tables(0).Rows.Count
        'preenche as caracteristicas
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL. A NULL column, or a lookup with no
            ' rows, leaves the property holding whatever value this instance already had. Only row
            ' 0 is read, even when more rows match.
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmetodologia")) Then Me.idmetodologia = xDataSet.Tables(0).Rows(0).Item("idmetodologia")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmaterial")) Then Me.idmaterial = xDataSet.Tables(0).Rows(0).Item("idmaterial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("modelo")) Then Me.modelo = xDataSet.Tables(0).Rows(0).Item("modelo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("descricao")) Then Me.descricao = xDataSet.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("tipoleiaute")) Then Me.tipoleiaute = xDataSet.Tables(0).Rows(0).Item("tipoleiaute")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("notaderodape")) Then Me.notaderodape = xDataSet.Tables(0).Rows(0).Item("notaderodape")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("observacaocoleta")) Then Me.observacaocoleta = xDataSet.Tables(0).Rows(0).Item("observacaocoleta")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("agrupar")) Then Me.agrupar = xDataSet.Tables(0).Rows(0).Item("agrupar")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("ativo")) Then Me.ativo = xDataSet.Tables(0).Rows(0).Item("ativo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")) Then Me.naoincrementarlinharef = xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idexame")) Then Me.idexame = xDataSet.Tables(0).Rows(0).Item("idexame")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")) Then Me.volumelaboratorial = xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("armazenamento")) Then Me.armazenamento = xDataSet.Tables(0).Rows(0).Item("armazenamento")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("interferentes")) Then Me.interferentes = xDataSet.Tables(0).Rows(0).Item("interferentes")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same row-to-property copy as Buscar, but ValorAProcurar always goes into the SQL
    ''' text, so a string value must already carry its own quotes.
    ''' </summary>
    Public Sub BuscarAtivos(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSql As String, xDataSet As DataSet

        xSql = "Select * From jalnenex.tbexameslaudos Where " + Campo + "=" & ValorAProcurar & " "
        ' When vPermitirVariosLeiautes is False, only rows with ativo other than 0 can match; when
        ' it is True, inactive layouts match too.
        If vPermitirVariosLeiautes = False Then xSql += " and ativo <> 0 "
        ' Collapses every doubled single quote anywhere in the statement into one. For example, a
        ' value passed as ''abc'' ends up as 'abc'.
        xSql = Replace(xSql, "''", "'")

        Dim SQL As New clsDados
        xDataSet = SQL.RetornarDataSet(xSql)
        NumRegistros = xDataSet.Tables(0).Rows.Count
        'preenche as caracteristicas
        If NumRegistros > 0 Then
            ' The copy rules are those of Buscar: NULL columns are skipped and only the first row
            ' is used.
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmetodologia")) Then Me.idmetodologia = xDataSet.Tables(0).Rows(0).Item("idmetodologia")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmaterial")) Then Me.idmaterial = xDataSet.Tables(0).Rows(0).Item("idmaterial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("modelo")) Then Me.modelo = xDataSet.Tables(0).Rows(0).Item("modelo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("descricao")) Then Me.descricao = xDataSet.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("tipoleiaute")) Then Me.tipoleiaute = xDataSet.Tables(0).Rows(0).Item("tipoleiaute")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("notaderodape")) Then Me.notaderodape = xDataSet.Tables(0).Rows(0).Item("notaderodape")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("observacaocoleta")) Then Me.observacaocoleta = xDataSet.Tables(0).Rows(0).Item("observacaocoleta")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("agrupar")) Then Me.agrupar = xDataSet.Tables(0).Rows(0).Item("agrupar")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("ativo")) Then Me.ativo = xDataSet.Tables(0).Rows(0).Item("ativo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")) Then Me.naoincrementarlinharef = xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idexame")) Then Me.idexame = xDataSet.Tables(0).Rows(0).Item("idexame")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")) Then Me.volumelaboratorial = xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("armazenamento")) Then Me.armazenamento = xDataSet.Tables(0).Rows(0).Item("armazenamento")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("interferentes")) Then Me.interferentes = xDataSet.Tables(0).Rows(0).Item("interferentes")
        End If
    End Sub


    ''' <summary>
    ''' Returns every layout row for the exam and material, and also loads the first one into the
    ''' properties. pIdMaterial is placed unquoted into the text, so it has to hold a number in
    ''' string form; for example, "3" gives idmaterial = 3.
    ''' </summary>
    Public Function PesquisaLeiautesDisponiveis(ByVal pIdexame As Integer, ByVal pIdMaterial As String) As DataSet
        Dim xSql As String, xDataSet As DataSet
        xSql = "Select * From jalnenex.tbexameslaudos Where idexame = " & pIdexame & " and idmaterial = " & pIdMaterial & " "
        ' In MySQL, a bare ativo in the condition keeps rows whose ativo is nonzero and not NULL.
        ' This is the same set that BuscarAtivos selects with ativo <> 0.
        If vPermitirVariosLeiautes = False Then xSql += " and ativo "

        Dim SQL As New clsDados
        xDataSet = SQL.RetornarDataSet(xSql)
        NumRegistros = xDataSet.Tables(0).Rows.Count
        'preenche as caracteristicas
        If NumRegistros > 0 Then
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmetodologia")) Then Me.idmetodologia = xDataSet.Tables(0).Rows(0).Item("idmetodologia")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idmaterial")) Then Me.idmaterial = xDataSet.Tables(0).Rows(0).Item("idmaterial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("modelo")) Then Me.modelo = xDataSet.Tables(0).Rows(0).Item("modelo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("descricao")) Then Me.descricao = xDataSet.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("tipoleiaute")) Then Me.tipoleiaute = xDataSet.Tables(0).Rows(0).Item("tipoleiaute")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("notaderodape")) Then Me.notaderodape = xDataSet.Tables(0).Rows(0).Item("notaderodape")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("observacaocoleta")) Then Me.observacaocoleta = xDataSet.Tables(0).Rows(0).Item("observacaocoleta")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("agrupar")) Then Me.agrupar = xDataSet.Tables(0).Rows(0).Item("agrupar")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("ativo")) Then Me.ativo = xDataSet.Tables(0).Rows(0).Item("ativo")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")) Then Me.naoincrementarlinharef = xDataSet.Tables(0).Rows(0).Item("naoincrementarlinharef")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("idexame")) Then Me.idexame = xDataSet.Tables(0).Rows(0).Item("idexame")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")) Then Me.volumelaboratorial = xDataSet.Tables(0).Rows(0).Item("volumelaboratorial")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("armazenamento")) Then Me.armazenamento = xDataSet.Tables(0).Rows(0).Item("armazenamento")
            If Not IsDBNull(xDataSet.Tables(0).Rows(0).Item("interferentes")) Then Me.interferentes = xDataSet.Tables(0).Rows(0).Item("interferentes")
        End If
        ' The caller receives the DataSet undisposed, whereas TemLeiautesDisponivel and
        ' RetornaLeiautesDisponivel dispose theirs.
        Return xDataSet
    End Function

    ''' <summary>
    ''' Reports whether at least one layout exists for the exam, narrowed by material only when
    ''' pIdMaterial is not empty. For example, (7, "") checks every layout of exam 7, while (7, "2")
    ''' checks only those with material 2. Nothing is copied into the properties.
    ''' </summary>
    Public Function TemLeiautesDisponivel(ByVal pIdexame As Integer, ByVal pIdMaterial As String) As Boolean
        Dim xSql As String, xDataSet As DataSet
        If pIdMaterial <> "" Then
            xSql = "Select * From jalnenex.tbexameslaudos Where idexame = " & pIdexame & " and idmaterial = " & pIdMaterial & " "
        Else
            xSql = "Select * From jalnenex.tbexameslaudos Where idexame = " & pIdexame & " "
        End If
        If vPermitirVariosLeiautes = False Then xSql += " and ativo "

        Dim SQL As New clsDados
        xDataSet = SQL.RetornarDataSet(xSql)
        NumRegistros = xDataSet.Tables(0).Rows.Count
        'preenche as caracteristicas
        If NumRegistros > 0 Then
            ' Both branches drop the clsDados reference and dispose the DataSet before returning,
            ' so only the Boolean and NumRegistros survive the call.
            SQL = Nothing : xDataSet.Dispose()
            Return True
        Else
            SQL = Nothing : xDataSet.Dispose()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the Idexamelaudo of the first matching layout, or 0 when none match, using the same
    ''' material and ativo filtering as TemLeiautesDisponivel. The query has no ORDER BY, so when
    ''' several rows match, the one returned is whichever the server lists first.
    ''' </summary>
    Public Function RetornaLeiautesDisponivel(ByVal pIdexame As Integer, ByVal pIdMaterial As String) As Integer
        Dim xSql As String, xDataSet As DataSet, varId As Integer = 0
        If pIdMaterial <> "" Then
            xSql = "Select Idexamelaudo From jalnenex.tbexameslaudos Where idexame = " & pIdexame & " and idmaterial = " & pIdMaterial & " "
        Else
            xSql = "Select Idexamelaudo From jalnenex.tbexameslaudos Where idexame = " & pIdexame & " "
        End If
        If vPermitirVariosLeiautes = False Then xSql += " and ativo "

        Dim SQL As New clsDados
        xDataSet = SQL.RetornarDataSet(xSql)
        NumRegistros = xDataSet.Tables(0).Rows.Count
        'preenche as caracteristicas
        If NumRegistros > 0 Then
            SQL = Nothing
            varId = xDataSet.Tables(0).Rows(0).Item("Idexamelaudo")
            xDataSet.Dispose() : Return varId
        Else
            ' varId still holds its initial 0 here, which is how callers tell that no layout
            ' exists.
            SQL = Nothing : xDataSet.Dispose() : Return varId
        End If
    End Function


    ''' <summary>
    ''' Inserts a new row from the backing fields. Idexamelaudo is left out of the column list, so
    ''' the row's key comes from the table's own definition, and nothing here updates mIdexamelaudo
    ''' after the insert.
    ''' </summary>
    Public Sub Gravar()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("insert into jalnenex.tbexameslaudos ")
        Sql.Append(" (")
        Sql.Append("idmetodologia")
        Sql.Append(", ")
        Sql.Append("idmaterial")
        Sql.Append(", ")
        Sql.Append("modelo")
        Sql.Append(", ")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("tipoleiaute")
        Sql.Append(", ")
        Sql.Append("notaderodape")
        Sql.Append(", ")
        Sql.Append("observacaocoleta")
        Sql.Append(", ")
        Sql.Append("agrupar")
        Sql.Append(", ")
        Sql.Append("ativo")
        Sql.Append(", ")
        Sql.Append("naoincrementarlinharef")
        Sql.Append(", ")
        Sql.Append("volumelaboratorial")
        Sql.Append(", ")
        Sql.Append("armazenamento")
        Sql.Append(", ")
        Sql.Append("interferentes")
        Sql.Append(", ")
        Sql.Append("idexame")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' Numeric fields become text by concatenation with an empty string; for example,
        ' midmaterial 3 is written as 3. The column list above and this VALUES list must stay in
        ' the same order.
        Sql.Append(midmetodologia & "")
        Sql.Append(", ")
        Sql.Append(midmaterial & "")
        Sql.Append(", ")
        Sql.Append(mmodelo & "")
        Sql.Append(", ")
        ' Text fields have trailing spaces removed and every single quote deleted before being
        ' wrapped in quotes; & "" turns Nothing into an empty string first. For example, descricao
        ' "Hb d'água  " is written as 'Hb dágua'.
        Sql.Append("'" & Replace((mdescricao & "").TrimEnd, "'", "") & "'")
        Sql.Append(", ")
        Sql.Append(mtipoleiaute & "")
        Sql.Append(", ")
        Sql.Append("'" & Replace((mnotaderodape & "").TrimEnd, "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace((mobservacaocoleta & "").TrimEnd, "'", "") & "'")
        Sql.Append(", ")
        Sql.Append(magrupar & "")
        Sql.Append(", ")
        Sql.Append(mativo & "")
        Sql.Append(", ")
        Sql.Append(mnaoincrementarlinharef & "")
        Sql.Append(", ")
        ' volumelaboratorial is not trimmed, and its backslashes are doubled so that MySQL stores
        ' them literally. For example, 5\10 mL is sent as '5\\10 mL'.
        Sql.Append("'" & Replace(Replace(mvolumelaboratorial, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace((marmazenamento & "").TrimEnd, "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace((minterferentes & "").TrimEnd, "'", "") & "'")
        Sql.Append(", ")
        Sql.Append(midexame & "")
        Sql.Append(");")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub
    ''' <summary>
    ''' Sets ativo to 0 on every other layout of pIdExame and leaves row pIdExameLaudo as it was; it
    ''' does not make that row active. For example, with exam 5, layouts 10, 11 and 12, and
    ''' pIdExameLaudo 11, rows 10 and 12 get ativo = 0 and row 11 is untouched.
    ''' </summary>
    Public Sub AtualizaAtivo(ByVal pIdExame As Integer, ByVal pIdExameLaudo As Integer)
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbexameslaudos ")
        Sql.Append("set ")
        Sql.Append("ativo = 0")
        Sql.Append(" where Idexamelaudo <> ")
        Sql.Append(pIdExameLaudo & " and ")
        Sql.Append(" Idexame = ")
        Sql.Append(pIdExame & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub
    ''' <summary>
    ''' Rewrites only notaderodape of the row keyed by the current Idexamelaudo, with backslashes
    ''' doubled and single quotes removed. The key therefore has to be loaded, for example by
    ''' Buscar, before this is called.
    ''' </summary>
    Public Sub AtualizaNota()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbexameslaudos ")
        Sql.Append("set ")
        Sql.Append("notaderodape = '")
        Sql.Append(Replace(Replace(mnotaderodape, "\", "\\"), "'", "") & "' ")
        Sql.Append(" where idexamelaudo = ")
        Sql.Append(mIdexamelaudo & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row keyed by mIdexamelaudo with the backing fields, including
    ''' ativo and idexame, so any field not loaded beforehand is written with its current value,
    ''' such as 0 for an Integer never set. Text values have backslashes doubled and single quotes
    ''' removed, but unlike in Gravar they are not trimmed.
    ''' </summary>
    Public Sub Editar()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbexameslaudos ")
        Sql.Append("set ")
        Sql.Append("idmetodologia=")
        Sql.Append(midmetodologia & "")
        Sql.Append(", ")
        Sql.Append("idmaterial=")
        Sql.Append(midmaterial & "")
        Sql.Append(", ")
        Sql.Append("modelo=")
        Sql.Append(mmodelo & "")
        Sql.Append(", ")
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("tipoleiaute=")
        Sql.Append(mtipoleiaute & "")
        Sql.Append(", ")
        Sql.Append("notaderodape=")
        Sql.Append("'" & Replace(Replace(mnotaderodape, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("observacaocoleta=")
        Sql.Append("'" & Replace(Replace(mobservacaocoleta, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("agrupar=")
        Sql.Append(magrupar & "")
        Sql.Append(", ")
        Sql.Append("ativo=")
        Sql.Append(mativo & "")
        Sql.Append(", ")
        Sql.Append("naoincrementarlinharef=")
        Sql.Append(mnaoincrementarlinharef & "")
        Sql.Append(", ")
        Sql.Append("volumelaboratorial=")
        Sql.Append("'" & Replace(Replace(mvolumelaboratorial, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("armazenamento=")
        Sql.Append("'" & Replace(Replace(marmazenamento, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("interferentes=")
        Sql.Append("'" & Replace(Replace(minterferentes, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("idexame=")
        Sql.Append(midexame & "")
        ' The WHERE clause must stay last, because it limits the update to rows carrying the key
        ' in mIdexamelaudo.
        Sql.Append(" where Idexamelaudo=")
        Sql.Append(mIdexamelaudo & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub
    ''' <summary>
    ''' Changes only tipoleiaute for the row keyed by Idexamelaudo, leaving every other stored
    ''' column as it is.
    ''' </summary>
    Public Sub EditarTipoLeiaute()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbexameslaudos ")
        Sql.Append("set ")
        Sql.Append("tipoleiaute=")
        Sql.Append(mtipoleiaute & "")

        Sql.Append(" where Idexamelaudo=")
        Sql.Append(mIdexamelaudo & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub
    ''' <summary>
    ''' Deletes by the current Idexamelaudo; only this table is touched.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbexameslaudos ")
        Sql.Append(" where Idexamelaudo=")
        Sql.Append(mIdexamelaudo & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString())
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from three caller pieces joined by spaces. For example, Campo
    ''' "idexame", Parametro "=" and Valor "5" give where idexame = 5. Valor goes in as written, so
    ''' text values need their own quotes and a LIKE pattern needs its own wildcards. The properties
    ''' and NumRegistros are left alone.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder, xDataSet As DataSet
        Sql.Append("Select * From jalnenex.tbexameslaudos ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim mSql As String = Sql.ToString
        Dim Dados As New clsDados
        xDataSet = Dados.RetornarDataSet(Sql.ToString())
        Return xDataSet
    End Function

    ''' <summary>
    ''' Returns one row per layout with the method, equipment and material descriptions and the
    ''' exam's vet column. The inner joins drop layouts whose metodologia or material has no
    ''' matching row, while the left join keeps layouts without an exam and gives them a NULL vet.
    ''' </summary>
    Public Function PesquisaExport(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder, xDataSet As DataSet
        Sql.Append(" select")
        ' The three descricao columns are aliased so they stay distinct in the result. For the
        ' same reason, Campo has to be qualified, for example as a.descricao, because a bare
        ' descricao would be ambiguous across a, b and c.
        Sql.Append("        a.descricao as descleiaute    , a.tipoleiaute, a.notaderodape, a.observacaocoleta, a.agrupar, a.ativo, a.volumelaboratorial, a.armazenamento, a.interferentes, a.modelo, ")
        Sql.Append("        b.descricao as descmetodologia, b.equipamento as descequipamento,")
        Sql.Append("        c.descricao as descmaterial, d.vet")
        Sql.Append(" from jalnenex.tbexameslaudos a")
        Sql.Append(" inner join jalnenex.tbmetodologias b on (a.idmetodologia = b.idmetodologia)")
        Sql.Append(" inner join jalnenex.tbmateriais  c on (a.idmaterial = c.idmaterial) ")
        Sql.Append(" left join jalnenex.tbexames  d on (d.idexame = a.idexame) ")
        Sql.Append(" where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim mSql As String = Sql.ToString
        Dim Dados As New clsDados
        xDataSet = Dados.RetornarDataSet(Sql.ToString())
        Return xDataSet
    End Function

    ''' <summary>
    ''' Grid query that adds material and method descriptions to each layout. As in Pesquisar,
    ''' Campo, Parametro and Valor form the WHERE clause, and Campo needs its table prefix when the
    ''' column name exists in more than one joined table.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder, xDataSet As DataSet
        Sql.Append(" SELECT tbexameslaudos.Idexamelaudo, tbexameslaudos.idmetodologia, tbexameslaudos.idmaterial, tbexameslaudos.descricao, ")
        Sql.Append("        tbmetodologias.descricao as metodologia, tbmateriais.descricao as material, tbexameslaudos.modelo, tbexameslaudos.tipoleiaute, tbexameslaudos.observacaocoleta,")
        Sql.Append("        tbexameslaudos.agrupar, tbexameslaudos.ativo, tbexameslaudos.notaderodape ")
        Sql.Append(" FROM   jalnenex.tbexameslaudos tbexameslaudos ")
        Sql.Append("        INNER JOIN jalnenex.tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        Sql.Append("        INNER JOIN jalnenex.tbmetodologias tbmetodologias ON tbexameslaudos.idmetodologia=tbmetodologias.idmetodologia ")
        Sql.Append(" WHERE " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' Sorting ativo in ascending order puts layouts with ativo 0 ahead of the active ones, and
        ' each group is then sorted by layout description.
        Sql.Append(" ORDER BY tbexameslaudos.ativo, tbexameslaudos.descricao ")
        Dim mSql As String = Sql.ToString
        Dim Dados As New clsDados
        xDataSet = Dados.RetornarDataSet(mSql)
        Return xDataSet
    End Function

    ''' <summary>
    ''' Lists material and exam descriptions for the layouts matching the caller's condition,
    ''' ordered by material name. Without DISTINCT, a material used by several layouts appears once
    ''' per layout.
    ''' </summary>
    Public Function PesquisarMateriais(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder, xDataSet As DataSet
        Sql.Append(" SELECT tbmateriais.descricao, tbmateriais.idmaterial, tbexames.descricao")
        Sql.Append(" FROM   jalnenex.tbexameslaudos tbexameslaudos")
        Sql.Append(" INNER JOIN jalnenex.tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial")
        Sql.Append(" INNER JOIN jalnenex.tbexames tbexames ON tbexameslaudos.idexame=tbexames.idexame")
        Sql.Append(" WHERE " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Sql.Append(" ORDER BY tbmateriais.descricao")
        Dim mSql As String = Sql.ToString
        Dim Dados As New clsDados
        xDataSet = Dados.RetornarDataSet(Sql.ToString())
        Return xDataSet
    End Function

    ''' <summary>
    ''' Key used by AtualizaNota, Editar, EditarTipoLeiaute and Excluir; the lookups fill it, but
    ''' Gravar does not.
    ''' </summary>
    Public Property Idexamelaudo() As Integer
        Get
            Return mIdexamelaudo
        End Get
        Set(ByVal value As Integer)
            mIdexamelaudo = value
        End Set
    End Property

    Public Property idmetodologia() As Integer
        Get
            Return midmetodologia
        End Get
        Set(ByVal value As Integer)
            midmetodologia = value
        End Set
    End Property

    Public Property idmaterial() As Integer
        Get
            Return midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property

    Public Property modelo() As Integer
        Get
            Return mmodelo
        End Get
        Set(ByVal value As Integer)
            mmodelo = value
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

    Public Property tipoleiaute() As Integer
        Get
            Return mtipoleiaute
        End Get
        Set(ByVal value As Integer)
            mtipoleiaute = value
        End Set
    End Property

    Public Property notaderodape() As String
        Get
            Return mnotaderodape
        End Get
        Set(ByVal value As String)
            mnotaderodape = value
        End Set
    End Property

    Public Property observacaocoleta() As String
        Get
            Return mobservacaocoleta
        End Get
        Set(ByVal value As String)
            mobservacaocoleta = value
        End Set
    End Property

    Public Property agrupar() As Integer
        Get
            Return magrupar
        End Get
        Set(ByVal value As Integer)
            magrupar = value
        End Set
    End Property

    ''' <summary>
    ''' When vPermitirVariosLeiautes is False, the lookups compare the stored column against 0.
    ''' AtualizaAtivo clears it on sibling layouts directly in the table, without changing this
    ''' property.
    ''' </summary>
    Public Property ativo() As Integer
        Get
            Return mativo
        End Get
        Set(ByVal value As Integer)
            mativo = value
        End Set
    End Property

    Public Property naoincrementarlinharef() As Integer
        Get
            Return mnaoincrementarlinharef
        End Get
        Set(ByVal value As Integer)
            mnaoincrementarlinharef = value
        End Set
    End Property

    Public Property volumelaboratorial() As String
        Get
            Return mvolumelaboratorial
        End Get
        Set(ByVal value As String)
            mvolumelaboratorial = value
        End Set
    End Property

    Public Property armazenamento() As String
        Get
            Return marmazenamento
        End Get
        Set(ByVal value As String)
            marmazenamento = value
        End Set
    End Property

    Public Property interferentes() As String
        Get
            Return minterferentes
        End Get
        Set(ByVal value As String)
            minterferentes = value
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


    ''' <summary>
    ''' Holds a whole-number row count despite its Double type. After a lookup, compare it with 0
    ''' before reading the properties.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

End Class
