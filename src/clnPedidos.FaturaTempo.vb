' Builds and runs two MySQL queries for clnPedidos that return one row per exam of an order. Each
' row is joined with client, requisitante, convenio plan, exam, section and material, and with
' report dates when a report row exists. PesquisarPedidoFaturaTempo filters by an order date range
' and by optional convenio, requisitante, instituicao, exam list, posto de coleta and workflow
' stage. It also adds columns that break down the time from order to report release.
' PesquisarHistoricoPedidoCliente returns similar rows for a single client, without the time
' columns. Both build the statement as text in a StringBuilder, hand it to
' clsDados.RetornarDataSet and return that DataSet unchanged.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class clnPedidos

    ''' <summary>
    ''' Returns the exam rows for orders dated between pData1 and pData2, narrowed by the optional
    ''' filters appended below. Each filter value goes into the SQL text as written, but only after
    ''' the parse, regex or IsNumeric check made for that parameter. A value that fails its check
    ''' adds no condition, so the filter is dropped silently rather than raising an error.
    ''' </summary>
    Public Function PesquisarPedidoFaturaTempo(ByVal pData1 As String, ByVal pData2 As String, ByVal pIdConvenio As String, ByVal pCampo As String, ByVal pTodos As Boolean, ByVal pRequisitante As String, ByVal pInstituicao As String, ByVal vListaExames As String, ByVal pidpostodecoleta As String) As DataSet

        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim strSql As New StringBuilder

        strSql.Append("  SELECT ")
        strSql.Append("    tbclientes.nome as nomecliente, ")
        strSql.Append("    tbclientes.nome, ")
        strSql.Append("    tbclientes.idcliente, ")
        strSql.Append("    tbclientes.datanascimento, ")
        strSql.Append("    tbclientes.numcartaonacional, ")
        strSql.Append("    tbclientes.matriculaconvenio, ")
        strSql.Append("    tbpedidos.idpedido,")
        strSql.Append("    tbpedidos.idadestr,")
        strSql.Append("    tbrequisitantes.nome as nomerequisitante,")
        strSql.Append("    tbconselhos.sigla, ")
        strSql.Append("    tbrequisitantes.ufconselhodeclasse,")
        strSql.Append("    tbrequisitantes.numeronoconselho,")
        strSql.Append("    tbclientes.sexo, ")
        ' Maps the numeric sexo code to a label: 0 gives 'Masculino', 1 gives 'Feminino', and
        ' anything else, including NULL, gives 'Não informado'.
        strSql.Append("    case")
        strSql.Append("      when tbclientes.sexo = 0 then ")
        strSql.Append("           'Masculino'")
        strSql.Append("      when tbclientes.sexo = 1 then ")
        strSql.Append(" 	        'Feminino' ")
        strSql.Append("      else")
        strSql.Append("           'Não informado'")
        strSql.Append("    end")
        strSql.Append("    as sexostr,")
        strSql.Append("    tbpedidos.data as datapedido,")
        strSql.Append("    tbpedidos.data,")
        strSql.Append("    tbpedidos.horario,")
        strSql.Append("    tbpedidos.numeroguiaautorizacao,")
        strSql.Append("    tbpedidos.dataemissaoguia,")
        strSql.Append("    tbpostosdecoleta.descricao as posto, ")
        strSql.Append("    tbconvenios.nome as nomeconvenio,")
        strSql.Append("    tbconvenios.tipovalor,")
        strSql.Append("    tbconvenioplanos.descricao as descricaoplano,")
        strSql.Append("    tbexames.descricao as exame,")
        strSql.Append("    tbexames.codamb,")
        strSql.Append("    tbpedidos.totalchs, ")
        strSql.Append("    tbpedidos.totalreal, ")
        strSql.Append("    tbpedidos.qtdexames, ")
        strSql.Append("    tbpedidos.totaladicional,")
        strSql.Append("    tbpedidos.totaladiantamento,")
        strSql.Append("    tbpedidos.totaldesconto, ")
        strSql.Append("    tbpedidos.totaladicionalclie,")
        strSql.Append("    tbpedidos.totaladicionalconv,")
        strSql.Append("    tbpedidos.totaldescontoclie, ")
        strSql.Append("    tbpedidos.totaldescontoconv, ")
        ' The part the client pays is the charge minus the convenio's percentage of it. For
        ' example, valoracobrar 100 and percentualpagoconvenio 30 give 100 - 30 = 70.
        strSql.Append("    (tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) as totalcliente, ")
        ' Computed as the charge minus the client's part, which leaves the convenio's percentage.
        ' With the same 100 and 30, this gives 100 - (100 - 30) = 30, so totalcliente +
        ' totalconvenio always equals valoracobrar.
        strSql.Append("    (tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) as totalconvenio ,")
        strSql.Append("    tbpedidos.senhautorizacao, ")
        strSql.Append("    tbpedidos.validadesenha, ")
        strSql.Append("    tbpedidos.dataautorizacao as dataautorizacao_pedido, ")
        strSql.Append("    tbpedidos.horaautorizacao, ")

        strSql.Append("    tbpedidosexames.idpedidoexame, ")
        strSql.Append("    tbpedidosexames.idexame, ")
        strSql.Append("    tbpedidosexames.valoradicionalacobrar, ")
        strSql.Append("    tbpedidosexames.valoracobrar, ")
        strSql.Append("    tbpedidosexames.valoracobrarcliente, ")
        strSql.Append("    tbpedidosexames.percentualpagoconvenio, ")
        strSql.Append("    tbpedidosexames.valorreal, ")
        strSql.Append("    tbpedidosexames.qtdch, ")
        strSql.Append("    tbpedidosexames.materialpendente, ")
        strSql.Append("    tbpedidosexames.dataprevistaentreda, ")
        strSql.Append("    tbpedidosexames.datacoleta, ")
        strSql.Append("    tbpedidosexames.dataautorizacao, ")
        strSql.Append("    tbpedidosexames.horariocoleta, ")
        strSql.Append("    tbpedidosexames.areacoleta, ")
        strSql.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")


        strSql.Append("    tbpedidosexameslaudos.datadigitacao, ")
        strSql.Append("    tbpedidosexameslaudos.dataliberacao, ")
        strSql.Append("    tbpedidosexameslaudos.horarioliberacao, ")
        strSql.Append("    tbpedidosexameslaudos.dataimpressao, ")
        strSql.Append("    tbpedidosexameslaudos.dataentrega, ")
        strSql.Append("    tbpedidosexameslaudos.entreguepara, ")

        strSql.Append("    tbmateriais.descricao as material, ")
        strSql.Append("    tbsecoes.descricao as secao, ")
        strSql.Append("    tbinstituicoes.razaosocial, ")
        strSql.Append("    tbusuarios.usuario, ")

        ' The start instant is the order's data plus horario with ':00' appended, and the end
        ' instant is the report's dataliberacao plus horarioliberacao. Both are parsed by
        ' STR_TO_DATE. anos is the number of whole years between them. With no matching laudo row
        ' the end parts are NULL, CONCAT yields NULL, and this and every following time column
        ' come out NULL.
        strSql.Append("     TIMESTAMPDIFF(YEAR, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) as anos, ")
        ' meses counts the whole months left after moving the start forward by anos years, giving
        ' the month remainder below one year.
        strSql.Append("     TIMESTAMPDIFF(MONTH, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(YEAR, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) YEAR, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) as meses, ")
        ' Moves the start forward by the total number of whole months, not by anos plus meses, and
        ' counts the remaining whole days. dias is therefore the day remainder after all full
        ' months.
        strSql.Append("     TIMESTAMPDIFF(DAY, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(MONTH, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) MONTH, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) as dias, ")
        ' Same pattern one unit down: the start is moved forward by all whole days, and horas
        ' holds the hour remainder, from 0 to 23.
        strSql.Append("     TIMESTAMPDIFF(HOUR, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(DAY, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) DAY, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) as horas, ")
        ' The start is moved forward by all whole hours, and minutos holds the minute remainder,
        ' from 0 to 59.
        strSql.Append("     TIMESTAMPDIFF(MINUTE, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(HOUR,  STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) HOUR, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) as minutos, ")

        ' minutos_totais is dias*1440 + horas*60 + minutos, recomputed inline because SELECT
        ' aliases cannot be reused in the same list. For a release 2 days, 3 hours and 15 minutes
        ' after the order, this gives 2880 + 180 + 15 = 3075. Whole months and years are not added
        ' in.
        strSql.Append("  ( (TIMESTAMPDIFF(DAY, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(MONTH, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) MONTH, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s'))*1440) + ")
        strSql.Append("  (TIMESTAMPDIFF(HOUR, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(DAY, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) DAY, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s'))*60) + ")
        strSql.Append("  TIMESTAMPDIFF(MINUTE, STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s') + INTERVAL TIMESTAMPDIFF(HOUR,  STR_TO_DATE(concat(tbpedidos.`data`,' ', tbpedidos.horario,':00'),'%Y-%m-%d %H:%i:%s'), STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s')) HOUR, STR_TO_DATE(concat(tbpedidosexameslaudos.dataliberacao, ' ', tbpedidosexameslaudos.horarioliberacao,':00'),'%Y-%m-%d %H:%i:%s'))	) as minutos_totais ")

        ' Inner joins drop any exam row whose order, exam, section, client, plan, requisitante,
        ' material, convenio or conselho has no match. The left joins keep rows that lack an
        ' instituicao, usuario, laudo or posto, leaving those columns NULL.
        strSql.Append("  FROM ")
        strSql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSql.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        strSql.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        ' The plan must match on both idconvenioplano and idconvenio, so an order whose plan
        ' belongs to a different convenio is excluded.
        strSql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSql.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        strSql.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        strSql.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        strSql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        strSql.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        strSql.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")

        ' Both bounds are inclusive. The text FormatoDataSql returns is concatenated straight into
        ' the WHERE clause, and the optional conditions below are all ANDed onto it.
        strSql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")


        ' The string "9999" skips the convenio condition. Any other value goes through
        ' Long.TryParse, and a non-numeric value leaves vIdConvenio at 0, so the condition becomes
        ' idconvenio = 0.
        If pIdConvenio <> "9999" Then
            Dim vIdConvenio As Long
            Long.TryParse(pIdConvenio, vIdConvenio)
            strSql.Append("   and tbconvenios.idconvenio = " & vIdConvenio & " ")
        End If

        ' When pTodos is True, none of the workflow-stage conditions are added.
        If pTodos = False Then
            If pCampo <> "" Then
                ' pCampo is appended as a column name only if it consists solely of letters,
                ' digits, underscores and dots. The added condition keeps rows where that column
                ' is still NULL, meaning that stage has not happened.
                If Regex.IsMatch(pCampo, "^[A-Za-z0-9_.]+$") Then
                    strSql.Append(" and (" & pCampo & " is null) ")
                End If
            End If

            ' Each recognised stage also requires the previous stage to have a date with a year
            ' above 1900. The chain runs datacoleta, datadigitacao, dataliberacao, dataimpressao,
            ' dataentrega. For example, pCampo dataentrega returns reports that are printed but
            ' not yet delivered. year(NULL) compares as NULL, so rows missing the previous stage
            ' are excluded too. Other column names get only the NULL test.
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    strSql.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    strSql.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    strSql.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    strSql.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                ' An empty pCampo adds no NULL test above and instead returns only rows whose
                ' report has a dataentrega.
                Case ""
                    strSql.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select

        End If

        ' After the normalisation at the top, only strings IsNumeric accepts are appended, exactly
        ' as passed. Any other text is ignored and leaves the requisitante unfiltered.
        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) Then
                strSql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        ' Follows the same rule as the requisitante filter, using "TODAS" as the no-filter value.
        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) Then
                strSql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        'Verificando se esta vazio
        If Trim(vListaExames) <> "" Then
            ' The list must already include its parentheses, because it is appended directly after
            ' "in". For example, "(3,7,12)" yields "idexame in(3,7,12)". Only digits, commas,
            ' parentheses, whitespace and hyphens pass the check, and a list that fails adds no
            ' exam filter at all.
            If Regex.IsMatch(vListaExames, "^[0-9,()\s-]+$") Then
                strSql.Append(" and tbpedidosexames.idexame in" & vListaExames & " ")
            End If
        End If

        ' An empty string, or Nothing (which VB compares equal to ""), skips this filter. A
        ' non-numeric value is also ignored.
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                strSql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        ' Sorting by client name, then order id, then exam description keeps each client's orders
        ' together and each order's exams together in the returned rows.
        strSql.Append(" ORDER BY tbclientes.nome, tbpedidos.idpedido, tbexames.descricao;")

        Dim strsql1 As String
        strsql1 = strSql.ToString

        Dim dd As New clsDados
        Dim ds As DataSet
        ' The finished text is executed through clsDados, and the resulting DataSet is passed back
        ' as is.
        ds = dd.RetornarDataSet(strsql1)
        Return ds

    End Function

    ''' <summary>
    ''' Returns every exam row of every order for one client, with no date or workflow filter. The
    ''' columns match the first method's except for horario, horarioliberacao, posto and the
    ''' elapsed-time fields, and the posto de coleta join is absent.
    ''' </summary>
    Public Function PesquisarHistoricoPedidoCliente(ByVal pidCliente As String) As DataSet

        Dim strSql As New StringBuilder

        strSql.Append("  SELECT ")
        strSql.Append("    tbclientes.nome as nomecliente, ")
        strSql.Append("    tbclientes.nome, ")
        strSql.Append("    tbclientes.idcliente, ")
        strSql.Append("    tbclientes.datanascimento, ")
        strSql.Append("    tbclientes.numcartaonacional, ")
        strSql.Append("    tbclientes.matriculaconvenio, ")
        strSql.Append("    tbpedidos.idpedido,")
        strSql.Append("    tbpedidos.idadestr,")
        strSql.Append("    tbrequisitantes.nome as nomerequisitante,")
        strSql.Append("    tbconselhos.sigla, ")
        strSql.Append("    tbrequisitantes.ufconselhodeclasse,")
        strSql.Append("    tbrequisitantes.numeronoconselho,")
        strSql.Append("    tbclientes.sexo, ")
        strSql.Append("    case")
        strSql.Append("      when tbclientes.sexo = 0 then ")
        strSql.Append("           'Masculino'")
        strSql.Append("      when tbclientes.sexo = 1 then ")
        strSql.Append(" 	        'Feminino' ")
        strSql.Append("      else")
        strSql.Append("           'Não informado'")
        strSql.Append("    end")
        strSql.Append("    as sexostr,")
        strSql.Append("    tbpedidos.data as datapedido,")
        strSql.Append("    tbpedidos.data,")
        strSql.Append("    tbpedidos.numeroguiaautorizacao,")
        strSql.Append("    tbpedidos.dataemissaoguia,")
        strSql.Append("    tbconvenios.nome as nomeconvenio,")
        strSql.Append("    tbconvenios.tipovalor,")
        strSql.Append("    tbconvenioplanos.descricao as descricaoplano,")
        strSql.Append("    tbexames.descricao as exame,")
        strSql.Append("    tbexames.codamb,")
        strSql.Append("    tbpedidos.totalchs, ")
        strSql.Append("    tbpedidos.totalreal, ")
        strSql.Append("    tbpedidos.qtdexames, ")
        strSql.Append("    tbpedidos.totaladicional,")
        strSql.Append("    tbpedidos.totaladiantamento,")
        strSql.Append("    tbpedidos.totaldesconto, ")
        strSql.Append("    tbpedidos.totaladicionalclie,")
        strSql.Append("    tbpedidos.totaladicionalconv,")
        strSql.Append("    tbpedidos.totaldescontoclie, ")
        strSql.Append("    tbpedidos.totaldescontoconv, ")
        strSql.Append("    (tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) as totalcliente, ")
        strSql.Append("    (tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) as totalconvenio ,")
        strSql.Append("    tbpedidos.senhautorizacao, ")
        strSql.Append("    tbpedidos.validadesenha, ")
        strSql.Append("    tbpedidos.dataautorizacao as dataautorizacao_pedido, ")
        strSql.Append("    tbpedidos.horaautorizacao, ")

        strSql.Append("    tbpedidosexames.idpedidoexame, ")
        strSql.Append("    tbpedidosexames.idexame, ")
        strSql.Append("    tbpedidosexames.valoradicionalacobrar, ")
        strSql.Append("    tbpedidosexames.valoracobrar, ")
        strSql.Append("    tbpedidosexames.valoracobrarcliente, ")
        strSql.Append("    tbpedidosexames.percentualpagoconvenio, ")
        strSql.Append("    tbpedidosexames.valorreal, ")
        strSql.Append("    tbpedidosexames.qtdch, ")
        strSql.Append("    tbpedidosexames.materialpendente, ")
        strSql.Append("    tbpedidosexames.dataprevistaentreda, ")
        strSql.Append("    tbpedidosexames.datacoleta, ")
        strSql.Append("    tbpedidosexames.dataautorizacao, ")
        strSql.Append("    tbpedidosexames.horariocoleta, ")
        strSql.Append("    tbpedidosexames.areacoleta, ")
        strSql.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        strSql.Append("    tbpedidosexameslaudos.datadigitacao, ")
        strSql.Append("    tbpedidosexameslaudos.dataliberacao, ")
        strSql.Append("    tbpedidosexameslaudos.dataimpressao, ")
        strSql.Append("    tbpedidosexameslaudos.dataentrega, ")
        strSql.Append("    tbpedidosexameslaudos.entreguepara, ")
        strSql.Append("    tbmateriais.descricao as material, ")
        strSql.Append("    tbsecoes.descricao as secao, ")
        strSql.Append("    tbinstituicoes.razaosocial, ")
        strSql.Append("    tbusuarios.usuario ")
        strSql.Append("  FROM ")
        strSql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSql.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        strSql.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        strSql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSql.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        strSql.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        strSql.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        strSql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        strSql.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")

        ' A pidCliente that does not parse as a Long leaves vIdCliente at 0, so the query runs
        ' with idcliente = 0 instead of failing.
        Dim vIdCliente As Long
        Long.TryParse(pidCliente, vIdCliente)
        strSql.Append("   WHERE tbclientes.idcliente = " & vIdCliente & "")
        ' Uses the same ordering as the date-range query, grouping rows by order and then by exam
        ' description.
        strSql.Append(" ORDER BY tbclientes.nome, tbpedidos.idpedido, tbexames.descricao;")

        Dim strSql2 As String
        strSql2 = strSql.ToString

        Dim dd As New clsDados
        Dim ds As DataSet
        ' Query execution and connection handling are delegated to clsDados, and its DataSet is
        ' returned directly.
        ds = dd.RetornarDataSet(strSql2)
        Return ds

    End Function

End Class
