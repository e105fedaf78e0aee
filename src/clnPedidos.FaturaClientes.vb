' Builds three MySQL reports of lab orders for client billing within a date range. Each report is
' a SQL string assembled in a StringBuilder and run through clsDados.RetornarDataSet, whose
' DataSet is returned unchanged. PesquisarPedidoFaturaDadosClie sums exam amounts per order and
' coverage percentage, PesquisarPedidoFaturaDadosClie2 returns one row per exam with no grouping,
' and PesquisarPedidoFaturaClientes returns one row per order with the totals stored on the order.
' All three share the same joins and WHERE filters for dates, insurer, report step, requester and
' institution; the first and third also filter by exam list and collection site. Values spliced
' into the SQL pass first through CLng, IsNumeric or the two private regex validators at the end,
' which throw before any query runs.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class clnPedidos

    ''' <summary>
    ''' Returns one row per client order and coverage percentage, with totals split between patient
    ''' and insurer. An order whose exams carry two percentages, say 0 and 80, yields two rows. The
    ''' order-level discounts land only on the 0 row, because the window ordering puts the lowest
    ''' percentage first.
    ''' </summary>
    Public Function PesquisarPedidoFaturaDadosClie _
        ( _
            ByVal pData1 As String, _
            ByVal pData2 As String, _
            ByVal pIdConvenio As String, _
            ByVal pCampo As String, _
            ByVal pTodos As Boolean, _
            ByVal pRequisitante As String, _
            ByVal pInstituicao As String, _
            ByVal vListaExames As String, _
            ByVal pidpostodecoleta As String _
        ) As DataSet
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If
        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim lSQL As New StringBuilder

        lSQL.Append("  SELECT ")
        lSQL.Append("    tbclientes.nome as nomecliente, ")
        lSQL.Append("    tbclientes.nome, ")
        lSQL.Append("    tbclientes.idcliente,")
        lSQL.Append("    tbpedidos.idpedido,")
        lSQL.Append("    tbclientes.datanascimento, ")
        lSQL.Append("    tbclientes.numcartaonacional, ")
        lSQL.Append("    tbclientes.matriculaconvenio, ")
        lSQL.Append("    tbclientes.cep, ")
        lSQL.Append("    tbclientes.bairro, ")
        lSQL.Append("    tbclientes.logradouro, ")
        lSQL.Append("    tbclientes.numero, ")
        lSQL.Append("    tbclientes.complemento, ")
        lSQL.Append("    tbclientes.uf, ")
        lSQL.Append("    tbclientes.codmunibge, ")
        lSQL.Append("    tbmunicipio.descricao as cidade, ")
        ' The outer TRIM removes the trailing spaces left when the last parts are empty. The
        ' "CEP:" label is added only when cep is not empty. In MySQL, CONCAT gives NULL if any
        ' argument is NULL, so complemento, municipality and cep are turned into '' when NULL.
        lSQL.Append("    trim(concat(")
        lSQL.Append("    trim(tbclientes.logradouro), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    trim(tbclientes.numero), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    ifnull(trim(tbclientes.complemento),''), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    trim(tbclientes.bairro), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    ifnull(trim(tbmunicipio.descricao),''), ")
        lSQL.Append("    '/',")
        lSQL.Append("    tbclientes.uf, ")
        lSQL.Append("    if(tbclientes.cep<>'',' CEP: ',''),")
        lSQL.Append("    ifnull(tbclientes.cep,'') ")
        lSQL.Append("    )) as endereco, ")
        lSQL.Append("    tbclientes.rg, ")
        lSQL.Append("    tbclientes.cpf, ")
        lSQL.Append("    tbpedidos.idadestr,")
        lSQL.Append("    tbclientes.sexo, ")
        lSQL.Append("    tbpedidos.data as datapedido,")
        lSQL.Append("    tbpedidosexames.percentualpagoconvenio, ")
        ' MAX rather than SUM because every exam row of an order repeats the same order-level
        ' advance; summing would multiply it by the number of exam rows in the group.
        lSQL.Append("    max(tbpedidos.totaladiantamento) as totaladiantamento,")
        lSQL.Append("    sum(tbpedidosexames.valoracobrar) as valoracobrar, ")
        ' Patient share for each exam: 100 charged at 80 percent coverage gives 100 - 80 = 20. The
        ' order-level discount and addition are outside the SUM and go only on the order's first
        ' row (lowest percentage), so an order split into several rows counts them once.
        lSQL.Append("   sum(tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) - if(row_number() over (partition by tbpedidos.idpedido order by tbpedidosexames.percentualpagoconvenio) = 1, tbpedidos.totaldescontoclie - tbpedidos.totaladicionalclie, 0) as totalcliente, ")
        ' The insurer share reduces to valoracobrar * percentage / 100: 100 at 80 percent gives
        ' 100 - (100 - 80) = 80. On the order's first row the insurer discount minus the insurer
        ' addition is then subtracted, so with discount 5 and addition 2 that row shows 80 - 3 =
        ' 77.
        lSQL.Append("    sum(tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) - if(row_number() over (partition by tbpedidos.idpedido order by tbpedidosexames.percentualpagoconvenio) = 1, tbpedidos.totaldescontoconv - tbpedidos.totaladicionalconv, 0) as totalconvenio ")
        lSQL.Append("  FROM ")
        ' Exam rows drive the query, so an order with no exam rows never appears. The INNER JOINs
        ' to exams, sections, clients, plans, requesters, materials, insurers and councils drop
        ' any row whose reference has no match. The LEFT joins keep rows that lack a municipality,
        ' institution, user or report record.
        lSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        lSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        lSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        lSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        lSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        ' The left join keeps clients whose municipality code has no match; the address expression
        ' above turns the resulting NULL description into ''.
        lSQL.Append("     LEFT  JOIN jalnenex.tbmunicipio tbmunicipio ON tbclientes.codmunibge=tbmunicipio.codmunibge ")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        lSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        lSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        lSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        ' An exam with no report row gets NULL in every tbpedidosexameslaudos column. It therefore
        ' passes the "is null" step test below but fails any year(...) > 1900 test on those
        ' columns.
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        lSQL.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        ' Both bounds are inclusive; the text of pData1 and pData2 goes through FormatoDataSql
        ' before being placed in the SQL.
        lSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        ' "9999" means every insurer. Any other value goes through CLng, so only an integer
        ' reaches the SQL, and non-numeric text raises an InvalidCastException before the query
        ' runs.
        If Not pIdConvenio = "9999" Then
            lSQL.Append("   and tbconvenios.idconvenio = " & CLng(pIdConvenio) & " ")
        End If

        ' With pTodos True no report-step filter is applied at all. Otherwise pCampo names the
        ' step still pending: that column must be NULL while the step before it must carry a real
        ' date.
        If pTodos = False Then
            ' The column name is checked by ValidarCampoSql, which throws for anything but a plain
            ' or table-qualified identifier.
            If Not pCampo = "" Then
                lSQL.Append(" and (" & ValidarCampoSql(pCampo) & " is null) ")
            End If
            ' Each case requires the preceding step in the chain: collection, typing, release,
            ' printing, delivery. For pCampo "tbpedidosexameslaudos.dataimpressao" the filter
            ' keeps exams that were released (dataliberacao year above 1900) but not yet printed.
            ' Because year(NULL) is NULL, a missing earlier date also excludes the row. An empty
            ' pCampo instead keeps only delivered exams, and any other valid column gets just its
            ' IS NULL test.
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    lSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    lSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If
        ' A requester value that is neither the sentinel nor numeric adds no condition, so the
        ' query then covers all requesters.
        If Not pRequisitante = "TODOS" Then
            If IsNumeric(pRequisitante) Then
                lSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If
        ' Same rule for the institution: non-numeric text is ignored rather than rejected.
        If Not pInstituicao = "TODAS" Then
            If IsNumeric(pInstituicao) Then
                lSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If
        ' A blank or whitespace-only list means no exam filter. Otherwise the list must already
        ' carry its parentheses, e.g. "(12, 15)" yields "idexame in(12, 15)".
        If Not Trim(vListaExames) = "" Then
            lSQL.Append(" and tbpedidosexames.idexame in" & ValidarListaExamesSql(vListaExames) & " ")
        End If
        ' An empty collection site means all sites; non-numeric text is ignored, as with requester
        ' and institution.
        If Not pidpostodecoleta = "" Then
            If IsNumeric(pidpostodecoleta) Then
                lSQL.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If
        ' Grouping by order plus percentualpagoconvenio is what splits an order into one row per
        ' distinct coverage percentage. The window function in the totals is evaluated over these
        ' grouped rows, not over the raw exam rows.
        lSQL.Append(" GROUP BY tbclientes.nome, ")
        lSQL.Append("    tbpedidos.idpedido,")
        lSQL.Append("    tbclientes.datanascimento, ")
        lSQL.Append("    tbclientes.numcartaonacional, ")
        lSQL.Append("    tbclientes.matriculaconvenio, ")
        lSQL.Append("    tbclientes.cep, ")
        lSQL.Append("    tbclientes.bairro, ")
        lSQL.Append("    tbclientes.logradouro, ")
        lSQL.Append("    tbclientes.numero, ")
        lSQL.Append("    tbclientes.complemento, ")
        lSQL.Append("    tbclientes.uf, ")
        lSQL.Append("    tbclientes.codmunibge, ")
        lSQL.Append("    tbmunicipio.descricao, ")
        lSQL.Append("    tbclientes.rg, ")
        lSQL.Append("    tbclientes.cpf, ")
        lSQL.Append("    tbpedidos.idadestr,")
        lSQL.Append("    tbclientes.sexo, ")
        lSQL.Append("    tbpedidos.data,")
        lSQL.Append("    tbpedidosexames.percentualpagoconvenio ")
        Dim vSql As String = lSQL.ToString

        Dim vDados As New clsDados
        Dim vTabela As DataSet

        ' The DataSet from clsDados is returned as is; no row is post-processed here.
        vTabela = vDados.RetornarDataSet(vSql)

        Return vTabela

    End Function

    ''' <summary>
    ''' Detail version with one row per exam and no aggregation, so order-level discounts, additions
    ''' and advances are not netted into the totals. The order's totaladiantamento repeats on every
    ''' exam row, and there are no exam-list or collection-site parameters.
    ''' </summary>
    Public Function PesquisarPedidoFaturaDadosClie2 _
        ( _
            ByVal pData1 As String, _
            ByVal pData2 As String, _
            ByVal pIdConvenio As String, _
            ByVal pCampo As String, _
            ByVal pTodos As Boolean, _
            ByVal pRequisitante As String, _
            ByVal pInstituicao As String _
        ) As DataSet
        ' Same sentinel folding as in the grouped query: "0" or "" means no requester or
        ' institution filter.
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If
        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim lSQL As New StringBuilder

        lSQL.Append("  SELECT ")
        lSQL.Append("    tbclientes.nome, ")
        lSQL.Append("    tbclientes.idcliente, ")
        lSQL.Append("    tbpedidos.idpedido,")
        lSQL.Append("    tbclientes.datanascimento, ")
        lSQL.Append("    tbclientes.numcartaonacional, ")
        lSQL.Append("    tbclientes.matriculaconvenio, ")
        ' Unlike the grouped query, there is no outer TRIM and the "CEP:" label is always present.
        ' A NULL complemento, municipality or cep is turned into '' so the CONCAT is not NULL.
        lSQL.Append("    concat(")
        lSQL.Append("    trim(tbclientes.logradouro), ")
        ' A comma follows the street here, where the grouped query uses a space.
        lSQL.Append("    ', ',")
        lSQL.Append("    trim(tbclientes.numero), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    ifnull(trim(tbclientes.complemento),''), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    trim(tbclientes.bairro), ")
        lSQL.Append("    ' ',")
        lSQL.Append("    ifnull(trim(tbmunicipio.descricao),''), ")
        lSQL.Append("    '/',")
        lSQL.Append("    tbclientes.uf, ")
        lSQL.Append("    ' CEP: ',")
        lSQL.Append("    ifnull(tbclientes.cep,'') ")
        lSQL.Append("    ) as endereco, ")
        lSQL.Append("    tbclientes.rg, ")
        lSQL.Append("    tbclientes.cpf, ")
        lSQL.Append("    tbpedidos.idadestr,")
        lSQL.Append("    tbclientes.sexo, ")
        lSQL.Append("    tbpedidos.data as datapedido,")
        lSQL.Append("    tbpedidosexames.percentualpagoconvenio, ")
        lSQL.Append("    tbpedidos.totaladiantamento,")
        lSQL.Append("    tbpedidosexames.valoracobrar, ")
        ' Same per-exam split as in the grouped query, without the SUM. 100 at 80 percent gives
        ' the patient 20 here and the insurer 80 in the next column, adding back up to
        ' valoracobrar.
        lSQL.Append("    (tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio/100))) as totalcliente, ")
        lSQL.Append("    (tbpedidosexames.valoracobrar - ((tbpedidosexames.valoracobrar - (tbpedidosexames.valoracobrar * (tbpedidosexames.percentualpagoconvenio) / 100)))) as totalconvenio ")
        lSQL.Append("  FROM ")
        lSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        lSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        lSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        lSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        lSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        lSQL.Append("     LEFT  JOIN jalnenex.tbmunicipio tbmunicipio ON tbclientes.codmunibge=tbmunicipio.codmunibge ")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        lSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        lSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        lSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        lSQL.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        lSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        ' The filters below repeat those of PesquisarPedidoFaturaDadosClie, with the same
        ' sentinel, IsNumeric and report-step rules.
        If Not pIdConvenio = "9999" Then
            lSQL.Append("   and tbconvenios.idconvenio = " & CLng(pIdConvenio) & " ")
        End If

        If pTodos = False Then
            If Not pCampo = "" Then
                lSQL.Append(" and (" & ValidarCampoSql(pCampo) & " is null) ")
            End If
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    lSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    lSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If
        If Not pRequisitante = "TODOS" Then
            If IsNumeric(pRequisitante) Then
                lSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If
        If Not pInstituicao = "TODAS" Then
            If IsNumeric(pInstituicao) Then
                lSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If
        ' Sorting by client, then order, then exam description keeps the exams of an order
        ' together and ordered by description.
        lSQL.Append(" ORDER BY tbclientes.idcliente, tbpedidos.idpedido, tbexames.descricao;")
        Dim vSql As String = lSQL.ToString

        Dim vDados As New clsDados
        Dim vTabela As DataSet

        vTabela = vDados.RetornarDataSet(vSql)

        Return vTabela

    End Function

    ''' <summary>
    ''' Header version with one row per order, giving client, insurer and plan data plus the totals
    ''' already stored on tbpedidos rather than sums from exam rows. It takes the same filters as
    ''' PesquisarPedidoFaturaDadosClie.
    ''' </summary>
    Public Function PesquisarPedidoFaturaClientes _
        ( _
            ByVal pData1 As String, _
            ByVal pData2 As String, _
            ByVal pIdConvenio As String, _
            ByVal pCampo As String, _
            ByVal pTodos As Boolean, _
            ByVal pRequisitante As String, _
            ByVal pInstituicao As String, _
            ByVal vListaExames As String, _
            ByVal pidpostodecoleta As String _
        ) As DataSet
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If
        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim lSQL As New StringBuilder

        ' DISTINCT collapses the per-exam rows. Every selected column belongs to the order,
        ' client, insurer or plan, so the exam rows of an order are identical here and merge into
        ' one.
        lSQL.Append("  SELECT DISTINCT ")
        lSQL.Append("    tbpedidos.idpedido,")
        lSQL.Append("    tbpedidos.idadestr,")
        lSQL.Append("    tbclientes.nome as nomecliente, ")
        lSQL.Append("    tbclientes.idcliente, ")
        lSQL.Append("    tbclientes.nome, ")
        lSQL.Append("    tbclientes.datanascimento, ")
        lSQL.Append("    tbclientes.numcartaonacional, ")
        lSQL.Append("    tbclientes.matriculaconvenio, ")
        lSQL.Append("    tbclientes.sexo, ")
        lSQL.Append("    tbclientes.senhaweb, ")
        ' 0 maps to Masculino and 1 to Feminino; any other value, NULL included, falls to Não
        ' informado. The vbTab inside the literal only adds whitespace to the SQL text.
        lSQL.Append("    case")
        lSQL.Append("      when tbclientes.sexo = 0 then ")
        lSQL.Append("           'Masculino'")
        lSQL.Append("      when tbclientes.sexo = 1 then ")
        lSQL.Append(" " & vbTab & "        'Feminino' ")
        lSQL.Append("      else")
        lSQL.Append("           'Não informado'")
        lSQL.Append("    end")
        lSQL.Append("    as sexostr,")
        lSQL.Append("    tbpedidos.senhautorizacao, ")
        lSQL.Append("    tbpedidos.validadesenha, ")
        lSQL.Append("    tbpedidos.dataautorizacao as dataautorizacao_pedido, ")
        lSQL.Append("    tbpedidos.horaautorizacao, ")
        lSQL.Append("    tbpedidos.data as datapedido,")
        lSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        lSQL.Append("    tbpedidos.dataemissaoguia,")
        lSQL.Append("    tbconvenios.nome as nomeconvenio,")
        lSQL.Append("    tbconvenios.tipovalor,")
        lSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        ' These totals are read from the order row as saved; nothing here recomputes them from the
        ' exam rows, unlike the other two queries.
        lSQL.Append("    tbpedidos.totalchs, ")
        lSQL.Append("    tbpedidos.totalreal, ")
        lSQL.Append("    tbpedidos.qtdexames, ")
        lSQL.Append("    tbpedidos.totaladicional,")
        lSQL.Append("    tbpedidos.totaladiantamento,")
        lSQL.Append("    tbpedidos.totaldesconto, ")
        lSQL.Append("    tbpedidos.totalconvenio, ")
        lSQL.Append("    tbpedidos.totaladicionalclie,")
        lSQL.Append("    tbpedidos.totaladicionalconv,")
        lSQL.Append("    tbpedidos.totaldescontoclie, ")
        lSQL.Append("    tbpedidos.totaldescontoconv, ")
        lSQL.Append("    tbpedidos.totalcliente ")
        lSQL.Append("  FROM ")
        lSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        lSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        lSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        lSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        lSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        lSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        lSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        lSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        ' The report join still feeds the step filters below, even though no report column is
        ' selected.
        lSQL.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        lSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        lSQL.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        lSQL.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        If Not pIdConvenio = "9999" Then
            lSQL.Append("   and tbconvenios.idconvenio = " & CLng(pIdConvenio) & " ")
        End If

        If pTodos = False Then
            If Not pCampo = "" Then
                lSQL.Append(" and (" & ValidarCampoSql(pCampo) & " is null) ")
            End If
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    lSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    lSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                Case ""
                    lSQL.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If
        If Not pRequisitante = "TODOS" Then
            If IsNumeric(pRequisitante) Then
                lSQL.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If
        If Not pInstituicao = "TODAS" Then
            If IsNumeric(pInstituicao) Then
                lSQL.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If
        ' The exam-list and site filters act on exam rows before DISTINCT. An order appears if any
        ' of its exams matches, and it then shows its full stored totals.
        If Not Trim(vListaExames) = "" Then
            lSQL.Append(" and tbpedidosexames.idexame in" & ValidarListaExamesSql(vListaExames) & " ")
        End If
        If Not pidpostodecoleta = "" Then
            If IsNumeric(pidpostodecoleta) Then
                lSQL.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If
        ' Sorted by client name, then by order number.
        lSQL.Append(" ORDER BY tbclientes.nome, tbpedidos.idpedido;")
        Dim vSql As String = lSQL.ToString

        Dim vDados As New clsDados
        Dim vTabela As DataSet

        vTabela = vDados.RetornarDataSet(vSql)

        Return vTabela

    End Function

    ''' <summary>
    ''' Returns pCampo unchanged when it is a single identifier or table.column made of letters,
    ''' digits and underscores and not starting with a digit, e.g.
    ''' "tbpedidosexameslaudos.dataentrega". Anything else, including spaces, operators or a
    ''' trailing newline (blocked by \z rather than $), throws ArgumentException before the SQL is
    ''' built.
    ''' </summary>
    Private Shared Function ValidarCampoSql(ByVal pCampo As String) As String
        If Not Regex.IsMatch(pCampo, "^[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)?\z") Then
            Throw New ArgumentException("Campo inválido.", "pCampo")
        End If
        Return pCampo
    End Function

    ''' <summary>
    ''' Accepts only a parenthesised, comma-separated list of one or more digit runs, each
    ''' optionally wrapped in single quotes, with free whitespace, e.g. "(3, '17')". An empty "()"
    ''' or a bare "3,17" throws ArgumentException; a valid list is returned unchanged for direct use
    ''' after IN.
    ''' </summary>
    Private Shared Function ValidarListaExamesSql(ByVal vListaExames As String) As String
        If Not Regex.IsMatch(vListaExames, "^\s*\(\s*'?\d+'?(\s*,\s*'?\d+'?)*\s*\)\s*\z") Then
            Throw New ArgumentException("Lista de exames inválida.", "vListaExames")
        End If
        Return vListaExames
    End Function

End Class
