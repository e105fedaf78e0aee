' Builds and runs report queries over lab orders and their exams, each filtered by a date range
' and several optional filters. The three public methods follow the same path: they normalize the
' "all" sentinels, append a fixed SELECT/FROM, add WHERE clauses according to the parameters, then
' pass the finished string to clsDados.RetornarDataSet and return its DataSet. They share one
' stage filter driven by pTodos and pCampo. Two private helpers check the caller-supplied pieces
' that are spliced into the SQL: a column name and an exam id list. Either helper throws
' ArgumentException before any query runs.
Partial Public Class clnPedidos

    ''' <summary>
    ''' Counts distinct orders per half-hour slot of the order time, per calendar day, for a chart.
    ''' Each row carries the slot, day, month number, Portuguese month abbreviation and year.
    ''' </summary>
    Public Function PesquisarPedidoGraficoPedidosPeriodoHorario(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String) As DataSet


        ' "0" and "" are folded into the sentinel words so the later checks need only one
        ' comparison. The other two methods repeat the same rule.
        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim txtSQL As New Text.StringBuilder

        txtSQL.Append(" SELECT")
        ' MID is 1-based and expects an "HH:MM" string. For "14:47", MID(…,4,2) is "47", which is
        ' not below '30', so the slot is "14:" plus '30', giving "14:30". For "09:05" the slot is
        ' "09:00". The comparison is between strings, which works because the minutes have two
        ' digits.
        txtSQL.Append("    if(mid(tbpedidos.horario,4,2) < '30',concat(mid(tbpedidos.horario,1,3),'00'),concat(mid(tbpedidos.horario,1,3),'30')) as horario,")
        txtSQL.Append("    day(tbpedidos.data) as dia,")
        txtSQL.Append("    month(tbpedidos.data) as mes,")
        ' Only values 1 to 12 can come from MONTH() on a real date. The ELSE branch returns the
        ' bare number.
        txtSQL.Append("    case when month(tbpedidos.data) = 1 then 'Jan'")
        txtSQL.Append("         when month(tbpedidos.data) = 2 then 'Fev'")
        txtSQL.Append("         when month(tbpedidos.data) = 3 then 'Mar'")
        txtSQL.Append("         when month(tbpedidos.data) = 4 then 'Abr'")
        txtSQL.Append("         when month(tbpedidos.data) = 5 then 'Mai'")
        txtSQL.Append("         when month(tbpedidos.data) = 6 then 'Jun'")
        txtSQL.Append("         when month(tbpedidos.data) = 7 then 'Jul'")
        txtSQL.Append("         when month(tbpedidos.data) = 8 then 'Ago'")
        txtSQL.Append("         when month(tbpedidos.data) = 9 then 'Set'")
        txtSQL.Append("         when month(tbpedidos.data) =10 then 'Out'")
        txtSQL.Append("         when month(tbpedidos.data) =11 then 'Nov'")
        txtSQL.Append("         when month(tbpedidos.data) =12 then 'Dez'")
        txtSQL.Append("    else month(tbpedidos.data) end as mesextenso,")
        txtSQL.Append("    year(tbpedidos.data) as ano,")
        ' DISTINCT is needed because the FROM starts at the exam rows. An order with three exams
        ' yields three joined rows but counts once, so qtdexames holds orders, not exams.
        txtSQL.Append("    count(distinct tbpedidos.idpedido) as qtdexames")
        txtSQL.Append(" FROM")
        txtSQL.Append("    jalnenex.tbpedidosexames tbpedidosexames INNER JOIN")
        txtSQL.Append(" 	jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido  LEFT OUTER JOIN")
        ' This is a LEFT join so that exams with no report row still appear. Their report dates
        ' come back NULL, which the "is null" stage filter below depends on.
        txtSQL.Append(" 	jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame INNER JOIN")
        txtSQL.Append(" 	jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio INNER JOIN")
        txtSQL.Append(" 	jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio	")
        ' Both bounds are inclusive. The date text is produced by FormatoDataSql, and the same
        ' WHERE opening appears in all three queries.
        txtSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        ' "9999" means every insurer. Any other value goes through Val, so "12abc" filters on 12
        ' and a non-numeric string filters on 0.
        If pIdConvenio <> "9999" Then
            txtSQL.Append("   and tbconvenios.idconvenio = " & Val(pIdConvenio) & " ")
        End If

        ' With pTodos False, the query keeps only exams waiting at one stage. The stage column
        ' must be NULL while the previous stage has happened.
        If pTodos = False Then
            If pCampo <> "" Then
                ' NomeColunaSql throws for anything that is not a plain or table-qualified
                ' identifier. A bad pCampo therefore aborts the method before the query runs.
                txtSQL.Append(" and (" & NomeColunaSql(pCampo) & " is null) ")
            End If

            ' Each stage column is paired with the one before it in the chain collection → typing
            ' → release → printing → delivery. For example, "dataentrega" yields rows with no
            ' delivery date and a print year after 1900. YEAR(NULL) compares as NULL, so rows
            ' missing the earlier date drop out. Any other non-empty pCampo gets only the NULL
            ' test.
            Select Case pCampo

                Case "tbpedidosexameslaudos.dataentrega"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    txtSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                ' When pTodos is False and pCampo is empty, the query keeps only exams that have a
                ' delivery date, which reverses the meaning of the other cases.
                Case ""
                    txtSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")

            End Select

        End If

        If pRequisitante <> "TODOS" Then
            ' Non-numeric values other than the sentinel are ignored silently, so the query runs
            ' without a requester filter.
            If IsNumeric(pRequisitante) Then
                txtSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                txtSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        ' Unlike requester and institution, "0" is not treated as "all" here. A "0" station id is
        ' applied as a filter on station 0.
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                txtSQL.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        txtSQL.Append(" GROUP BY")
        ' GROUP BY repeats the slot expression rather than using its alias, and it keys on day,
        ' month and year. Two dates with the same day number stay separate.
        txtSQL.Append("    	 if(mid(tbpedidos.horario,4,2) < '30',concat(mid(tbpedidos.horario,1,3),'00'),concat(mid(tbpedidos.horario,1,3),'30')), day(tbpedidos.data), month(tbpedidos.data), year(tbpedidos.data)")
        txtSQL.Append(" ORDER BY")
        ' The slot comes first, so rows are ordered by slot across all days and then by date
        ' within each slot. Zero-padded "HH:MM" strings sort chronologically.
        txtSQL.Append("       if(mid(tbpedidos.horario,4,2) < '30',concat(mid(tbpedidos.horario,1,3),'00'),concat(mid(tbpedidos.horario,1,3),'30')), year(tbpedidos.data), month(tbpedidos.data), day(tbpedidos.data)")

        Dim vSQL As String = txtSQL.ToString
        Dim dtb As DataSet
        Dim objDados As New clsDados
        dtb = objDados.RetornarDataSet(vSQL)
        Return dtb
    End Function


    ''' <summary>
    ''' Returns one row per requested exam with patient, order, requester, insurer, price split,
    ''' collection and report dates, material and section. The rows are meant for a map sorted by
    ''' section. Any inner-joined lookup that is missing drops the exam row.
    ''' </summary>
    Public Function PesquisarPedidoCompletoMapa(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String, vListaExames As String) As DataSet


        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim txtSQL As New Text.StringBuilder

        txtSQL.Append("  SELECT ")
        txtSQL.Append("    tbclientes.nome as nomecliente, ")
        txtSQL.Append("    tbclientes.nome, ")
        txtSQL.Append("    tbclientes.idcliente, ")
        txtSQL.Append("    tbclientes.datanascimento, ")
        txtSQL.Append("    tbclientes.numcartaonacional, ")
        txtSQL.Append("    tbclientes.matriculaconvenio, ")
        txtSQL.Append("    tbpedidos.idpedido,")
        txtSQL.Append("    tbpedidos.idadestr,")
        txtSQL.Append("    tbpedidos.previstaentrega, ")
        txtSQL.Append("    tbpedidos.horarioentrega, ")
        txtSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        txtSQL.Append("    tbconselhos.sigla, ")
        txtSQL.Append("    tbrequisitantes.ufconselhodeclasse,")
        txtSQL.Append("    tbrequisitantes.numeronoconselho,")
        txtSQL.Append("    tbclientes.sexo, ")
        txtSQL.Append("    case")
        txtSQL.Append("      when tbclientes.sexo = 0 then ")
        txtSQL.Append("           'Masculino'")
        txtSQL.Append("      when tbclientes.sexo = 1 then ")
        txtSQL.Append(" 	        'Feminino' ")
        txtSQL.Append("      else")
        txtSQL.Append("           'Não informado'")
        txtSQL.Append("    end")
        txtSQL.Append("    as sexostr,")
        txtSQL.Append("    tbpedidos.data as datapedido,")
        txtSQL.Append("    tbpedidos.data,")
        txtSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        txtSQL.Append("    tbpedidos.dataemissaoguia,")
        txtSQL.Append("    tbconvenios.nome as nomeconvenio,")
        txtSQL.Append("    tbconvenios.tipovalor,")
        txtSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        txtSQL.Append("    tbexames.descricao as exame,")
        txtSQL.Append("    tbexames.codamb,")
        txtSQL.Append("    tbpedidos.totalchs, ")
        txtSQL.Append("    tbpedidos.totalreal, ")
        txtSQL.Append("    tbpedidos.qtdexames, ")
        txtSQL.Append("    tbpedidos.totaladicional,")
        txtSQL.Append("    tbpedidos.totaladiantamento,")
        txtSQL.Append("    tbpedidos.totaldesconto, ")
        txtSQL.Append("    tbpedidos.totaladicionalclie,")
        txtSQL.Append("    tbpedidos.totaladicionalconv,")
        txtSQL.Append("    tbpedidos.totaldescontoclie, ")
        txtSQL.Append("    tbpedidos.totaldescontoconv, ")
        ' Patient share is the charged value minus the insurer percentage. For valoracobrar 200
        ' and percentualpagoconvenio 80, this gives 200 − 160 = 40.
        txtSQL.Append("    (tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) as totalcliente, ")
        ' This algebra reduces to valoracobrar × percentage / 100, so with the same numbers it
        ' gives 160. The two columns always add up to valoracobrar.
        txtSQL.Append("    (tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) as totalconvenio ,")
        txtSQL.Append("    tbpedidosexames.idpedidoexame, ")
        txtSQL.Append("    tbpedidosexames.idexame, ")
        txtSQL.Append("    tbpedidosexames.valoradicionalacobrar, ")
        txtSQL.Append("    tbpedidosexames.valoracobrar, ")
        txtSQL.Append("    tbpedidosexames.valoracobrarcliente, ")
        txtSQL.Append("    tbpedidosexames.percentualpagoconvenio, ")
        txtSQL.Append("    tbpedidosexames.valorreal, ")
        txtSQL.Append("    tbpedidosexames.qtdch, ")
        txtSQL.Append("    tbpedidosexames.materialpendente, ")
        txtSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        txtSQL.Append("    tbpedidosexames.datacoleta, ")
        txtSQL.Append("    tbpedidosexames.dataautorizacao, ")
        txtSQL.Append("    tbpedidosexames.horariocoleta, ")
        txtSQL.Append("    tbpedidosexames.areacoleta, ")
        txtSQL.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        txtSQL.Append("    tbpedidosexameslaudos.datadigitacao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataliberacao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataimpressao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataentrega, ")
        txtSQL.Append("    tbpedidosexameslaudos.entreguepara, ")
        txtSQL.Append("    tbmateriais.descricao as material, ")
        txtSQL.Append("    tbsecoes.descricao as secao, ")
        txtSQL.Append("    tbusuarios.usuario ")
        txtSQL.Append("  FROM ")
        txtSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        txtSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        txtSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        txtSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        txtSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        txtSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        txtSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        txtSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        ' The user and report joins are the only optional ones. An order without a user, or an
        ' exam without a report row, still appears with NULLs in those columns.
        txtSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        txtSQL.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        txtSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        txtSQL.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        txtSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        If pIdConvenio <> "9999" Then
            txtSQL.Append("   and tbconvenios.idconvenio = " & Val(pIdConvenio) & " ")
        End If

        If pTodos = False Then
            If pCampo <> "" Then
                txtSQL.Append(" and (" & NomeColunaSql(pCampo) & " is null) ")
            End If

            Select Case pCampo

                Case "tbpedidosexameslaudos.dataentrega"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    txtSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    txtSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")

            End Select

        End If

        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) Then
                txtSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                txtSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                txtSQL.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        ' A blank list means no exam filter. Otherwise the text must be a parenthesised id list,
        ' which ListaExamesSql rebuilds. "in" is followed directly by "(12,7)", which is valid
        ' SQL.
        If Trim(vListaExames) <> "" Then
            txtSQL.Append(" and tbpedidosexames.idexame in" & ListaExamesSql(vListaExames) & " ")
        End If

        ' Sorting by section description, then order id, then exam name keeps each section's
        ' orders together and lists each order's exams alphabetically.
        txtSQL.Append("  ORDER BY tbsecoes.descricao, tbpedidos.idpedido, tbexames.descricao;")

        Dim vSQL As String = txtSQL.ToString
        Dim dtb As DataSet
        Dim objDados As New clsDados
        dtb = objDados.RetornarDataSet(vSQL)
        Return dtb
    End Function

    ''' <summary>
    ''' Same filters and price columns as the section map, plus the collection station, institution
    ''' name and order authorization fields, sorted by patient name. Callers should note that
    ''' vListaExames comes before pidpostodecoleta here, while the map method takes them in the
    ''' reverse order.
    ''' </summary>
    Public Function PesquisarPedidoFatura(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, vListaExames As String, pidpostodecoleta As String) As DataSet


        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim txtSQL As New Text.StringBuilder

        txtSQL.Append("  SELECT ")
        txtSQL.Append("    tbclientes.nome as nomecliente, ")
        txtSQL.Append("    tbclientes.nome, ")
        txtSQL.Append("    tbclientes.idcliente, ")
        txtSQL.Append("    tbclientes.datanascimento, ")
        txtSQL.Append("    tbclientes.numcartaonacional, ")
        txtSQL.Append("    tbclientes.matriculaconvenio, ")
        txtSQL.Append("    tbpedidos.idpedido,")
        txtSQL.Append("    tbpedidos.idadestr,")
        txtSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        txtSQL.Append("    tbconselhos.sigla, ")
        txtSQL.Append("    tbrequisitantes.ufconselhodeclasse,")
        txtSQL.Append("    tbrequisitantes.numeronoconselho,")
        txtSQL.Append("    tbclientes.sexo, ")
        txtSQL.Append("    case")
        txtSQL.Append("      when tbclientes.sexo = 0 then ")
        txtSQL.Append("           'Masculino'")
        txtSQL.Append("      when tbclientes.sexo = 1 then ")
        txtSQL.Append(" 	        'Feminino' ")
        txtSQL.Append("      else")
        txtSQL.Append("           'Não informado'")
        txtSQL.Append("    end")
        txtSQL.Append("    as sexostr,")
        txtSQL.Append("    tbpedidos.data as datapedido,")
        txtSQL.Append("    tbpedidos.data,")
        txtSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        txtSQL.Append("    tbpedidos.dataemissaoguia,")
        ' posto comes from a LEFT join, so it is NULL when the order has no matching collection
        ' station.
        txtSQL.Append("    tbpostosdecoleta.descricao as posto, ")

        txtSQL.Append("    tbconvenios.nome as nomeconvenio,")
        txtSQL.Append("    tbconvenios.tipovalor,")
        txtSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        txtSQL.Append("    tbexames.descricao as exame,")
        txtSQL.Append("    tbexames.codamb,")
        txtSQL.Append("    tbpedidos.totalchs, ")
        txtSQL.Append("    tbpedidos.totalreal, ")
        txtSQL.Append("    tbpedidos.qtdexames, ")
        txtSQL.Append("    tbpedidos.totaladicional,")
        txtSQL.Append("    tbpedidos.totaladiantamento,")
        txtSQL.Append("    tbpedidos.totaldesconto, ")
        txtSQL.Append("    tbpedidos.totaladicionalclie,")
        txtSQL.Append("    tbpedidos.totaladicionalconv,")
        txtSQL.Append("    tbpedidos.totaldescontoclie, ")
        txtSQL.Append("    tbpedidos.totaldescontoconv, ")
        txtSQL.Append("    (tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) as totalcliente, ")
        txtSQL.Append("    (tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) as totalconvenio ,")
        txtSQL.Append("    tbpedidos.senhautorizacao, ")
        txtSQL.Append("    tbpedidos.validadesenha, ")
        txtSQL.Append("    tbpedidos.dataautorizacao as dataautorizacao_pedido, ")
        txtSQL.Append("    tbpedidos.horaautorizacao, ")
        txtSQL.Append("    tbpedidosexames.idpedidoexame, ")
        txtSQL.Append("    tbpedidosexames.idexame, ")
        txtSQL.Append("    tbpedidosexames.valoradicionalacobrar, ")
        txtSQL.Append("    tbpedidosexames.valoracobrar, ")
        txtSQL.Append("    tbpedidosexames.valoracobrarcliente, ")
        txtSQL.Append("    tbpedidosexames.percentualpagoconvenio, ")
        txtSQL.Append("    tbpedidosexames.valorreal, ")
        txtSQL.Append("    tbpedidosexames.qtdch, ")
        txtSQL.Append("    tbpedidosexames.materialpendente, ")
        txtSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        txtSQL.Append("    tbpedidosexames.datacoleta, ")
        txtSQL.Append("    tbpedidosexames.dataautorizacao, ")
        txtSQL.Append("    tbpedidosexames.horariocoleta, ")
        txtSQL.Append("    tbpedidosexames.areacoleta, ")
        txtSQL.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        txtSQL.Append("    tbpedidosexameslaudos.datadigitacao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataliberacao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataimpressao, ")
        txtSQL.Append("    tbpedidosexameslaudos.dataentrega, ")
        txtSQL.Append("    tbpedidosexameslaudos.entreguepara, ")
        txtSQL.Append("    tbmateriais.descricao as material, ")
        txtSQL.Append("    tbsecoes.descricao as secao, ")
        txtSQL.Append("    tbinstituicoes.razaosocial, ")
        txtSQL.Append("    tbusuarios.usuario ")
        txtSQL.Append("  FROM ")
        txtSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        txtSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        txtSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        txtSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        txtSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        txtSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        txtSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        txtSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        ' The institution join is LEFT, so orders with no institution, or an unmatched one, are
        ' kept and razaosocial is NULL.
        txtSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        txtSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        txtSQL.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        txtSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        txtSQL.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        txtSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        txtSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        If pIdConvenio <> "9999" Then
            txtSQL.Append("   and tbconvenios.idconvenio = " & Val(pIdConvenio) & " ")
        End If

        If pTodos = False Then
            If pCampo <> "" Then
                txtSQL.Append(" and (" & NomeColunaSql(pCampo) & " is null) ")
            End If

            Select Case pCampo

                Case "tbpedidosexameslaudos.dataentrega"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    txtSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    txtSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    txtSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")

            End Select

        End If

        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) Then
                txtSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                txtSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        If Trim(vListaExames) <> "" Then
            txtSQL.Append(" and tbpedidosexames.idexame in" & ListaExamesSql(vListaExames) & " ")
        End If

        ' The station filter is appended after the exam list here. This only changes the clause
        ' order, not the result.
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                txtSQL.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        ' Sorting by patient name groups the invoice lines per patient. Order id and exam name
        ' then fix the order inside each patient.
        txtSQL.Append(" ORDER BY tbclientes.nome, tbpedidos.idpedido, tbexames.descricao;")

        Dim vSQL As String = txtSQL.ToString
        Dim dtb As DataSet
        Dim objDados As New clsDados
        dtb = objDados.RetornarDataSet(vSQL)
        Return dtb
    End Function

    ''' <summary>
    ''' Returns pCampo unchanged if it is a single identifier or a table.column pair. Otherwise it
    ''' throws ArgumentException naming pCampo.
    ''' </summary>
    Private Shared Function NomeColunaSql(pCampo As String) As String
        ' The pattern matches "tbpedidosexameslaudos.dataentrega" but rejects "a.b.c", leading
        ' digits, spaces and any punctuation other than one dot.
        If Not Text.RegularExpressions.Regex.IsMatch(pCampo, "^[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)?$") Then
            Throw New ArgumentException("Campo inválido.", "pCampo")
        End If
        Return pCampo
    End Function

    ''' <summary>
    ''' Turns a caller list such as "('12', 7)" into "(12,7)". Each entry is parsed as a 64-bit
    ''' integer and written back in invariant form, and any malformed list raises ArgumentException.
    ''' </summary>
    Private Shared Function ListaExamesSql(vListaExames As String) As String
        Dim lista As String = vListaExames.Trim()
        ' The text must start with "(" and end with ")". A lone "(" fails because it does not end
        ' with ")".
        If Not (lista.StartsWith("(") AndAlso lista.EndsWith(")")) OrElse lista.Length < 2 Then
            Throw New ArgumentException("Lista de exames inválida.", "vListaExames")
        End If
        Dim ids As New Collections.Generic.List(Of String)
        ' Substring strips the outer parentheses before splitting on commas. For "()" this leaves
        ' one empty item, which fails parsing below, so an empty list throws instead of producing
        ' "in()".
        For Each item As String In lista.Substring(1, lista.Length - 2).Split(","c)
            ' Spaces and then surrounding single quotes are removed from each entry, so both
            ' quoted and bare ids are accepted.
            Dim valor As String = item.Trim().Trim("'"c)
            Dim id As Long
            ' NumberStyles.Integer allows a leading sign and surrounding whitespace but no
            ' thousands separators or decimals. Values outside the Long range also fail and throw.
            If Not Long.TryParse(valor, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, id) Then
                Throw New ArgumentException("Lista de exames inválida.", "vListaExames")
            End If
            ids.Add(id.ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        ' The ids are joined in their original order. Duplicates are kept.
        Return "(" & String.Join(",", ids) & ")"
    End Function


End Class
