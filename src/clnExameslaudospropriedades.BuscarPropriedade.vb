' Looks up rows of jalnenex.tbexameslaudospropriedades through clsDados.RetornarDataSet and copies
' values from the first returned row into this object's members. Every lookup sets NumRegistros to
' the number of matching rows and copies values only when that count is above zero. Members whose
' column is NULL, or that a given lookup does not read, keep whatever an earlier call left in
' them, so callers should check NumRegistros first and not expect members to be cleared between
' calls. The lookups differ only in their filters: report id with exact descricao, that plus tipo,
' a substring of formula, or a shared linha and coluna position. Report ids passed as text go
' through NumeroInteiroSql before they are joined into the SQL, while descriptions travel as the
' @valor parameter.
Partial Public Class clnExameslaudospropriedades
    ''' <summary>
    ''' Loads every column of the first matching row into the members of the same name. The other
    ''' lookups below fill only one or two members.
    ''' </summary>
    Public Sub BuscarPropriedade(ByVal pIdexamelaudo As String, ByVal nomePropriedade As Object)
        Dim selecao As String
        ' The report id goes through NumeroInteiroSql, so only digits and an optional minus reach
        ' the SQL text. Text that is not an integer throws before any query runs. The name goes as a
        ' parameter, and a Nothing name becomes an empty string.
        selecao = "Select * From jalnenex.tbexameslaudospropriedades where idexamelaudo = " & NumeroInteiroSql(pIdexamelaudo) & " and descricao = @valor"
        Dim rsDiversos As DataSet
        Dim dados As New clsDados

        rsDiversos = dados.RetornarDataSet(selecao, New MySql.Data.MySqlClient.MySqlParameter("@valor", nomePropriedade & ""))

        ' NumRegistros counts every matching row, but only Rows(0) is read. If one report has two
        ' properties with the same descricao, the row that comes back first wins. With no ORDER
        ' BY, the database decides which row that is.
        Me.NumRegistros = rsDiversos.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then
            ' Each column is guarded the same way. A NULL column skips its assignment, so the
            ' member keeps its earlier value instead of receiving DBNull.Value. The same pattern
            ' repeats for every column down to opcoesedicao.
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idexamelaudo")) = False Then
                Me.idexamelaudo = rsDiversos.Tables(0).Rows(0).Item("idexamelaudo")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("ordemimpressao")) = False Then
                Me.ordemimpressao = rsDiversos.Tables(0).Rows(0).Item("ordemimpressao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("coluna")) = False Then
                Me.coluna = rsDiversos.Tables(0).Rows(0).Item("coluna")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("imprimir")) = False Then
                Me.imprimir = rsDiversos.Tables(0).Rows(0).Item("imprimir")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("editar")) = False Then
                Me.editar = rsDiversos.Tables(0).Rows(0).Item("editar")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("grafico")) = False Then
                Me.grafico = rsDiversos.Tables(0).Rows(0).Item("grafico")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("obrigatorio")) = False Then
                Me.obrigatorio = rsDiversos.Tables(0).Rows(0).Item("obrigatorio")
            End If
            ' descricao is read back from the matched row, so the member holds the stored text.
            ' That text can differ from nomePropriedade wherever the database comparison treats
            ' the two as equal.
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("descricao")) = False Then
                Me.descricao = rsDiversos.Tables(0).Rows(0).Item("descricao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedescricaonegrito")) = False Then
                Me.fontedescricaonegrito = rsDiversos.Tables(0).Rows(0).Item("fontedescricaonegrito")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedescricaoitalico")) = False Then
                Me.fontedescricaoitalico = rsDiversos.Tables(0).Rows(0).Item("fontedescricaoitalico")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedescricaosublinhado")) = False Then
                Me.fontedescricaosublinhado = rsDiversos.Tables(0).Rows(0).Item("fontedescricaosublinhado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("alinhamentodescricao")) = False Then
                Me.alinhamentodescricao = rsDiversos.Tables(0).Rows(0).Item("alinhamentodescricao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tipo")) = False Then
                Me.tipo = rsDiversos.Tables(0).Rows(0).Item("tipo")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tipodado")) = False Then
                Me.tipodado = rsDiversos.Tables(0).Rows(0).Item("tipodado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tamanho")) = False Then
                Me.tamanho = rsDiversos.Tables(0).Rows(0).Item("tamanho")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("dadopadrao")) = False Then
                Me.dadopadrao = rsDiversos.Tables(0).Rows(0).Item("dadopadrao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("abrev")) = False Then
                Me.abrev = rsDiversos.Tables(0).Rows(0).Item("abrev")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idunidadedadopadrao")) = False Then
                Me.idunidadedadopadrao = rsDiversos.Tables(0).Rows(0).Item("idunidadedadopadrao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("resultadofolhartf")) = False Then
                Me.resultadofolhartf = rsDiversos.Tables(0).Rows(0).Item("resultadofolhartf")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("resultadofolha")) = False Then
                Me.resultadofolha = rsDiversos.Tables(0).Rows(0).Item("resultadofolha")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idunidade")) = False Then
                Me.idunidade = rsDiversos.Tables(0).Rows(0).Item("idunidade")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedadonegrito")) = False Then
                Me.fontedadonegrito = rsDiversos.Tables(0).Rows(0).Item("fontedadonegrito")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedadoitalico")) = False Then
                Me.fontedadoitalico = rsDiversos.Tables(0).Rows(0).Item("fontedadoitalico")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedadosublinhado")) = False Then
                Me.fontedadosublinhado = rsDiversos.Tables(0).Rows(0).Item("fontedadosublinhado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontereferencianegrito")) = False Then
                Me.fontereferencianegrito = rsDiversos.Tables(0).Rows(0).Item("fontereferencianegrito")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontereferenciaitalico")) = False Then
                Me.fontereferenciaitalico = rsDiversos.Tables(0).Rows(0).Item("fontereferenciaitalico")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontereferenciasublinhado")) = False Then
                Me.fontereferenciasublinhado = rsDiversos.Tables(0).Rows(0).Item("fontereferenciasublinhado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("alinhamentodado")) = False Then
                Me.alinhamentodado = rsDiversos.Tables(0).Rows(0).Item("alinhamentodado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("alinhamentoref")) = False Then
                Me.alinhamentoref = rsDiversos.Tables(0).Rows(0).Item("alinhamentoref")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("usaformula")) = False Then
                Me.usaformula = rsDiversos.Tables(0).Rows(0).Item("usaformula")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("formula")) = False Then
                Me.formula = rsDiversos.Tables(0).Rows(0).Item("formula")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("mostraredicao")) = False Then
                Me.mostraredicao = rsDiversos.Tables(0).Rows(0).Item("mostraredicao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("rotuloedicao")) = False Then
                Me.rotuloedicao = rsDiversos.Tables(0).Rows(0).Item("rotuloedicao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idunidaderesultformula")) = False Then
                Me.idunidaderesultformula = rsDiversos.Tables(0).Rows(0).Item("idunidaderesultformula")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fonteformulanegrito")) = False Then
                Me.fonteformulanegrito = rsDiversos.Tables(0).Rows(0).Item("fonteformulanegrito")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fonteformulaitalico")) = False Then
                Me.fonteformulaitalico = rsDiversos.Tables(0).Rows(0).Item("fonteformulaitalico")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fonteformulasublinhado")) = False Then
                Me.fonteformulasublinhado = rsDiversos.Tables(0).Rows(0).Item("fonteformulasublinhado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("alinhamentoformula")) = False Then
                Me.alinhamentoformula = rsDiversos.Tables(0).Rows(0).Item("alinhamentoformula")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("msgerrodadoembranco")) = False Then
                Me.msgerrodadoembranco = rsDiversos.Tables(0).Rows(0).Item("msgerrodadoembranco")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("msgerroformatoerrado")) = False Then
                Me.msgerroformatoerrado = rsDiversos.Tables(0).Rows(0).Item("msgerroformatoerrado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("permitetextocodificado")) = False Then
                Me.permitetextocodificado = rsDiversos.Tables(0).Rows(0).Item("permitetextocodificado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedado")) = False Then
                Me.fontedado = rsDiversos.Tables(0).Rows(0).Item("fontedado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fonteformula")) = False Then
                Me.fonteformula = rsDiversos.Tables(0).Rows(0).Item("fonteformula")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedescricao")) = False Then
                Me.fontedescricao = rsDiversos.Tables(0).Rows(0).Item("fontedescricao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedadocor")) = False Then
                Me.fontedadocor = rsDiversos.Tables(0).Rows(0).Item("fontedadocor")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fonteformulacor")) = False Then
                Me.fonteformulacor = rsDiversos.Tables(0).Rows(0).Item("fonteformulacor")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontedescricaocor")) = False Then
                Me.fontedescricaocor = rsDiversos.Tables(0).Rows(0).Item("fontedescricaocor")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontereferencia")) = False Then
                Me.fontereferencia = rsDiversos.Tables(0).Rows(0).Item("fontereferencia")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("fontereferenciacor")) = False Then
                Me.fontereferenciacor = rsDiversos.Tables(0).Rows(0).Item("fontereferenciacor")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("linha")) = False Then
                Me.linha = rsDiversos.Tables(0).Rows(0).Item("linha")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("colunavlreferencia")) = False Then
                Me.colunavlreferencia = rsDiversos.Tables(0).Rows(0).Item("colunavlreferencia")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tamanhofontedado")) = False Then
                Me.tamanhofontedado = rsDiversos.Tables(0).Rows(0).Item("tamanhofontedado")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tamanhofontedescricao")) = False Then
                Me.tamanhofontedescricao = rsDiversos.Tables(0).Rows(0).Item("tamanhofontedescricao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tamanhofonteref")) = False Then
                Me.tamanhofonteref = rsDiversos.Tables(0).Rows(0).Item("tamanhofonteref")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")) = False Then
                Me.idintegracaoresultadopropriedade = rsDiversos.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("opcoesedicao")) = False Then
                Me.opcoesedicao = rsDiversos.Tables(0).Rows(0).Item("opcoesedicao")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs the same report-and-description match as BuscarPropriedade, but sets only
    ''' idexamelaudopropriedade. It serves callers that just need to know whether the name exists
    ''' and what its id is.
    ''' </summary>
    Public Sub Buscar2(ByVal pIdexamelaudo As Integer, ByVal pDescricao As Object)
        Dim selecao As String
        ' pIdexamelaudo is typed Integer, so the text joined into the SQL can only be a whole
        ' number and needs no NumeroInteiroSql pass. The description still goes through @valor,
        ' where Nothing becomes an empty string.
        selecao = "Select * From jalnenex.tbexameslaudospropriedades Where idexamelaudo = " & pIdexamelaudo & " and descricao =@valor;"
        Dim rsDiversos As DataSet
        Dim dados As New clsDados

        rsDiversos = dados.RetornarDataSet(selecao, New MySql.Data.MySqlClient.MySqlParameter("@valor", pDescricao & ""))

        ' If nothing matches, NumRegistros becomes 0 and idexamelaudopropriedade keeps its earlier
        ' value. A caller testing for a duplicate name must therefore test NumRegistros, not the
        ' id.
        Me.NumRegistros = rsDiversos.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
        End If

        rsDiversos.Dispose()
    End Sub
    ''' <summary>
    ''' Narrows the name match to rows whose tipo column equals the given number. The argument is
    ''' named pTipoDado, but it is compared with tipo, not with the tipodado column.
    ''' </summary>
    Public Sub BuscarPropriedadeEspecificada(ByVal pIdexamelaudo As Integer, ByVal pDescricao As Object, ByVal pTipoDado As String)
        Dim selecao As String
        ' pTipoDado goes through NumeroInteiroSql, so "3" or " 3 " both become 3 in the SQL. Text
        ' that is not an integer, such as "texto", throws before the query runs.
        selecao = "Select idexamelaudopropriedade From jalnenex.tbexameslaudospropriedades Where idexamelaudo = " & pIdexamelaudo & " and descricao =@valor and tipo = " & NumeroInteiroSql(pTipoDado) & ";"
        Dim rsDiversos As DataSet
        Dim dados As New clsDados

        rsDiversos = dados.RetornarDataSet(selecao, New MySql.Data.MySqlClient.MySqlParameter("@valor", pDescricao & ""))

        Me.NumRegistros = rsDiversos.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
        End If
        rsDiversos.Dispose()
    End Sub
    ''' <summary>
    ''' Finds properties of the same report whose formula text contains the given description, so a
    ''' caller can tell whether a property is referenced by some formula. Only the first match's id
    ''' and descricao are loaded, while NumRegistros counts them all.
    ''' </summary>
    Public Sub BuscarPropriedadeUsadaEmFormula(ByVal pIdexamelaudo As Integer, ByVal pDescricao As Object)
        Dim selecao As String
        selecao = "Select idexamelaudopropriedade, descricao From jalnenex.tbexameslaudospropriedades Where idexamelaudo = " & pIdexamelaudo & " and formula like @valor;"
        Dim rsDiversos As DataSet
        Dim dados As New clsDados

        ' The pattern wraps the description in % on both sides, so it matches anywhere in formula.
        ' For example, "Hb" gives "%Hb%", which matches formulas containing "Hb" and also longer
        ' names such as "HbA1c". A Nothing or empty description gives "%%", which matches every
        ' row with a non-NULL formula. Any % or _ inside the description acts as a LIKE wildcard
        ' too.
        rsDiversos = dados.RetornarDataSet(selecao, New MySql.Data.MySqlClient.MySqlParameter("@valor", "%" & pDescricao & "%"))

        Me.NumRegistros = rsDiversos.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = rsDiversos.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("descricao")) = False Then
                Me.descricao = rsDiversos.Tables(0).Rows(0).Item("descricao")
            End If
        End If

        rsDiversos.Dispose()

    End Sub
    ''' <summary>
    ''' Looks for another property of the same report placed at the same linha and coluna. If one is
    ''' found, its descricao and tipo are loaded so the caller can report which property already
    ''' occupies that position.
    ''' </summary>
    Public Sub buscarSobreposicao(ByVal pidexamelaudo As String, ByVal pidexamelaudopropriedade As String, ByVal pLinha As Double, ByVal pColuna As Double)
        Dim selecao As String
        ' A numeric property id means an existing row is being checked, so that row is excluded
        ' and never counts as overlapping itself. For example, editing property 15 at linha 2,
        ' coluna 3 ignores row 15 and reports only other rows at 2, 3. An empty or non-numeric id,
        ' as for a row not yet saved, compares against every property of the report.
        If IsNumeric(pidexamelaudopropriedade) Then
            ' linha and coluna are Double values formatted by FormatoDecimalSql before being
            ' placed in the SQL. The match is an equality test, so positions must be stored and
            ' passed with the same precision to be seen as the same place.
            selecao = "Select * From jalnenex.tbexameslaudospropriedades Where coluna = " & FormatoDecimalSql(pColuna) & " and linha = " & FormatoDecimalSql(pLinha) & " and idexamelaudo = " & NumeroInteiroSql(pidexamelaudo) & " and idexamelaudopropriedade <> " & pidexamelaudopropriedade & " "
        Else
            selecao = "Select * From jalnenex.tbexameslaudospropriedades Where coluna = " & FormatoDecimalSql(pColuna) & " and linha = " & FormatoDecimalSql(pLinha) & " and idexamelaudo = " & NumeroInteiroSql(pidexamelaudo) & " "
        End If
        Dim rsDiversos As DataSet
        Dim dados As New clsDados

        ' This query carries no parameters, since every value is already written into the SQL
        ' text.
        rsDiversos = dados.RetornarDataSet(selecao)

        ' Only the first overlapping row is read; NumRegistros still tells how many rows share
        ' that position.
        Me.NumRegistros = rsDiversos.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("descricao")) = False Then
                Me.descricao = rsDiversos.Tables(0).Rows(0).Item("descricao")
            End If
            If IsDBNull(rsDiversos.Tables(0).Rows(0).Item("tipo")) = False Then
                Me.tipo = rsDiversos.Tables(0).Rows(0).Item("tipo")
            End If
        End If
        rsDiversos.Dispose()
    End Sub
    ''' <summary>
    ''' Turns text into the canonical integer form used inside SQL. Long.Parse with
    ''' NumberStyles.Integer accepts surrounding spaces and one leading sign, and InvariantCulture
    ''' fixes the sign characters regardless of machine settings. For example, " +42 " becomes "42"
    ''' and "-7" stays "-7". Text that is not an integer, such as "4.5" or "12a", raises
    ''' FormatException. Values beyond the Long range raise OverflowException, and Nothing raises
    ''' ArgumentNullException, in each case before any query is built.
    ''' </summary>
    Private Function NumeroInteiroSql(ByVal valor As String) As String
        Return Long.Parse(valor, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
