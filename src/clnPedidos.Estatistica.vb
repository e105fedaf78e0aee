' Builds and runs two report queries over ordered exams, each returned as the DataSet from
' clsDados.RetornarDataSet. PesquisarPedidoCompleto joins every ordered exam with its order,
' patient, requester, plan, material, collection point and optional report dates, then narrows
' rows by date range, agreement, report stage, requester, institution, collection point and an
' exam id list. PesquisarPedidoEstatistica uses the same columns and filters, but first looks up a
' statistic by description, collects that statistic's exam ids and result conditions, and
' inner-joins report results so that only results meeting those conditions appear, each with its
' label. The two private regex helpers check the caller-supplied column name and id list before
' either goes into the SQL text. Each call builds its SQL afresh in local variables, so the
' methods share no state.
Partial Public Class clnPedidos

    ''' <summary>
    ''' pData1 and pData2 set an inclusive range on tbpedidos.data. pIdConvenio "9999" means every
    ''' agreement. With pTodos False, pCampo picks the report stage that is still pending.
    ''' vListaExames must bring its own parentheses, or it is ignored.
    ''' </summary>
    Public Function PesquisarPedidoCompleto(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String,
                                   pInstituicao As String, pidpostodecoleta As String, vListaExames As String) As DataSet

        Dim lSql As String, lDatas As DataSet, lDados As clsDados
        ' An empty or "0" requester or institution becomes a sentinel word, so the filter blocks
        ' further down add nothing for it.
        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim sql As New System.Text.StringBuilder
        sql.Append("  SELECT ")
        sql.Append("    tbclientes.nome as nomecliente, ")
        sql.Append("    tbclientes.nome, ")
        sql.Append("    tbclientes.datanascimento, ")
        sql.Append("    tbclientes.numcartaonacional, ")
        sql.Append("    tbclientes.matriculaconvenio, ")
        sql.Append("    tbpedidos.idpedido,")
        sql.Append("    tbpedidos.idadestr,")
        sql.Append("    tbpedidos.previstaentrega, ")
        sql.Append("    tbpedidos.horarioentrega, ")
        sql.Append("    tbrequisitantes.nome as nomerequisitante,")
        sql.Append("    tbconselhos.sigla, ")
        sql.Append("    tbrequisitantes.ufconselhodeclasse,")
        sql.Append("    tbrequisitantes.numeronoconselho,")
        sql.Append("    tbclientes.sexo, ")
        sql.Append("    tbclientes.datanascimento, ")
        sql.Append("    case")
        sql.Append("      when tbclientes.sexo = 0 then ")
        sql.Append("           'Masculino'")
        sql.Append("      when tbclientes.sexo = 1 then ")
        sql.Append(" 	        'Feminino' ")
        sql.Append("      else")
        sql.Append("           'Não informado'")
        sql.Append("    end")
        sql.Append("    as sexostr,")
        sql.Append("    tbpedidos.data as datapedido,")
        sql.Append("    tbpedidos.data,")
        sql.Append("    tbpedidos.numeroguiaautorizacao,")
        sql.Append("    tbpedidos.dataemissaoguia,")
        sql.Append("    tbconvenios.nome as nomeconvenio,")
        sql.Append("    tbconvenios.tipovalor,")
        sql.Append("    tbconvenioplanos.descricao as descricaoplano,")
        sql.Append("    tbexames.descricao as exame,")
        sql.Append("    tbexames.codamb,")
        sql.Append("    tbexames.cbhpm,")
        sql.Append("    tbexames.codsus,")
        sql.Append("    tbpedidos.totalchs, ")
        sql.Append("    tbpedidos.totalreal, ")
        sql.Append("    tbpedidos.qtdexames, ")
        sql.Append("    tbpedidos.totaladicional,")
        sql.Append("    tbpedidos.totaladiantamento,")
        sql.Append("    tbpedidos.totaldesconto, ")
        sql.Append("    tbpedidos.totalconvenio, ")
        sql.Append("    tbpedidos.totaladicionalclie,")
        sql.Append("    tbpedidos.totaladicionalconv,")
        sql.Append("    tbpedidos.totaldescontoclie, ")
        sql.Append("    tbpedidos.totaldescontoconv, ")
        sql.Append("    tbpedidos.totalcliente, ")
        sql.Append("    tbpedidosexames.idpedidoexame, ")
        sql.Append("    tbpedidosexames.idexame, ")
        sql.Append("    tbpedidosexames.valorpago, ")
        sql.Append("    tbpedidosexames.valoracobrarcliente, ")
        sql.Append("    tbpedidosexames.valoradicionalacobrar, ")
        sql.Append("    tbpedidosexames.valoracobrar, ")
        sql.Append("    tbpedidosexames.percentualpagoconvenio, ")
        sql.Append("    tbpedidosexames.valorreal, ")
        sql.Append("    tbpedidosexames.qtdch, ")
        sql.Append("    tbpedidosexames.materialpendente, ")
        sql.Append("    tbpedidosexames.dataprevistaentreda, ")
        sql.Append("    tbpedidosexames.datacoleta, ")
        sql.Append("    tbpedidosexames.dataautorizacao, ")
        sql.Append("    tbpedidosexames.horariocoleta, ")
        sql.Append("    tbpedidosexames.areacoleta, ")
        sql.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        sql.Append("    tbpedidosexameslaudos.datadigitacao, ")
        sql.Append("    tbpedidosexameslaudos.dataliberacao, ")
        sql.Append("    tbpedidosexameslaudos.dataimpressao, ")
        sql.Append("    tbpedidosexameslaudos.dataentrega, ")
        sql.Append("    tbpedidosexameslaudos.entreguepara, ")
        sql.Append("    tbpedidosexameslaudos.horarioentrega, ")
        sql.Append("    tbmateriais.descricao as material, ")
        sql.Append("    tbinstituicoes.razaosocial, ")
        sql.Append("    tbpostosdecoleta.descricao as posto, ")
        sql.Append("    tbusuarios.usuario ")
        ' tbpedidosexames drives the query, so there is one row per ordered exam. The inner joins
        ' drop any exam whose order, exam, patient, plan, requester, material, agreement, council
        ' or collection point row is missing. Institution, user and report rows are optional and
        ' leave their columns NULL.
        sql.Append("  FROM ")
        sql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        sql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        sql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        sql.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        ' The plan is matched on both plan id and agreement id, so a plan id used under another
        ' agreement does not join.
        sql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        sql.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        sql.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        sql.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        sql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        sql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        sql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        sql.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        sql.Append(" 	 INNER JOIN jalnenex.tbpostosdecoleta  tbpostosdecoleta ON tbpedidos.idpostodecoleta= tbpostosdecoleta.idpostodecoleta ")

        ' Both bounds are inclusive. FormatoDataSql turns each date string into the SQL literal
        ' placed here.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        ' "9999" stands for all agreements. Val keeps the leading number of the text, for example
        ' "12abc" gives 12 and "abc" gives 0, so only a number is appended.
        If pIdConvenio <> "9999" Then
            sql.Append("   and tbconvenios.idconvenio = " & Val(pIdConvenio) & " ")
        End If

        ' With pTodos False, the pending stage column must be NULL and the step before it must
        ' hold a real date. For example, "tbpedidosexameslaudos.dataimpressao" keeps reports that
        ' are released but not yet printed. A valid name outside the four cases adds only the IS
        ' NULL test.
        If Not pTodos Then
            ' NomeCampoValido accepts only a plain or table-qualified identifier. If it rejects
            ' pCampo, no IS NULL test is added, but the Select Case below still runs.
            If pCampo <> "" AndAlso NomeCampoValido(pCampo) Then sql.Append(" and (" & pCampo & " is null) ")
            ' The stages run collection, typing, release, printing, delivery. Each case requires
            ' the stage just before the pending one.
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    ' A NULL date makes year() NULL, and NULL fails the comparison. So the row
                    ' needs an actual date, and a placeholder year of 1900 or earlier does not
                    ' count.
                    sql.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    sql.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    sql.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    sql.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                ' When no stage is named, only delivered reports are kept. Because laudos is
                ' left-joined, exams with no report row are excluded here too.
                Case ""
                    sql.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If


        ' The IsNumeric guards mean a non-numeric requester, institution or collection point
        ' applies no filter and raises no error.
        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If
        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If
        ' No sentinel is mapped for the collection point, so "0" filters on id 0 and only an empty
        ' string skips the filter.
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If
        ' The list is appended right after "in", so it must include its own parentheses. "(4, 9
        ' ,12)" passes ListaIdsValida. "4,9" fails, and then the exam filter is dropped entirely.
        If Trim(vListaExames) <> "" Then
            If ListaIdsValida(vListaExames) Then
                sql.Append(" and tbpedidosexames.idexame in" & vListaExames & " ")
            End If
        End If

        ' Sorting by order id, then by exam description, keeps each order's exams together in
        ' alphabetical order.
        sql.Append("  ORDER BY tbpedidos.idpedido, tbexames.descricao;")

        lSql = sql.ToString

        ' The DataSet comes straight from clsDados and is returned without further processing.
        lDados = New clsDados
        lDatas = lDados.RetornarDataSet(lSql)

        Return lDatas

    End Function

    ''' <summary>
    ''' Takes the same parameters as PesquisarPedidoCompleto, except that pestatistica, a statistic
    ''' description, replaces the exam list. The exam ids and result conditions come from that
    ''' statistic's exam rows.
    ''' </summary>
    Public Function PesquisarPedidoEstatistica(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String,
                                   pInstituicao As String, pidpostodecoleta As String, pestatistica As String) As DataSet

        Dim lEstatistica As New clnRestatisticas
        ' Rows are read only when exactly one statistic matches the description. With zero or
        ' several matches, the exam list and conditions stay empty, the fallback result filter
        ' applies, and the statistic id is not added to the tbestatisticaexames join.
        lEstatistica.Buscar("descricao", pestatistica)
        Dim lListaExames As String = "", lFiltroDataEntrega As String = "", lListaCampos As String = ""
        Dim lListaValores As String = ""

        If lEstatistica.NumRegistros = 1 Then

            Dim lEstatisticaExames As New clnEstatisticaexames
            Dim lEstatisticaExamesD As DataSet
            ' Each returned row gives an exam id and may also give a result property id and a
            ' condition value.
            lEstatisticaExamesD = lEstatisticaExames.PesquisarGrid("idestatistica", "=", lEstatistica.idestatistica, "")

            ' Builds a comma list and skips the separator after the last row. For example, ids 4
            ' and 9 give "4 ,9".
            For i = 0 To lEstatisticaExamesD.Tables(0).Rows.Count - 1
                lListaExames = lListaExames & lEstatisticaExamesD.Tables(0).Rows(i)("idexame").ToString
                If i < lEstatisticaExamesD.Tables(0).Rows.Count - 1 Then
                    lListaExames = lListaExames & " ,"
                End If
                ' A row adds a result condition only when it names a non-zero property and a
                ' non-empty condition.
                If lEstatisticaExamesD.Tables(0).Rows(i)("idexamelaudopropriedade_condicao") <> 0 And lEstatisticaExamesD.Tables(0).Rows(i)("condicao") <> "" Then
                    Dim lPropriedades As New clnExameslaudospropriedades
                    ' The property's tipodado decides which result column is compared: 0 is
                    ' numeric, 1 is short text, 2 is date. Any other value adds no condition for
                    ' that row.
                    lPropriedades.Buscar("idexamelaudopropriedade", lEstatisticaExamesD.Tables(0).Rows(i)("idexamelaudopropriedade_condicao"))
                    If lPropriedades.NumRegistros = 1 Then
                        If lPropriedades.tipodado = 0 Then '0 numérico
                            ' The condition is parsed with CDbl under the current culture and
                            ' written with the invariant culture, so "7,5" under a comma-decimal
                            ' culture becomes 7.5. Text that is not numeric compares against 0.
                            lFiltroDataEntrega = lFiltroDataEntrega & " (tbpedidosexameslaudosresultados.idexamelaudopropriedade = " &
                                lEstatisticaExamesD.Tables(0).Rows(i)("idexamelaudopropriedade_condicao").ToString &
                                " and tbpedidosexameslaudosresultados.resultadonumerico = " &
                                If(IsNumeric(lEstatisticaExamesD.Tables(0).Rows(i)("condicao")), CDbl(lEstatisticaExamesD.Tables(0).Rows(i)("condicao")).ToString(System.Globalization.CultureInfo.InvariantCulture), "0") & ") "

                            ' The separator depends on the row's position, not on whether later
                            ' rows add a condition. A trailing " or " can therefore remain, and
                            ' the trim after the loop removes it.
                            If i < lEstatisticaExamesD.Tables(0).Rows.Count - 1 Then
                                lFiltroDataEntrega = lFiltroDataEntrega & " or "
                            End If

                        ElseIf lPropriedades.tipodado = 1 Then 'pequeno
                            ' Single quotes in the condition are doubled so they stay inside the
                            ' literal. No parentheses are needed because SQL binds AND tighter
                            ' than OR, so each property-and-value pair still groups on its own.
                            lFiltroDataEntrega = lFiltroDataEntrega & " tbpedidosexameslaudosresultados.idexamelaudopropriedade = " & lEstatisticaExamesD.Tables(0).Rows(i)("idexamelaudopropriedade_condicao").ToString &
                                " and tbpedidosexameslaudosresultados.resultadotextopequeno = '" & lEstatisticaExamesD.Tables(0).Rows(i)("condicao").ToString.Replace("'", "''") & "' "
                            If i < lEstatisticaExamesD.Tables(0).Rows.Count - 1 Then
                                lFiltroDataEntrega = lFiltroDataEntrega & " or "
                            End If
                        ElseIf lPropriedades.tipodado = 2 Then
                            ' A condition that is not a date compares against the fixed
                            ' '1900-01-01' literal instead.
                            lFiltroDataEntrega = lFiltroDataEntrega & " tbpedidosexameslaudosresultados.idexamelaudopropriedade = " & lEstatisticaExamesD.Tables(0).Rows(i)("idexamelaudopropriedade_condicao").ToString &
                                " and tbpedidosexameslaudosresultados.resultadodata = " &
                                IIf(IsDate(lEstatisticaExamesD.Tables(0).Rows(i)("condicao").ToString), FormatoDataSql(lEstatisticaExamesD.Tables(0).Rows(i)("condicao").ToString), "'1900-01-01'") & " "
                            If i < lEstatisticaExamesD.Tables(0).Rows.Count - 1 Then
                                lFiltroDataEntrega = lFiltroDataEntrega & " or "
                            End If
                        End If
                    Else
                        'resgistro não encontrado!
                    End If
                End If
            Next

        End If

        ' Strips the four-character " or " left when the last rows added no condition.
        If lFiltroDataEntrega.EndsWith(" or ") Then lFiltroDataEntrega = lFiltroDataEntrega.Substring(0, lFiltroDataEntrega.Length - 4)
        ' With no conditions, this fallback keeps every result row with a positive property id, so
        ' the join below still returns data.
        If lFiltroDataEntrega = "" Then lFiltroDataEntrega = "tbpedidosexameslaudosresultados.idexamelaudopropriedade > 0"

        Dim lSql As String, lDatas As DataSet, lDados As clsDados
        ' Same sentinel mapping as in PesquisarPedidoCompleto, for the same filter checks.
        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim sql As New System.Text.StringBuilder
        sql.Append("  SELECT ")
        sql.Append("    tbclientes.nome as nomecliente, ")
        sql.Append("    tbclientes.nome, ")
        sql.Append("    tbclientes.datanascimento, ")
        sql.Append("    tbclientes.numcartaonacional, ")
        sql.Append("    tbclientes.matriculaconvenio, ")
        sql.Append("    tbpedidos.idpedido,")
        sql.Append("    tbpedidos.idadestr,")
        sql.Append("    tbpedidos.previstaentrega, ")
        sql.Append("    tbpedidos.horarioentrega, ")
        sql.Append("    tbrequisitantes.nome as nomerequisitante,")
        sql.Append("    tbconselhos.sigla, ")
        sql.Append("    tbrequisitantes.ufconselhodeclasse,")
        sql.Append("    tbrequisitantes.numeronoconselho,")
        sql.Append("    tbclientes.sexo, ")
        sql.Append("    tbclientes.datanascimento, ")
        sql.Append("    case")
        sql.Append("      when tbclientes.sexo = 0 then ")
        sql.Append("           'Masculino'")
        sql.Append("      when tbclientes.sexo = 1 then ")
        sql.Append(" 	        'Feminino' ")
        sql.Append("      else")
        sql.Append("           'Não informado'")
        sql.Append("    end")
        sql.Append("    as sexostr,")
        sql.Append("    tbpedidos.data as datapedido,")
        sql.Append("    tbpedidos.data,")
        sql.Append("    tbpedidos.numeroguiaautorizacao,")
        sql.Append("    tbpedidos.dataemissaoguia,")
        sql.Append("    tbconvenios.nome as nomeconvenio,")
        sql.Append("    tbconvenios.tipovalor,")
        sql.Append("    tbconvenioplanos.descricao as descricaoplano,")
        sql.Append("    tbexames.descricao as exame,")
        sql.Append("    tbexames.codamb,")
        sql.Append("    tbexames.cbhpm,")
        sql.Append("    tbexames.codsus,")
        sql.Append("    tbpedidos.totalchs, ")
        sql.Append("    tbpedidos.totalreal, ")
        sql.Append("    tbpedidos.qtdexames, ")
        sql.Append("    tbpedidos.totaladicional,")
        sql.Append("    tbpedidos.totaladiantamento,")
        sql.Append("    tbpedidos.totaldesconto, ")
        sql.Append("    tbpedidos.totalconvenio, ")
        sql.Append("    tbpedidos.totaladicionalclie,")
        sql.Append("    tbpedidos.totaladicionalconv,")
        sql.Append("    tbpedidos.totaldescontoclie, ")
        sql.Append("    tbpedidos.totaldescontoconv, ")
        sql.Append("    tbpedidos.totalcliente, ")
        sql.Append("    tbpedidosexames.idpedidoexame, ")
        sql.Append("    tbpedidosexames.idexame, ")
        sql.Append("    tbpedidosexames.valorpago, ")
        sql.Append("    tbpedidosexames.valoracobrarcliente, ")
        sql.Append("    tbpedidosexames.valoradicionalacobrar, ")
        sql.Append("    tbpedidosexames.valoracobrar, ")
        sql.Append("    tbpedidosexames.percentualpagoconvenio, ")
        sql.Append("    tbpedidosexames.valorreal, ")
        sql.Append("    tbpedidosexames.qtdch, ")
        sql.Append("    tbpedidosexames.materialpendente, ")
        sql.Append("    tbpedidosexames.dataprevistaentreda, ")
        sql.Append("    tbpedidosexames.datacoleta, ")
        sql.Append("    tbpedidosexames.dataautorizacao, ")
        sql.Append("    tbpedidosexames.horariocoleta, ")
        sql.Append("    tbpedidosexames.areacoleta, ")
        sql.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        sql.Append("    tbpedidosexameslaudos.datadigitacao, ")
        sql.Append("    tbpedidosexameslaudos.dataliberacao, ")
        sql.Append("    tbpedidosexameslaudos.dataimpressao, ")
        sql.Append("    tbpedidosexameslaudos.dataentrega, ")
        sql.Append("    tbpedidosexameslaudos.entreguepara, ")
        sql.Append("    tbpedidosexameslaudos.horarioentrega, ")
        sql.Append("    tbmateriais.descricao as material, ")
        sql.Append("    tbinstituicoes.razaosocial, ")
        sql.Append("    tbpostosdecoleta.descricao as posto, ")
        ' rotulo comes from the matching statistic exam row. The two result columns hold the
        ' numeric and the short-text value.
        sql.Append("    tbestatisticaexames.rotulo, ")
        sql.Append("    tbpedidosexameslaudosresultados.resultadonumerico, ")
        sql.Append("    tbpedidosexameslaudosresultados.resultadotextopequeno as resultadopequeno, ")
        sql.Append("    tbusuarios.usuario ")
        sql.Append("  FROM ")
        ' The join chain matches PesquisarPedidoCompleto, but the inner join to results after the
        ' left join to laudos drops exams with no report or no matching result. Each matching
        ' result row yields its own row, so one exam can appear several times.
        sql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        sql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        sql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        sql.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        sql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        sql.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        sql.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        sql.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        sql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        sql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        ' The condition string is wrapped in parentheses so its OR terms stay under the laudo id
        ' match. For example, "p = 5 and r = 2 or p = 6 and r = 1" applies only within that laudo.
        sql.Append("     INNER JOIN jalnenex.tbpedidosexameslaudosresultados tbpedidosexameslaudosresultados ON tbpedidosexameslaudos.idpedidoexamelaudo=tbpedidosexameslaudosresultados.idpedidoexamelaudo and (" & lFiltroDataEntrega & ") ")
        ' The filter and this chain act on the same result row. A row survives only when its
        ' property meets a condition (or the fallback) and is also the printed property of a
        ' statistic exam row.
        sql.Append("     INNER JOIN jalnenex.tbexameslaudospropriedades tbexameslaudospropriedades ON tbpedidosexameslaudosresultados.idexamelaudopropriedade=tbexameslaudospropriedades.idexamelaudopropriedade ")
        ' This matches on the result's property and, when one statistic was found, on that
        ' statistic. Every matching statistic-exam row contributes a row and its rotulo.
        sql.Append("     INNER JOIN jalnenex.tbestatisticaexames tbestatisticaexames ON tbestatisticaexames.idexamelaudopropriedade_imprimir=tbexameslaudospropriedades.idexamelaudopropriedade " &
                   If(lEstatistica.NumRegistros = 1, " AND tbestatisticaexames.idestatistica = " & lEstatistica.idestatistica & " ", ""))
        sql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        sql.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        sql.Append(" 	  INNER JOIN jalnenex.tbpostosdecoleta  tbpostosdecoleta ON tbpedidos.idpostodecoleta= tbpostosdecoleta.idpostodecoleta ")

        ' The date, agreement, stage, requester, institution and collection point filters below
        ' behave exactly as in PesquisarPedidoCompleto.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        If pIdConvenio <> "9999" Then
            sql.Append("   and tbconvenios.idconvenio = " & Val(pIdConvenio) & " ")
        End If

        ' The stage chain is the same: the pending column must be NULL and the step before it must
        ' hold a real date. An empty pCampo keeps only delivered reports.
        If Not pTodos Then
            If pCampo <> "" AndAlso NomeCampoValido(pCampo) Then sql.Append(" and (" & pCampo & " is null) ")
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    sql.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    sql.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    sql.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    sql.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    sql.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If


        ' A non-numeric requester, institution or collection point again adds no filter. The
        ' collection point has no "0" sentinel.
        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If
        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If
        ' lListaExames holds bare ids from the statistic rows, so the parentheses are added here
        ' and ListaIdsValida is not used. An empty list means every exam passes.
        If Trim(lListaExames) <> "" Then
            sql.Append(" and tbpedidosexames.idexame in (" & lListaExames & ") ")
        End If

        ' Same sort as PesquisarPedidoCompleto, so each order's rows stay together, ordered by
        ' exam description.
        sql.Append("  ORDER BY tbpedidos.idpedido, tbexames.descricao;")

        lSql = sql.ToString

        ' The statistic query runs through clsDados the same way, and its DataSet is returned
        ' unchanged.
        lDados = New clsDados
        lDatas = lDados.RetornarDataSet(lSql)

        Return lDatas

    End Function

    ''' <summary>
    ''' Accepts "col" or "table.col", where each part starts with a letter or underscore followed by
    ''' letters, digits or underscores. "tbpedidosexameslaudos.dataentrega" matches. "a.b.c" and any
    ''' text with spaces or symbols do not.
    ''' </summary>
    Private Function NomeCampoValido(pNome As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(pNome, "^[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)?$")
    End Function

    ''' <summary>
    ''' Requires a parenthesized list of one or more unsigned integers separated by commas, with
    ''' optional whitespace anywhere. "(1, 22,3)" matches. "()", "(1,)", "1,2" and "(-1)" do not.
    ''' </summary>
    Private Function ListaIdsValida(pLista As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(pLista, "^\s*\(\s*\d+(\s*,\s*\d+)*\s*\)\s*$")
    End Function


End Class
