' Loads one row of tbexameslaudospropriedades, picked by idexamelaudo and tipo, into this object's
' fields. It then reads the lowest and highest linha across every row with the same idexamelaudo.
' Three queries run in order through one clsDados instance: the first fills the per-row fields and
' NumRegistros, the second sets menorlinha, and the third sets maiorlinhaP. The object's fields
' are the only output. Columns that come back NULL keep the values they had before the call, and
' so do all row fields when nothing matches, so a reused instance can carry values over from an
' earlier lookup.
Partial Public Class clnExameslaudospropriedades
    ''' <summary>
    ''' Both parameters are Integers, so each is concatenated into the SQL as its decimal text; for
    ''' example, 12 and 3 give "idexamelaudo = 12 and tipo =3".
    ''' </summary>
    Public Sub BuscarTipoPropriedade(pIdexamelaudo As Integer, pTipoPropriedade As Integer)
        Dim mSQL As String
        ' There is no ORDER BY, so if several rows share the same idexamelaudo and tipo, which one
        ' lands in Rows(0) is up to the database. Only that row is read.
        mSQL = "Select * From jalnenex.tbexameslaudospropriedades Where idexamelaudo = " & pIdexamelaudo & " and tipo =" & pTipoPropriedade & ";"
        Dim vRetorno As DataSet
        Dim Db As New clsDados
        ' Tables(0) is read directly below, so this call must always return a DataSet with at
        ' least one table, even when no row matches.
        vRetorno = Db.RetornarDataSet(mSQL)
        ' NumRegistros is set on every call, including 0 when nothing matches, so callers can test
        ' it to tell whether the fields below were refreshed.
        NumRegistros = vRetorno.Tables(0).Rows.Count
        ' With zero rows, this whole block is skipped and every row field keeps its previous
        ' value; only NumRegistros changes.
        If NumRegistros > 0 Then
            ' Each column follows the same pattern: it is assigned only when not DBNull, because
            ' assigning DBNull to a typed field fails at run time. A NULL column therefore leaves
            ' the field as it was rather than clearing it.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                ' The Object from the cell is converted at run time to the field's declared type,
                ' so a column whose value cannot convert to that type throws here.
                idexamelaudopropriedade = vRetorno.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idexamelaudo")) Then
                idexamelaudo = vRetorno.Tables(0).Rows(0).Item("idexamelaudo")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("ordemimpressao")) Then
                ordemimpressao = vRetorno.Tables(0).Rows(0).Item("ordemimpressao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("coluna")) Then
                coluna = vRetorno.Tables(0).Rows(0).Item("coluna")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("imprimir")) Then
                imprimir = vRetorno.Tables(0).Rows(0).Item("imprimir")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("editar")) Then
                editar = vRetorno.Tables(0).Rows(0).Item("editar")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("grafico")) Then
                grafico = vRetorno.Tables(0).Rows(0).Item("grafico")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("obrigatorio")) Then
                obrigatorio = vRetorno.Tables(0).Rows(0).Item("obrigatorio")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("descricao")) Then
                descricao = vRetorno.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedescricaonegrito")) Then
                fontedescricaonegrito = vRetorno.Tables(0).Rows(0).Item("fontedescricaonegrito")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedescricaoitalico")) Then
                fontedescricaoitalico = vRetorno.Tables(0).Rows(0).Item("fontedescricaoitalico")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedescricaosublinhado")) Then
                fontedescricaosublinhado = vRetorno.Tables(0).Rows(0).Item("fontedescricaosublinhado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("alinhamentodescricao")) Then
                alinhamentodescricao = vRetorno.Tables(0).Rows(0).Item("alinhamentodescricao")
            End If
            ' tipo is read back from the row even though the query already filtered on it, so
            ' after a match it equals pTipoPropriedade.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tipo")) Then
                tipo = vRetorno.Tables(0).Rows(0).Item("tipo")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tipodado")) Then
                tipodado = vRetorno.Tables(0).Rows(0).Item("tipodado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tamanho")) Then
                tamanho = vRetorno.Tables(0).Rows(0).Item("tamanho")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("dadopadrao")) Then
                dadopadrao = vRetorno.Tables(0).Rows(0).Item("dadopadrao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("abrev")) Then
                abrev = vRetorno.Tables(0).Rows(0).Item("abrev")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idunidadedadopadrao")) Then
                idunidadedadopadrao = vRetorno.Tables(0).Rows(0).Item("idunidadedadopadrao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("resultadofolhartf")) Then
                resultadofolhartf = vRetorno.Tables(0).Rows(0).Item("resultadofolhartf")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("resultadofolha")) Then
                resultadofolha = vRetorno.Tables(0).Rows(0).Item("resultadofolha")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idunidade")) Then
                idunidade = vRetorno.Tables(0).Rows(0).Item("idunidade")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedadonegrito")) Then
                fontedadonegrito = vRetorno.Tables(0).Rows(0).Item("fontedadonegrito")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedadoitalico")) Then
                fontedadoitalico = vRetorno.Tables(0).Rows(0).Item("fontedadoitalico")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedadosublinhado")) Then
                fontedadosublinhado = vRetorno.Tables(0).Rows(0).Item("fontedadosublinhado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontereferencianegrito")) Then
                fontereferencianegrito = vRetorno.Tables(0).Rows(0).Item("fontereferencianegrito")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontereferenciaitalico")) Then
                fontereferenciaitalico = vRetorno.Tables(0).Rows(0).Item("fontereferenciaitalico")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontereferenciasublinhado")) Then
                fontereferenciasublinhado = vRetorno.Tables(0).Rows(0).Item("fontereferenciasublinhado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("alinhamentodado")) Then
                alinhamentodado = vRetorno.Tables(0).Rows(0).Item("alinhamentodado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("alinhamentoref")) Then
                alinhamentoref = vRetorno.Tables(0).Rows(0).Item("alinhamentoref")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("usaformula")) Then
                usaformula = vRetorno.Tables(0).Rows(0).Item("usaformula")
            End If
            ' formula is copied as stored; this method does not check it against usaformula, which
            ' is loaded independently just above.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("formula")) Then
                formula = vRetorno.Tables(0).Rows(0).Item("formula")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("mostraredicao")) Then
                mostraredicao = vRetorno.Tables(0).Rows(0).Item("mostraredicao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("rotuloedicao")) Then
                rotuloedicao = vRetorno.Tables(0).Rows(0).Item("rotuloedicao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idunidaderesultformula")) Then
                idunidaderesultformula = vRetorno.Tables(0).Rows(0).Item("idunidaderesultformula")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fonteformulanegrito")) Then
                fonteformulanegrito = vRetorno.Tables(0).Rows(0).Item("fonteformulanegrito")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fonteformulaitalico")) Then
                fonteformulaitalico = vRetorno.Tables(0).Rows(0).Item("fonteformulaitalico")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fonteformulasublinhado")) Then
                fonteformulasublinhado = vRetorno.Tables(0).Rows(0).Item("fonteformulasublinhado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("alinhamentoformula")) Then
                alinhamentoformula = vRetorno.Tables(0).Rows(0).Item("alinhamentoformula")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("msgerrodadoembranco")) Then
                msgerrodadoembranco = vRetorno.Tables(0).Rows(0).Item("msgerrodadoembranco")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("msgerroformatoerrado")) Then
                msgerroformatoerrado = vRetorno.Tables(0).Rows(0).Item("msgerroformatoerrado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("permitetextocodificado")) Then
                permitetextocodificado = vRetorno.Tables(0).Rows(0).Item("permitetextocodificado")
            End If
            ' The fonte*, *cor and tamanhofonte* columns that follow are loaded the same way, each
            ' independently. A NULL in one of them leaves only that field stale.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedado")) Then
                fontedado = vRetorno.Tables(0).Rows(0).Item("fontedado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fonteformula")) Then
                fonteformula = vRetorno.Tables(0).Rows(0).Item("fonteformula")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedescricao")) Then
                fontedescricao = vRetorno.Tables(0).Rows(0).Item("fontedescricao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedadocor")) Then
                fontedadocor = vRetorno.Tables(0).Rows(0).Item("fontedadocor")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fonteformulacor")) Then
                fonteformulacor = vRetorno.Tables(0).Rows(0).Item("fonteformulacor")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontedescricaocor")) Then
                fontedescricaocor = vRetorno.Tables(0).Rows(0).Item("fontedescricaocor")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontereferencia")) Then
                fontereferencia = vRetorno.Tables(0).Rows(0).Item("fontereferencia")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("fontereferenciacor")) Then
                fontereferenciacor = vRetorno.Tables(0).Rows(0).Item("fontereferenciacor")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("linha")) Then
                linha = vRetorno.Tables(0).Rows(0).Item("linha")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("colunavlreferencia")) Then
                colunavlreferencia = vRetorno.Tables(0).Rows(0).Item("colunavlreferencia")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tamanhofontedado")) Then
                tamanhofontedado = vRetorno.Tables(0).Rows(0).Item("tamanhofontedado")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tamanhofontedescricao")) Then
                tamanhofontedescricao = vRetorno.Tables(0).Rows(0).Item("tamanhofontedescricao")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("tamanhofonteref")) Then
                tamanhofonteref = vRetorno.Tables(0).Rows(0).Item("tamanhofonteref")
            End If
            ' The last two columns follow the same NULL rule as all the others; nothing after the
            ' block depends on any of these fields.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")) Then
                idintegracaoresultadopropriedade = vRetorno.Tables(0).Rows(0).Item("idintegracaoresultadopropriedade")
            End If
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("opcoesedicao")) Then
                opcoesedicao = vRetorno.Tables(0).Rows(0).Item("opcoesedicao")
            End If


        End If

        ' This query runs whether or not the first one matched. It filters only on idexamelaudo,
        ' not on tipo, so menorlinha describes all rows of that idexamelaudo. The subquery is
        ' correlated on idexamelaudo only, so every outer row carries the same value. For example,
        ' linha values 3, 1, NULL and 5 give menor_linha = 1 on each of the four rows. The table
        ' name here has no schema prefix, so it resolves against the connection's default schema.
        mSQL = "select a.idexamelaudopropriedade, (select linha from tbexameslaudospropriedades where idexamelaudo = a.idexamelaudo and linha is not null order by linha limit 1) as menor_linha from tbexameslaudospropriedades a Where idexamelaudo = " & pIdexamelaudo & ";"
        vRetorno = Db.RetornarDataSet(mSQL)
        ' When the idexamelaudo has no rows at all, the result is empty and menorlinha keeps its
        ' prior value.
        If vRetorno.Tables(0).Rows.Count > 0 Then
            ' Fields with no linha (NULL) are skipped, so this is the lowest line set. It is NULL,
            ' and menorlinha is left unchanged, only when no field of the laudo has a linha.
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("menor_linha")) Then
                menorlinha = vRetorno.Tables(0).Rows(0).Item("menor_linha")
            End If
        End If


        ' This query is shaped like the one above but sorts descending. It also covers all rows of
        ' the idexamelaudo regardless of tipo, and every outer row carries the same subquery
        ' value, so reading Rows(0) is enough. With linha values 3, 1 and 5, maior_linha is 5.
        ' There is no "linha is not null" filter here, so whether a NULL linha is returned first
        ' depends on where the database places NULLs in a descending sort.
        mSQL = "select a.idexamelaudopropriedade, (select linha from tbexameslaudospropriedades where idexamelaudo = a.idexamelaudo order by linha desc limit 1) as maior_linha from tbexameslaudospropriedades a Where idexamelaudo = " & pIdexamelaudo & ";"
        vRetorno = Db.RetornarDataSet(mSQL)
        ' When no rows exist for this idexamelaudo, maiorlinhaP is left unchanged, just as
        ' menorlinha is above.
        If vRetorno.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(vRetorno.Tables(0).Rows(0).Item("maior_linha")) Then
                ' The result goes to maiorlinhaP, a different field from the menorlinha set by the
                ' previous query.
                maiorlinhaP = vRetorno.Tables(0).Rows(0).Item("maior_linha")
            End If
        End If

        ' vRetorno holds only the result of the third query at this point, since each query
        ' assigned a new DataSet to the same variable.
        vRetorno.Dispose()
    End Sub
End Class
