' Builds reporting queries over lab order exams and returns each result as a DataSet. Each public
' method assembles one SELECT statement in a StringBuilder: fixed columns and joins first, then
' WHERE clauses chosen from its parameters, and then a GROUP BY or ORDER BY. It passes the
' finished text to a fresh clsDados through RetornarDataSet and returns whatever comes back. Three
' methods keep only rows whose convenio name is 'SUS'. The procedures-by-month method has no such
' filter. Values placed directly into the SQL text are first checked by CampoValido,
' ListaExamesValida or IsNumeric, and a value that fails its check drops that filter without
' raising an error.
Partial Public Class clnPedidos

    ''' <summary>
    ''' Returns one detail row per order exam with its patient, requester, plan, billing totals,
    ''' exam values, report dates, material, institution and user. Rows are sorted so that all exams
    ''' of one order appear together.
    ''' </summary>
    Public Function PesquisarPedidoCompletoSUS(ByVal pData1 As String, ByVal pData2 As String, ByVal pCampo As String, ByVal pTodos As Boolean, ByVal pRequisitante As String, ByVal pInstituicao As String, ByVal pidpostodecoleta As String, ByVal vListaExames As String) As DataSet


        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        ' Each fragment starts with whitespace so that appended pieces never run tokens together.
        ' Some fragments end with no trailing space, so this leading whitespace is what separates
        ' them; keep it when editing.
        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT ")
        'PACIENTE
        sql.Append("    tbclientes.nome as nomecliente, ")
        sql.Append("    tbclientes.nome, ")
        sql.Append("    tbclientes.datanascimento, ")
        sql.Append("    tbclientes.numcartaonacional, ")
        'PEDIDO
        sql.Append("    tbpedidos.idpedido,")
        sql.Append("    tbpedidos.idadestr,")
        sql.Append("    tbpedidos.previstaentrega, ")
        sql.Append("    tbpedidos.horarioentrega, ")
        sql.Append("    tbpedidos.senhautorizacao, ")
        sql.Append("    tbpedidos.validadesenha, ")
        sql.Append("    tbpedidos.dataautorizacao as dataautorizacao_pedido, ")
        sql.Append("    tbpedidos.horaautorizacao, ")
        sql.Append("    tbrequisitantes.nome as nomerequisitante,")
        sql.Append("    tbconselhos.sigla, ")
        sql.Append("    tbrequisitantes.ufconselhodeclasse,")
        sql.Append("    tbrequisitantes.numeronoconselho,")
        sql.Append("    tbclientes.sexo, ")
        ' Maps the stored sexo code to a label: 0 gives 'Masculino' and 1 gives 'Feminino'. Any
        ' other value, including NULL, falls to the ELSE branch and gives 'Não informado'.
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
        sql.Append("    tbpedidos.numeroguiaautorizacao,")
        sql.Append("    tbpedidos.dataemissaoguia,")
        sql.Append("    tbconvenios.nome as nomeconvenio,")
        sql.Append("    tbconvenios.tipovalor,")
        sql.Append("    tbconvenioplanos.descricao as descricaoplano,")
        sql.Append("    tbexames.descricao as exame,")
        sql.Append("    tbexames.codamb,")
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
        'PEDIDOSEXAMES
        sql.Append("    tbpedidosexames.idpedidoexame, ")
        sql.Append("    tbpedidosexames.valoracobrarcliente, ")
        sql.Append("    tbpedidosexames.idexame, ")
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
        'PEDIDOSEXAMESLAUDO
        sql.Append("    tbpedidosexameslaudos.datadigitacao, ")
        sql.Append("    tbpedidosexameslaudos.dataliberacao, ")
        sql.Append("    tbpedidosexameslaudos.dataimpressao, ")
        sql.Append("    tbpedidosexameslaudos.dataentrega, ")
        sql.Append("    tbpedidosexameslaudos.entreguepara, ")
        'MATERIAL
        sql.Append("    tbmateriais.descricao as material, ")
        'INSTITUICAO
        sql.Append("    tbinstituicoes.razaosocial, ")
        'USUARIO
        sql.Append("    tbusuarios.usuario ")
        ' The query is driven from tbpedidosexames, so each row is one exam in an order. The INNER
        ' JOINs drop an exam when its order has no matching plan, requester, material, convenio or
        ' conselho. The LEFT JOINs keep the exam even when it has no institution, user or report
        ' row, and those columns come back NULL.
        sql.Append("  FROM ")
        'PEDIDOSEXAMES
        sql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        'PEDIDOS
        sql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        'EXAMES
        sql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        'CLIENTES
        sql.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        'CONVENIOPLANO
        sql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        'REQUISITANTE
        sql.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        'MATERIAL
        sql.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        'INSTITUICOES
        sql.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        'USUARIOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        'PEDIDOSLAUDOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        'CONVENIOS
        sql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        'CONSELHOS
        sql.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")

        ' Both date bounds are inclusive. FormatoDataSql's output is concatenated straight into
        ' the statement, so it must produce a literal the database accepts.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        ' Matches the convenio by its exact name, not by id, so only plans of the convenio named
        ' 'SUS' appear.
        sql.Append("   and (tbconvenios.nome = 'SUS') ")

        ' The workflow-stage filter applies only when pTodos is False. A named pCampo keeps rows
        ' where that date is still NULL, and the Select Case also requires the previous stage to
        ' have a year after 1900. For example, pCampo "tbpedidosexameslaudos.dataimpressao" keeps
        ' exams that are released but not yet printed. Because year(NULL) is unknown in SQL, exams
        ' with no report row fail the extra check.
        If pTodos = False Then
            ' pCampo is inserted as a bare identifier, so it must pass CampoValido first. A valid
            ' name that is not one of the four cases below adds only the IS NULL clause.
            If pCampo <> "" AndAlso CampoValido(pCampo) Then sql.Append("   and (" & pCampo & " is null) ")


            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    sql.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    sql.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    sql.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    sql.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                ' An empty pCampo with pTodos False means "delivered only": rows whose delivery
                ' date is filled.
                Case ""
                    sql.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
            End Select
        End If

        If pRequisitante <> "TODOS" Then
            ' The requester id is concatenated unquoted, so IsNumeric gates it. Non-numeric text
            ' leaves the query unfiltered by requester.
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

        ' vListaExames must already be a parenthesised list, such as "(4, 9,'15')", because it is
        ' appended right after "in". A string without parentheses, such as "4,9", fails
        ' ListaExamesValida, and every exam is returned.
        If Trim(vListaExames) <> "" AndAlso ListaExamesValida(vListaExames) Then
            sql.Append(" and tbpedidosexames.idexame in" & vListaExames & " ")
        End If

        sql.Append("  ORDER BY tbpedidos.idpedido, tbexames.descricao;")

        Dim sqlstr As String
        sqlstr = sql.ToString


        ' A new clsDados is created on every call; this class keeps no connection or query state
        ' between calls.
        Dim vDados As New clsDados
        Dim vRetorno = vDados.RetornarDataSet(sqlstr)

        Return vRetorno

    End Function

    ''' <summary>
    ''' Counts SUS exams per year, month, SUS code and exam description, optionally filtered by
    ''' stage, collection post and exam list. It takes no requester or institution filters.
    ''' </summary>
    Public Function PesquisarPedidoBPASUS01(ByVal pData1 As String, ByVal pData2 As String, ByVal pCampo As String, ByVal pTodos As Boolean, ByVal pidpostodecoleta As String, ByVal vListaExames As String) As DataSet
        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT ")
        'PEDIDO
        sql.Append(" 	 year(tbpedidos.data) AS ano, ")
        sql.Append("    month(tbpedidos.data) AS mes, ")
        sql.Append("    tbexames.codsus,")
        sql.Append("    tbexames.descricao as exame,")
        ' qtd and qtdexames are the same count under two aliases. idexame is never NULL here
        ' because of the INNER JOIN to tbexames, so each joined row counts once.
        sql.Append("    count(tbpedidosexames.idexame) as qtd, ")
        sql.Append("    count(tbpedidosexames.idexame) as qtdexames ")
        'FROM
        sql.Append("  FROM ")
        'PEDIDOSEXAMES
        sql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        'PEDIDOS
        sql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        'EXAMES
        sql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        'CONVENIOPLANO
        sql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        'PEDIDOSLAUDOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        'USUARIOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidosexameslaudos.usuarioliberacao=tbusuarios.idusuario ")
        'FUNCIONARIOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbfuncionarios tbfuncionarios ON tbfuncionarios.idusuario=tbusuarios.idusuario ")
        'CBO
        sql.Append("     LEFT OUTER JOIN jalnenex.tbcbo tbcbo ON tbfuncionarios.idcbos=tbcbo.idcbo ")
        'CONVENIOS
        sql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        'WHERE
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        ' Same convenio-name match as the detail query: only the convenio named 'SUS'.
        sql.Append("   and (tbconvenios.nome = 'SUS') ")
        'CONDIÇÕES
        If pTodos = False Then
            ' Same stage rule as in PesquisarPedidoCompletoSUS: pending stage IS NULL plus the
            ' previous stage after 1900, or delivered-only when pCampo is empty.
            If pCampo <> "" AndAlso CampoValido(pCampo) Then sql.Append("   and (" & pCampo & " is null) ")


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
        ' The collection-post id is inlined only when it is numeric; an empty or non-numeric value
        ' returns all posts.
        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If


        If Trim(vListaExames) <> "" AndAlso ListaExamesValida(vListaExames) Then
            sql.Append(" and tbpedidosexames.idexame in" & vListaExames & " ")
        End If

        ' The GROUP BY lists exactly the non-aggregated SELECT columns; a column added to the
        ' SELECT must be added here too. There is no ORDER BY, so row order is left to the
        ' database.
        sql.Append("  GROUP BY ")
        sql.Append(" 	 year(tbpedidos.data), ")
        sql.Append("    tbexames.descricao,")
        sql.Append("    month(tbpedidos.data), ")
        sql.Append("    tbexames.codsus")

        Dim sqlstr As String
        sqlstr = sql.ToString


        Dim vDados As New clsDados
        Dim vRetorno = vDados.RetornarDataSet(sqlstr)

        Return vRetorno

    End Function


    ''' <summary>
    ''' Counts SUS exams per year, month, SUS code, age text, CID-10 code and CBO. Only the date
    ''' range and the stage filter apply; there are no post or exam-list parameters.
    ''' </summary>
    Public Function PesquisarPedidoBPASUSConsolidado(ByVal pData1 As String, ByVal pData2 As String, ByVal pCampo As String, ByVal pTodos As Boolean) As DataSet
        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT ")
        'PEDIDO
        sql.Append(" 	 year(tbpedidos.data) AS ano, ")
        sql.Append("    month(tbpedidos.data) AS mes, ")
        sql.Append("    tbexames.codsus,")
        sql.Append("    tbpedidos.idadestr,")
        sql.Append("    tbpedidos.cid10,")
        ' CBO comes through outer joins from the user who released the report, through
        ' tbfuncionarios, to tbcbo. Exams with no release, no employee record or no CBO are
        ' grouped under a NULL cbo.
        sql.Append("    tbcbo.cbo,")
        sql.Append("    count(tbpedidosexames.idexame) as qtd, ")
        sql.Append("    count(tbpedidosexames.idexame) as qtdexames ")
        'FROM
        sql.Append("  FROM ")
        'PEDIDOSEXAMES
        sql.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        'PEDIDOS
        sql.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        'EXAMES
        sql.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        'CONVENIOPLANO
        sql.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        'PEDIDOSLAUDOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        'USUARIOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidosexameslaudos.usuarioliberacao=tbusuarios.idusuario ")
        'FUNCIONARIOS
        sql.Append("     LEFT OUTER JOIN jalnenex.tbfuncionarios tbfuncionarios ON tbfuncionarios.idusuario=tbusuarios.idusuario ")
        'CBO
        sql.Append("     LEFT OUTER JOIN jalnenex.tbcbo tbcbo ON tbfuncionarios.idcbos=tbcbo.idcbo ")
        'CONVENIOS
        sql.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        'WHERE
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        sql.Append("   and (tbconvenios.nome = 'SUS') ")
        'CONDIÇÕES
        If pTodos = False Then
            ' Stage filtering identical to the other methods; with pTodos True only the date range
            ' and the 'SUS' name apply.
            If pCampo <> "" AndAlso CampoValido(pCampo) Then sql.Append("   and (" & pCampo & " is null) ")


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

        ' Grouping must match the six descriptive columns selected above. Two exams that differ
        ' only in idadestr or cid10 land in separate rows.
        sql.Append("  GROUP BY ")
        sql.Append(" 	 year(tbpedidos.data), ")
        sql.Append("    month(tbpedidos.data), ")
        sql.Append("    tbexames.codsus,")
        sql.Append("    tbpedidos.idadestr,")
        sql.Append("    tbpedidos.cid10,")
        sql.Append("    tbcbo.cbo")

        Dim sqlstr As String
        sqlstr = sql.ToString


        Dim vDados As New clsDados
        Dim vRetorno = vDados.RetornarDataSet(sqlstr)

        Return vRetorno

    End Function

    ''' <summary>
    ''' Accepts one identifier or a table.column pair made of letters, digits and underscores, and
    ''' not starting with a digit. "tbpedidosexameslaudos.dataentrega" passes; "a.b.c" and "data is
    ''' null or 1=1" fail.
    ''' </summary>
    Private Shared Function CampoValido(ByVal pCampo As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(pCampo, "^[A-Za-z_][A-Za-z0-9_]*(\.[A-Za-z_][A-Za-z0-9_]*)?$")
    End Function

    ''' <summary>
    ''' Accepts a parenthesised, comma-separated list of integers, each optionally wrapped in single
    ''' quotes, with spaces allowed around the items. "( 3 , '8' )" passes; "()" and "3,8" fail.
    ''' </summary>
    Private Shared Function ListaExamesValida(ByVal vListaExames As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(vListaExames, "^\s*\(\s*'?\d+'?(\s*,\s*'?\d+'?)*\s*\)\s*$")
    End Function

#Region "Procedimentos"

    ''' <summary>
    ''' Counts exams per collection post, exam, month and year. It filters by stage, requester,
    ''' institution, exam list and post, but not by convenio. Unlike PesquisarPedidoBPASUS01, the
    ''' exam list comes before the post id in its parameters.
    ''' </summary>
    Public Function PesquisarProcedimentosMes(ByVal pData1 As String, ByVal pData2 As String, ByVal pCampo As String, ByVal pTodos As Boolean, ByVal pRequisitante As String, ByVal pInstituicao As String, ByVal vListaExames As String, ByVal pidpostodecoleta As String) As DataSet

        ' Same sentinel mapping as in PesquisarPedidoCompletoSUS: "0" or "" turn off the requester
        ' and institution filters.
        If pRequisitante = "0" Or pRequisitante = "" Then pRequisitante = "TODOS"
        If pInstituicao = "0" Or pInstituicao = "" Then pInstituicao = "TODAS"

        Dim sql As New Text.StringBuilder
        sql.Append("  SELECT")

        sql.Append("    tbexames.descricao as exame,")
        sql.Append("    tbpostosdecoleta.descricao as posto,")
        sql.Append("    month(tbpedidos.data) AS mes, ")
        sql.Append(" 	year(tbpedidos.data) AS ano, ")
        sql.Append(" 	count(tbpedidosexames.idexame) as qtd,")
        sql.Append(" 	count(tbpedidosexames.idexame) as qtdexames")

        sql.Append(" FROM ")
        sql.Append("    jalnenex.tbpedidosexames tbpedidosexames ")
        'PEDIDOS
        sql.Append(" 	INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido")
        'EXAMES
        sql.Append(" 	INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        'CONVENIOPLANO
        sql.Append(" 	INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio")
        'PEDIDOSLAUDOS
        sql.Append(" 	LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        'CONVENIOS
        sql.Append(" 	INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio ")
        'POSTOSDECOLETA
        sql.Append(" 	INNER JOIN jalnenex.tbpostosdecoleta  tbpostosdecoleta ON tbpedidos.idpostodecoleta= tbpostosdecoleta.idpostodecoleta ")
        ' This WHERE clause has no convenio restriction, so every plan is counted. The INNER JOIN
        ' to tbpostosdecoleta drops orders without a matching post.
        sql.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        If pTodos = False Then
            ' The stage filters follow the same rule as in the SUS methods.
            If pCampo <> "" AndAlso CampoValido(pCampo) Then sql.Append("   and (" & pCampo & " is null) ")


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


        ' The exam list uses the same parenthesised format that ListaExamesValida checks; an
        ' invalid list leaves every exam in the count.
        If Trim(vListaExames) <> "" AndAlso ListaExamesValida(vListaExames) Then
            sql.Append(" and tbpedidosexames.idexame in" & vListaExames & " ")
        End If


        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) Then
                sql.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta & " ")
            End If
        End If


        sql.Append(" GROUP BY ")
        sql.Append("    tbpostosdecoleta.descricao, ")
        sql.Append("    tbexames.descricao, ")
        sql.Append(" 	month(tbpedidos.data), ")
        sql.Append(" 	year(tbpedidos.data)")


        ' Rows come out chronologically. Within a month the most frequent exam comes first, for
        ' example an exam counted 40 times before one counted 12, and ties are broken by exam
        ' description. The same exam at two posts appears as two rows.
        sql.Append(" ORDER BY ")
        sql.Append(" 	year(tbpedidos.data),")
        sql.Append(" 	month(tbpedidos.data), ")
        sql.Append("   count(tbpedidosexames.idexame) DESC, ")
        sql.Append("   tbexames.descricao ")

        Dim sqlstr As String
        sqlstr = sql.ToString


        Dim vDados As New clsDados
        Dim vRetorno = vDados.RetornarDataSet(sqlstr)

        Return vRetorno

    End Function


#End Region

End Class
