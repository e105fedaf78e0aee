' Builds and runs the aggregate queries behind the order charts. Each public function assembles a
' SELECT in a StringBuilder, limits it to pedidos dated between the two given dates, adds optional
' filters, groups by month or day and returns the DataSet from clsDados.RetornarDataSet. All four
' take the same eight arguments and apply them identically, so a filter change must be repeated in
' each. Sentinels switch filters off: "9999" for the convenio, "0" or empty for requisitante and
' instituição, empty for the collection post. The pCampo/pTodos pair selects pedidos pending at
' one workflow stage.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class clnPedidos

    ''' <summary>
    ''' Returns one row per month and year with columns mes, mesextenso, ano and qtdexames.
    ''' qtdexames uses count(distinct idpedido) because the joins yield one row per exam, and per
    ''' laudo, of an order. An order with three exams therefore still counts once.
    ''' </summary>
    Public Function PesquisarPedidoGraficoPedidosPeriodo(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String) As DataSet

        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If

        ' Same normalisation as the requisitante, using the sentinel "TODAS" that the instituição
        ' filter below checks.
        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim sql As New StringBuilder

        sql.Append(" SELECT")
        sql.Append("    month(tbpedidos.data) as mes,")
        sql.Append("    case when month(tbpedidos.data) = 1 then 'Jan'")
        sql.Append("         when month(tbpedidos.data) = 2 then 'Fev'")
        sql.Append("         when month(tbpedidos.data) = 3 then 'Mar'")
        sql.Append("         when month(tbpedidos.data) = 4 then 'Abr'")
        sql.Append("         when month(tbpedidos.data) = 5 then 'Mai'")
        sql.Append("         when month(tbpedidos.data) = 6 then 'Jun'")
        sql.Append("         when month(tbpedidos.data) = 7 then 'Jul'")
        sql.Append("         when month(tbpedidos.data) = 8 then 'Ago'")
        sql.Append("         when month(tbpedidos.data) = 9 then 'Set'")
        sql.Append("         when month(tbpedidos.data) =10 then 'Out'")
        sql.Append("         when month(tbpedidos.data) =11 then 'Nov'")
        sql.Append("         when month(tbpedidos.data) =12 then 'Dez'")
        sql.Append("    else month(tbpedidos.data) end as mesextenso,")
        sql.Append("    year(tbpedidos.data) as ano,")
        sql.Append("    count(distinct tbpedidos.idpedido) as qtdexames")
        sql.Append(" FROM")
        sql.Append("    jalnenex.tbpedidosexames tbpedidosexames INNER JOIN")
        ' The LEFT join keeps exams that have no laudo row, leaving their laudo columns null. The
        ' "is null" stage filters further down depend on that. The INNER joins to convenioplanos
        ' and convenios drop orders whose plan/convenio pair has no match, even when no convenio
        ' filter is asked for.
        sql.Append(" 	jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido  LEFT OUTER JOIN")
        sql.Append(" 	jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio	")
        ' Both bounds are inclusive. FormatoDataSql's result is concatenated as is, so it must
        ' already be a complete SQL date expression.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        'Novo
        If Not pIdConvenio = "9999" Then
            ' A non-numeric id adds no clause at all, so the query widens to every convenio
            ' instead of failing.
            If (IsNumeric(pIdConvenio)) Then
                sql.Append("   and tbconvenios.idconvenio = " & pIdConvenio & " ")
            End If
        End If

        ' pTodos = True skips all stage filtering and counts every order in the range.
        If pTodos = False Then
            ' pCampo is written into the SQL as a column name. It is appended only when it
            ' consists solely of letters, digits, underscores and dots; anything else adds no null
            ' test.
            If pCampo <> "" AndAlso Regex.IsMatch(pCampo, "^[A-Za-z0-9_.]+$") Then
                sql.Append(" and (" & pCampo & " is null) ")
            End If

            ' Each case pairs "this stage's date is null" with "the previous stage's year is past
            ' 1900". A null year fails that comparison too. For example, pCampo =
            ' "tbpedidosexameslaudos.dataimpressao" yields "dataimpressao is null and
            ' year(dataliberacao) > 1900": released but not yet printed. An empty pCampo instead
            ' demands a non-null dataentrega. Other valid names get only the null test.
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

                Case Else

            End Select
        End If

        If Not pRequisitante = "TODOS" Then
            If (IsNumeric(pRequisitante)) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If Not pInstituicao = "TODAS" Then
            If (IsNumeric(pInstituicao)) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        ' The posto has no "0" normalisation, so "0" passes IsNumeric and filters on
        ' idpostodecoleta = 0.
        If Not pidpostodecoleta = "" Then
            If (IsNumeric(pidpostodecoleta)) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        sql.Append(" GROUP BY")
        ' Month and year are grouped together so the same month in different years stays in
        ' separate rows.
        sql.Append("    	 month(tbpedidos.data), year(tbpedidos.data)")
        ' Year sorts before month, so a range spanning two years lists its months in calendar
        ' order.
        sql.Append(" ORDER BY")
        sql.Append("       year(tbpedidos.data), month(tbpedidos.data)")

        ' A new clsDados is created for every call; the SQL text is the only thing handed to it.
        Dim comando As String = sql.ToString
        Dim cDados As New clsDados
        Dim cDs As DataSet = cDados.RetornarDataSet(comando)

        Return cDs

    End Function

    ''' <summary>
    ''' Returns one row per month, year and exam description. Unlike the monthly order count,
    ''' count(tbpedidos.idpedido) is not distinct, so it counts joined rows: an order with three
    ''' exams adds three.
    ''' </summary>
    Public Function PesquisarPedidoGraficoExamesPeriodo(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String) As DataSet

        ' Same sentinel normalisation as the other chart queries; these four blocks must stay in
        ' step.
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If

        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim sql As New StringBuilder

        sql.Append(" SELECT")
        sql.Append("    month(tbpedidos.data) as mes,")
        sql.Append("    case when month(tbpedidos.data) = 1 then 'Jan'")
        sql.Append("         when month(tbpedidos.data) = 2 then 'Fev'")
        sql.Append("         when month(tbpedidos.data) = 3 then 'Mar'")
        sql.Append("         when month(tbpedidos.data) = 4 then 'Abr'")
        sql.Append("         when month(tbpedidos.data) = 5 then 'Mai'")
        sql.Append("         when month(tbpedidos.data) = 6 then 'Jun'")
        sql.Append("         when month(tbpedidos.data) = 7 then 'Jul'")
        sql.Append("         when month(tbpedidos.data) = 8 then 'Ago'")
        sql.Append("         when month(tbpedidos.data) = 9 then 'Set'")
        sql.Append("         when month(tbpedidos.data) =10 then 'Out'")
        sql.Append("         when month(tbpedidos.data) =11 then 'Nov'")
        sql.Append("         when month(tbpedidos.data) =12 then 'Dez'")
        sql.Append("    else month(tbpedidos.data) end as mesextenso,")
        sql.Append("    year(tbpedidos.data) as ano,")
        sql.Append("    tbexames.descricao as exame,")
        sql.Append("    count(tbpedidos.idpedido) as qtdexames")
        sql.Append(" FROM")
        sql.Append("   jalnenex.tbpedidosexames tbpedidosexames INNER JOIN")
        sql.Append(" 	jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido LEFT OUTER JOIN")
        ' The LEFT join to tbexames keeps exam rows with no matching exam record. Their descricao
        ' is null, and they collapse into one null-named group per month.
        sql.Append(" 	jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame LEFT OUTER JOIN ")
        sql.Append(" 	jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio	")
        sql.Append(" WHERE ")
        sql.Append("   tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        'Novo
        If Not pIdConvenio = "9999" Then
            ' Invalid ids are ignored rather than rejected, as in the other queries.
            If (IsNumeric(pIdConvenio)) Then
                sql.Append("   and tbconvenios.idconvenio = " & pIdConvenio & " ")
            End If
        End If

        ' Stage filter identical to the monthly query; see the example given there.
        If pTodos = False Then
            If pCampo <> "" AndAlso Regex.IsMatch(pCampo, "^[A-Za-z0-9_.]+$") Then
                sql.Append(" and (" & pCampo & " is null) ")
            End If

            ' With pCampo = "tbpedidosexameslaudos.datadigitacao", only exams collected
            ' (datacoleta year > 1900) but not yet typed are counted.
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

                Case Else

            End Select
        End If

        If Not pRequisitante = "TODOS" Then
            If (IsNumeric(pRequisitante)) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If Not pInstituicao = "TODAS" Then
            If (IsNumeric(pInstituicao)) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        If Not pidpostodecoleta = "" Then
            If (IsNumeric(pidpostodecoleta)) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If

        sql.Append(" GROUP BY")
        ' The description must appear in GROUP BY because it is selected alongside the aggregate.
        sql.Append("    	 month(tbpedidos.data), year(tbpedidos.data), tbexames.descricao")
        sql.Append(" ORDER BY")
        ' Sorting by the count descending inside each month puts that month's most frequent exams
        ' first.
        sql.Append("       year(tbpedidos.data), month(tbpedidos.data), count(tbpedidos.idpedido) desc")

        Dim comando As String = sql.ToString
        Dim cDados As New clsDados
        Dim cDs As DataSet = cDados.RetornarDataSet(comando)

        Return cDs

    End Function

    ''' <summary>
    ''' Same filters and distinct-order count as the monthly query, but with one row per calendar
    ''' day. Days with no matching order are absent from the result rather than returned as zero.
    ''' </summary>
    Public Function PesquisarPedidoGraficoPedidosPeriodoDia(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String) As DataSet

        ' Same sentinel normalisation as the other chart queries.
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If

        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim sql As New StringBuilder

        sql.Append(" SELECT")
        ' dia is added in front of the month columns; mes, mesextenso and ano keep the same
        ' meaning as in the monthly query.
        sql.Append("    day(tbpedidos.data) as dia,")
        sql.Append("    month(tbpedidos.data) as mes,")

        sql.Append("    case when month(tbpedidos.data) = 1 then 'Jan'")
        sql.Append("         when month(tbpedidos.data) = 2 then 'Fev'")
        sql.Append("         when month(tbpedidos.data) = 3 then 'Mar'")
        sql.Append("         when month(tbpedidos.data) = 4 then 'Abr'")
        sql.Append("         when month(tbpedidos.data) = 5 then 'Mai'")
        sql.Append("         when month(tbpedidos.data) = 6 then 'Jun'")
        sql.Append("         when month(tbpedidos.data) = 7 then 'Jul'")
        sql.Append("         when month(tbpedidos.data) = 8 then 'Ago'")
        sql.Append("         when month(tbpedidos.data) = 9 then 'Set'")
        sql.Append("         when month(tbpedidos.data) =10 then 'Out'")
        sql.Append("         when month(tbpedidos.data) =11 then 'Nov'")
        sql.Append("         when month(tbpedidos.data) =12 then 'Dez'")
        sql.Append("    else month(tbpedidos.data) end as mesextenso,")


        sql.Append("    year(tbpedidos.data) as ano,")
        sql.Append("    count(distinct tbpedidos.idpedido) as qtdexames")
        sql.Append(" FROM")
        sql.Append("    jalnenex.tbpedidosexames tbpedidosexames INNER JOIN")
        sql.Append(" 	jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido  LEFT OUTER JOIN")
        sql.Append(" 	jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio	")
        ' Inclusive date range, built the same way as in the other queries.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        'Novo
        If Not pIdConvenio = "9999" Then
            If (IsNumeric(pIdConvenio)) Then
                sql.Append("   and tbconvenios.idconvenio = " & pIdConvenio & " ")
            End If
        End If

        ' Same stage filter as the monthly query. An empty pCampo with pTodos = False restricts to
        ' orders with a delivery date.
        If pTodos = False Then
            If pCampo <> "" AndAlso Regex.IsMatch(pCampo, "^[A-Za-z0-9_.]+$") Then
                sql.Append(" and (" & pCampo & " is null) ")
            End If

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

                Case Else

            End Select
        End If

        If Not pRequisitante = "TODOS" Then
            If (IsNumeric(pRequisitante)) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If Not pInstituicao = "TODAS" Then
            If (IsNumeric(pInstituicao)) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        ' An empty posto disables this filter; there is no "0" sentinel here.
        If Not pidpostodecoleta = "" Then
            If (IsNumeric(pidpostodecoleta)) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If


        sql.Append(" GROUP BY")
        ' All three date parts are grouped so that each day of each month and year is its own row.
        sql.Append("    	 day(tbpedidos.data), month(tbpedidos.data), year(tbpedidos.data)")
        sql.Append(" ORDER BY")
        ' Year, then month, then day, so the days of the range come in calendar order.
        sql.Append("       year(tbpedidos.data), month(tbpedidos.data), day(tbpedidos.data)")

        Dim comando As String = sql.ToString
        Dim cDados As New clsDados
        Dim cDs As DataSet = cDados.RetornarDataSet(comando)

        Return cDs

    End Function

    ''' <summary>
    ''' Returns, per day, how many exam rows sit at each workflow status. The count is over joined
    ''' rows, not distinct orders, so one order's exams can fall under several statuses on the same
    ''' day.
    ''' </summary>
    Public Function PesquisarPedidoGraficoPedidosPeriodoDiaStatus(pData1 As String, pData2 As String, pIdConvenio As String, pCampo As String, pTodos As Boolean, pRequisitante As String, pInstituicao As String, pidpostodecoleta As String) As DataSet

        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If

        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim sql As New StringBuilder

        sql.Append(" SELECT")
        sql.Append("    day(tbpedidos.data) as dia,")
        sql.Append("    month(tbpedidos.data) as mes,")

        sql.Append("    case when month(tbpedidos.data) = 1 then 'Jan'")
        sql.Append("         when month(tbpedidos.data) = 2 then 'Fev'")
        sql.Append("         when month(tbpedidos.data) = 3 then 'Mar'")
        sql.Append("         when month(tbpedidos.data) = 4 then 'Abr'")
        sql.Append("         when month(tbpedidos.data) = 5 then 'Mai'")
        sql.Append("         when month(tbpedidos.data) = 6 then 'Jun'")
        sql.Append("         when month(tbpedidos.data) = 7 then 'Jul'")
        sql.Append("         when month(tbpedidos.data) = 8 then 'Ago'")
        sql.Append("         when month(tbpedidos.data) = 9 then 'Set'")
        sql.Append("         when month(tbpedidos.data) =10 then 'Out'")
        sql.Append("         when month(tbpedidos.data) =11 then 'Nov'")
        sql.Append("         when month(tbpedidos.data) =12 then 'Dez'")
        sql.Append("    else month(tbpedidos.data) end as mesextenso,")

        sql.Append("    year(tbpedidos.data) as ano,")
        ' The CASE takes the first missing stage in workflow order: collection, typing, release,
        ' printing. An exam collected and typed but with no dataliberacao is 'Liberar'. An exam
        ' without a laudo row has null laudo dates, so once collected it shows as 'Digitar'. Only
        ' an exam with all four dates set is 'Entregar'.
        sql.Append("    case when tbpedidosexames.datacoleta is null then 'Coletar'")
        sql.Append("         when tbpedidosexameslaudos.datadigitacao is null then 'Digitar'")
        sql.Append("         when tbpedidosexameslaudos.dataliberacao is null then 'Liberar'")
        sql.Append("         when tbpedidosexameslaudos.dataimpressao is null then 'Imprimir'")
        sql.Append("    else 'Entregar'")
        sql.Append("    end as status,   ")
        sql.Append("    count(tbpedidos.idpedido) as qtdexames")
        sql.Append(" FROM")
        sql.Append("    jalnenex.tbpedidosexames tbpedidosexames INNER JOIN")
        sql.Append(" 	jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido  LEFT OUTER JOIN")
        sql.Append(" 	jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio INNER JOIN")
        sql.Append(" 	jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio	")
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")

        'Novo
        If Not pIdConvenio = "9999" Then
            If (IsNumeric(pIdConvenio)) Then
                sql.Append("   and tbconvenios.idconvenio = " & pIdConvenio & " ")
            End If
        End If

        ' The stage filter is applied before grouping, so it limits which exam rows reach the
        ' status CASE.
        If pTodos = False Then
            If pCampo <> "" AndAlso Regex.IsMatch(pCampo, "^[A-Za-z0-9_.]+$") Then
                sql.Append(" and (" & pCampo & " is null) ")
            End If

            ' Same case mapping as the other queries: each case requires the preceding stage to
            ' have a year after 1900.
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

                Case Else

            End Select
        End If

        If Not pRequisitante = "TODOS" Then
            If (IsNumeric(pRequisitante)) Then
                sql.Append(" and tbpedidos.idrequisitante = " & pRequisitante & " ")
            End If
        End If

        If Not pInstituicao = "TODAS" Then
            If (IsNumeric(pInstituicao)) Then
                sql.Append(" and tbpedidos.idinstituicao = " & pInstituicao & " ")
            End If
        End If

        ' Numeric posto ids only; other values leave the query unfiltered by collection post.
        If Not pidpostodecoleta = "" Then
            If (IsNumeric(pidpostodecoleta)) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If


        sql.Append(" GROUP BY")
        ' The status CASE is repeated verbatim in GROUP BY so that groups match the selected
        ' status column. Any change to one copy must be made to the other.
        sql.Append("    	 day(tbpedidos.data), month(tbpedidos.data), year(tbpedidos.data),")
        sql.Append("    case when tbpedidosexames.datacoleta is null then 'Coletar'")
        sql.Append("         when tbpedidosexameslaudos.datadigitacao is null then 'Digitar'")
        sql.Append("         when tbpedidosexameslaudos.dataliberacao is null then 'Liberar'")
        sql.Append("         when tbpedidosexameslaudos.dataimpressao is null then 'Imprimir'")
        sql.Append("    else 'Entregar'")
        sql.Append("    end")
        sql.Append(" ORDER BY")
        ' Status is not in the ORDER BY, so the order of statuses within a day is left to the
        ' database.
        sql.Append("       year(tbpedidos.data), month(tbpedidos.data), day(tbpedidos.data)")

        ' The finished text goes to clsDados.RetornarDataSet, whose DataSet is returned unchanged.
        Dim comando As String = sql.ToString
        Dim cDados As New clsDados
        Dim cDs As DataSet = cDados.RetornarDataSet(comando)


        Return cDs

    End Function

End Class
