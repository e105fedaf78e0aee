Imports MySql.Data.MySqlClient
Imports System.Text
Partial Public Class clnPedidos

    ''' <summary>
    ''' Pesquisa na tabela de pedidos no sistema
    ''' </summary>
    ''' <param name="Campo">Campo a pesquisar (valor do combo)</param>
    ''' <param name="Parametro">Tipo de pesquisa (valor do combo)</param>
    ''' <returns>DataSet com as informações da pesquisa</returns>
    Public Function PesquisarSMSColeta(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pPendente As Boolean) As DataSet
        'Criando a string SQL
        Dim strSQL As StringBuilder = New StringBuilder()
        ' Builds one SELECT DISTINCT over exam lines of orders. DISTINCT collapses repeated rows,
        ' so an order whose exams share the same collection date, time, area and post yields one
        ' row. For example, an order with three exams all collected at the same date, time and
        ' area returns a single row. Exams with different collection data give one row per
        ' distinct combination.
        strSQL.Append("  SELECT DISTINCT ")
        strSQL.Append("    tbclientes.idcliente, ")
        strSQL.Append("    tbclientes.nome as nomecliente, ")
        strSQL.Append("    tbclientes.nomeresponsavel, ")
        strSQL.Append("    tbclientes.vet, ")
        strSQL.Append("    tbpedidos.idpedido,")
        strSQL.Append("    tbpedidos.qtdexames,")
        strSQL.Append("    tbpedidos.data as datapedido,")
        ' Collection date, time and area come from the exam line rather than the order, so they
        ' are what can split one order into several rows under DISTINCT.
        strSQL.Append("    tbpedidosexames.datacoleta, ")
        strSQL.Append("    tbpedidosexames.horariocoleta, ")
        strSQL.Append("    tbpedidosexames.areacoleta, ")
        strSQL.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        strSQL.Append("    tbclientes.telefonecelular ")
        strSQL.Append("  FROM ")
        ' Starts from tbpedidosexames, so each candidate row is one exam line. Every INNER JOIN
        ' drops exam lines lacking a matching laudo link, laudo, client, plan, requisitante or
        ' convenio. The two LEFT OUTER JOINs keep rows with no user or collection post, leaving
        ' postocoleta null.
        strSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        strSQL.Append("     INNER JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        ' The plan is matched on both plan id and convenio id, so a plan id only matches a plan
        ' belonging to the order's own convenio.
        strSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        ' Users are joined although no user column is selected; being a left join, it neither
        ' removes rows nor adds columns here, but Campo may refer to tbusuarios.
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        ' The filter is plain concatenation of Campo, a space, Parametro, a space and Valor, so
        ' the caller must pass a qualified column, an operator and a value already written as SQL,
        ' quoted where textual. For example, Campo "tbpedidos.idpedido", Parametro "=" and Valor
        ' "15" produce "WHERE tbpedidos.idpedido = 15".
        strSQL.Append("   WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' When pPendente is set, only exam lines whose materialpendente is nonzero remain;
        ' otherwise that flag is not filtered. Because AND binds tighter than OR, a Valor
        ' containing an OR leaves this condition attached only to its last term.
        If pPendente Then
            strSQL.Append(" AND tbpedidosexames.materialpendente <> 0")
        End If
        ' Rows come back ordered by exam description; the order and client are not sort keys.
        strSQL.Append("  ORDER BY tbexames.descricao;")
        'Atribuindo ao dataset
        Dim ds As DataSet
        ' The query runs through clsDados.RetornarDataSet and the resulting DataSet is handed
        ' straight to the caller, who then owns it.
        Dim clsDB As New clsDados
        ds = clsDB.RetornarDataSet(strSQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Pesquisa para geração do relatório de controle interno (etiquetas separatorias dos laboratórios terceirizados)
    ''' </summary>
    ''' <param name="Campo">Campo a pesquisar (valor do combo)</param>
    ''' <param name="Parametro">Tipo de pesquisa (valor do combo)</param>
    ''' <returns>DataSet com as informações da pesquisa</returns>
    Public Function PesquisarControleInterno(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        'Criando a string SQL
        Dim strSQL As StringBuilder = New StringBuilder()
        ' No DISTINCT here, so the result has one row per exam line and laudo link that passes the
        ' joins and filter. An order with four exams, each linked to one laudo, therefore yields
        ' four rows carrying the same patient and order columns.
        strSQL.Append("  SELECT ")
        strSQL.Append("    tbsecoes.descricao as descsecao,")
        strSQL.Append("    tbclientes.nome as nomecliente, ")
        strSQL.Append("    tbclientes.datanascimento, ")
        strSQL.Append("    tbclientes.cpf, ")
        strSQL.Append("    tbclientes.nomemae, ")
        strSQL.Append("    tbclientes.nomesocial, ")
        strSQL.Append("    tbclientes.rg, ")
        strSQL.Append("    tbpedidos.idpedido,")
        strSQL.Append("    tbpedidos.idadestr,")
        strSQL.Append("    tbpedidos.previstaentrega, ")
        strSQL.Append("    tbpedidos.horarioentrega, ")
        strSQL.Append("    tbpedidos.localizacaopaciente, ")
        strSQL.Append("    tbpedidos.numeroquarto, ")
        strSQL.Append("    tbpedidos.protocolo, ")
        strSQL.Append("    tbpedidos.observacoes, ")
        strSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        strSQL.Append("    tbclientes.sexo, ")
        strSQL.Append("    tbclientes.vet, ")
        strSQL.Append("    tbclientes.nomeresponsavel, ")
        ' Maps sexo 0 to Masculino and 1 to Feminino. Any other value, including NULL, fails both
        ' comparisons and falls to Não informado.
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.sexo = 0 then ")
        strSQL.Append("           'Masculino'")
        strSQL.Append("      when tbclientes.sexo = 1 then ")
        strSQL.Append(" 	        'Feminino' ")
        strSQL.Append("      else")
        strSQL.Append("           'Não informado'")
        strSQL.Append("    end")
        strSQL.Append("    as sexostr,")
        ' Only fumante = 0 gives 'Fumante: Não'. Any other value, and also NULL (whose comparison
        ' is not true), reaches the ELSE and prints 'Fumante: Sim'. The diabetico and internado
        ' cases below follow the same rule.
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.fumante = 0 then ")
        strSQL.Append("           'Fumante: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Fumante: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as fumante,")
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.diabetico = 0 then ")
        strSQL.Append("           'Diabético: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Diabético: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as diabetico,")
        strSQL.Append("    case")
        strSQL.Append("      when tbpedidos.pacienteinternado = 0 then ")
        strSQL.Append("           'Internado: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Internado: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as internado,")
        ' This test is inverted relative to the ones above: only hipertenso = 1 gives 'Hipertenso:
        ' Sim', and 0, NULL or any other value give 'Hipertenso: Não'. The column built in
        ' PesquisarControleMapaIndividual tests = 0 instead, so the two reports print differently
        ' for values other than 0 and 1.
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.hipertenso = 1 then ")
        strSQL.Append("           'Hipertenso: Sim'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Hipertenso: Não' ")
        strSQL.Append("    end")
        strSQL.Append("    as hipertenso,")
        strSQL.Append("    tbpedidos.data as datapedido,")
        strSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        strSQL.Append("    tbpedidos.dataemissaoguia,")
        strSQL.Append("    tbconvenios.nome as nomeconvenio,")
        strSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        strSQL.Append("    tbexames.descricao as descricaoexame,")
        strSQL.Append("    tbexames.idexame,")
        strSQL.Append("    tbpedidos.totalchs,")
        strSQL.Append("    tbpedidos.totalreal, ")
        strSQL.Append("    tbpedidos.qtdexames, ")
        strSQL.Append("    tbpedidos.totaladicional,")
        strSQL.Append("    tbpedidos.totaladiantamento,")
        strSQL.Append("    tbpedidos.totaldesconto, ")
        strSQL.Append("    tbpedidos.totalconvenio, ")
        strSQL.Append("    tbpedidos.totaladicionalclie,")
        strSQL.Append("    tbpedidos.totaladicionalconv,")
        strSQL.Append("    tbpedidos.totaldescontoclie, ")
        strSQL.Append("    tbpedidos.totaldescontoconv, ")
        strSQL.Append("    tbpedidos.totalcliente, ")
        ' Material description is aliased "material" here but "descmaterial" in
        ' PesquisarControleMapaIndividual; code reading the DataSet must use the alias of the
        ' query it called.
        strSQL.Append("    tbmateriais.descricao as material, ")
        strSQL.Append("    tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append("    tbpedidosexames.valoracobrar, ")
        strSQL.Append("    tbpedidosexames.valorreal, ")
        strSQL.Append("    tbpedidosexames.qtdch, ")
        strSQL.Append("    tbpedidosexames.materialpendente, ")
        strSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        strSQL.Append("    tbpedidosexames.datacoleta, ")
        strSQL.Append("    tbpedidosexames.horariocoleta, ")
        strSQL.Append("    tbpedidosexames.areacoleta, ")
        strSQL.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        strSQL.Append("    tbexameslaudos.observacaocoleta, ")
        strSQL.Append("    tbexameslaudos.volumelaboratorial, ")
        strSQL.Append("    tbexameslaudos.armazenamento, ")
        strSQL.Append("    tbexameslaudos.interferentes, ")
        strSQL.Append("    tbusuarios.usuario, ")
        strSQL.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        strSQL.Append("    tbinstituicoes.razaosocial, ")
        strSQL.Append("    tbpedidos.dum ,")
        strSQL.Append("    tbespecie.descricao as especie, ")
        strSQL.Append("    tbracas.descricao as raca ")
        strSQL.Append("  FROM ")
        ' Same core joins as PesquisarSMSColeta, plus sections, institutions, materials, breeds
        ' and species. The INNER JOINs on tbsecoes and tbmateriais exclude exam lines whose exam
        ' has no matching section or whose material id has no match.
        strSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        strSQL.Append("     INNER JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        ' Institution is a left join, so orders without one still appear with razaosocial null.
        strSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio ")
        strSQL.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial = tbmateriais.idmaterial ")
        ' Breed is joined from the client and species from the breed. A client with no matching
        ' breed therefore gets null for both raca and especie.
        strSQL.Append("     LEFT JOIN jalnenex.tbracas tbracas ON tbclientes.idraca=tbracas.idraca ")
        strSQL.Append("     LEFT JOIN jalnenex.tbespecie tbespecie ON tbracas.idespecie=tbespecie.idespecie ")
        ' Same caller-built condition as in PesquisarSMSColeta, with no pending-material filter
        ' added.
        strSQL.Append("   WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' Sorted by section then exam description, which groups exams of the same section together
        ' in the result.
        strSQL.Append("  ORDER BY tbsecoes.descricao, tbexames.descricao;")
        'Atribuindo ao dataset
        Dim ds As DataSet
        Dim clsDB As New clsDados
        ds = clsDB.RetornarDataSet(strSQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Returns one row per printable laudo property of each exam line still awaiting result entry.
    ''' It selects almost the same patient and order columns as PesquisarControleInterno plus the
    ''' property definition. Because of the join to tbexameslaudospropriedades, a laudo with five
    ''' qualifying properties yields five rows.
    ''' </summary>
    Public Function PesquisarControleMapaIndividual(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        'Criando a string SQL
        Dim strSQL As StringBuilder = New StringBuilder()
        strSQL.Append("  SELECT ")
        strSQL.Append("    tbsecoes.descricao as descsecao,")
        strSQL.Append("    tbclientes.nome as nomecliente, ")
        strSQL.Append("    tbclientes.datanascimento, ")
        strSQL.Append("    tbclientes.cpf, ")
        strSQL.Append("    tbclientes.rg, ")
        strSQL.Append("    tbclientes.nomemae, ")
        strSQL.Append("    tbclientes.nomesocial, ")
        strSQL.Append("    tbpedidos.idpedido,")
        strSQL.Append("    tbpedidos.idadestr,")
        strSQL.Append("    tbpedidos.previstaentrega, ")
        strSQL.Append("    tbpedidos.horarioentrega, ")
        strSQL.Append("    tbpedidos.observacoes, ")
        strSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        strSQL.Append("    tbclientes.sexo, ")
        strSQL.Append("    tbclientes.vet, ")
        strSQL.Append("    tbclientes.nomeresponsavel, ")
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.sexo = 0 then ")
        strSQL.Append("           'Masculino'")
        strSQL.Append("      when tbclientes.sexo = 1 then ")
        strSQL.Append(" 	        'Feminino' ")
        strSQL.Append("      else")
        strSQL.Append("           'Não informado'")
        strSQL.Append("    end")
        strSQL.Append("    as sexostr,")
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.fumante = 0 then ")
        strSQL.Append("           'Fumante: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Fumante: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as fumante,")
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.diabetico = 0 then ")
        strSQL.Append("           'Diabético: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Diabético: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as diabetico,")
        ' Here only hipertenso = 0 prints 'Hipertenso: Não'; NULL and every other value print
        ' 'Hipertenso: Sim'.
        strSQL.Append("    case")
        strSQL.Append("      when tbclientes.hipertenso = 0 then ")
        strSQL.Append("           'Hipertenso: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Hipertenso: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as hipertenso,")
        strSQL.Append("    case")
        strSQL.Append("      when tbpedidos.pacienteinternado = 0 then ")
        strSQL.Append("           'Internado: Não'")
        strSQL.Append("      else ")
        strSQL.Append(" 	        'Internado: Sim' ")
        strSQL.Append("    end")
        strSQL.Append("    as internado,")
        strSQL.Append("    tbpedidos.data as datapedido,")
        strSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        strSQL.Append("    tbpedidos.numeroquarto,")
        strSQL.Append("    tbpedidos.protocolo,")
        strSQL.Append("    tbpedidos.localizacaopaciente,")
        strSQL.Append("    tbpedidos.dataemissaoguia,")
        strSQL.Append("    tbconvenios.nome as nomeconvenio,")
        strSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        strSQL.Append("    tbexames.descricao as descricaoexame,")
        strSQL.Append("    tbexames.idexame,")
        ' Aliased descmaterial, unlike "material" in PesquisarControleInterno.
        strSQL.Append("    tbmateriais.descricao as descmaterial,")
        strSQL.Append("    tbpedidosexames.materialpendente, ")
        strSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        strSQL.Append("    tbpedidosexames.datacoleta, ")
        strSQL.Append("    tbpedidosexames.horariocoleta, ")
        strSQL.Append("    tbpedidosexames.areacoleta, ")
        strSQL.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        strSQL.Append("    tbexameslaudos.observacaocoleta, ")
        strSQL.Append("    tbexameslaudos.volumelaboratorial, ")
        strSQL.Append("    tbexameslaudos.armazenamento, ")
        strSQL.Append("    tbexameslaudos.interferentes, ")
        strSQL.Append("    tbusuarios.usuario, ")
        strSQL.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        strSQL.Append("    tbpedidos.dum, ")
        ' Property columns carry the layout data for each printed field, such as abbreviation,
        ' edit label, type, data type and size.
        strSQL.Append("    tbexameslaudospropriedades.idexamelaudopropriedade, ")
        strSQL.Append("    tbexameslaudospropriedades.abrev, ")
        strSQL.Append("    tbexameslaudospropriedades.rotuloedicao, ")
        strSQL.Append("    tbexameslaudospropriedades.tipo, ")
        strSQL.Append("    tbexameslaudospropriedades.tipodado, ")
        strSQL.Append("    tbexameslaudospropriedades.tamanho, ")
        strSQL.Append("    tbexameslaudospropriedades.mostraredicao, ")
        strSQL.Append("    tbinstituicoes.razaosocial, ")
        strSQL.Append("    tbexameslaudospropriedades.usaformula ")
        strSQL.Append("  FROM ")
        strSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSQL.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        strSQL.Append("     INNER JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        ' This join has no alias, so its columns are referenced by the full table name everywhere
        ' in the query. A laudo with no properties drops out entirely.
        strSQL.Append("     INNER JOIN jalnenex.tbexameslaudospropriedades ON tbexameslaudos.Idexamelaudo = tbexameslaudospropriedades.idexamelaudo")
        strSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        strSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        ' Material is a LEFT JOIN here, whereas PesquisarControleInterno uses an INNER JOIN. Exam
        ' lines without a matching material still appear, with descmaterial null.
        strSQL.Append("     LEFT JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        ' Caller-built condition as in the other searches; the fixed conditions appended after it
        ' are ANDed onto its last term.
        strSQL.Append("   WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' Keeps properties that have a column and are shown in editing, have tipo 1, do not use a
        ' formula, and are flagged for printing. MySQL treats nonzero as true, and a NULL flag
        ' makes its condition not true, so properties with NULL mostraredicao, usaformula or
        ' imprimir are excluded.
        strSQL.Append(" AND tbexameslaudospropriedades.coluna is not null and tbexameslaudospropriedades.mostraredicao and tbexameslaudospropriedades.tipo = 1 and (not tbexameslaudospropriedades.usaformula) and tbexameslaudospropriedades.imprimir ")
        ' Requires materialpendente to be exactly 0; exam lines with a pending material, or with
        ' NULL in that column, are left off the map.
        strSQL.Append(" AND tbpedidosexames.materialpendente = 0 ")
        ' Only laudos with no datadigitacao are listed, so a laudo disappears from this result
        ' once that date is filled.
        strSQL.Append(" AND tbpedidosexameslaudos.datadigitacao is null ")
        ' Within each section and exam, properties follow ordemimpressao, so rows arrive in print
        ' order.
        strSQL.Append("  ORDER BY tbsecoes.descricao, tbexames.descricao, tbexameslaudospropriedades.ordemimpressao;")
        'Atribuindo ao dataset
        Dim ds As DataSet
        Dim clsDB As New clsDados
        ds = clsDB.RetornarDataSet(strSQL.ToString)
        Return ds
    End Function


    ''' <summary>
    ''' Returns True when the order's convenio requires authorization and the order has no
    ''' authorization guide number. Only solicitarautorizacao and numeroguiaautorizacao from the
    ''' first row drive the decision. Both come from the order and its convenio, so every row for
    ''' the same order carries the same values.
    ''' </summary>
    Public Function deveGuia(ByVal pidPedido As Integer, ByVal pIdExame As Integer) As Boolean
        ' Starts False, which is the answer when no row matches the order and exam pair.
        Dim pGuia As Boolean = False

        Dim strSQL As StringBuilder = New StringBuilder()
        strSQL.Append("  SELECT ")
        strSQL.Append("    tbpedidos.data as datapedido,")
        strSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        strSQL.Append("    tbpedidos.dataemissaoguia,")
        strSQL.Append("    tbconvenios.nome as nomeconvenio,")
        strSQL.Append("    tbconvenios.solicitarautorizacao,")
        strSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        strSQL.Append("    tbexames.descricao as descricaoexame,")
        strSQL.Append("    tbpedidos.totalchs,")
        strSQL.Append("    tbpedidos.totalreal, ")
        strSQL.Append("    tbpedidos.qtdexames, ")
        strSQL.Append("    tbpedidos.totaladicional,")
        strSQL.Append("    tbpedidos.totaladiantamento,")
        strSQL.Append("    tbpedidos.totaldesconto, ")
        strSQL.Append("    tbpedidos.totalconvenio, ")
        strSQL.Append("    tbpedidos.totaladicionalclie,")
        strSQL.Append("    tbpedidos.totaladicionalconv,")
        strSQL.Append("    tbpedidos.totaldescontoclie, ")
        strSQL.Append("    tbpedidos.totaldescontoconv, ")
        strSQL.Append("    tbpedidos.totalcliente, ")
        strSQL.Append("    tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append("    tbpedidosexames.valoracobrar, ")
        strSQL.Append("    tbpedidosexames.valorreal, ")
        strSQL.Append("    tbpedidosexames.qtdch, ")
        strSQL.Append("    tbpedidosexames.materialpendente, ")
        strSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        strSQL.Append("    tbpedidosexames.datacoleta, ")
        strSQL.Append("    tbpedidosexames.horariocoleta, ")
        strSQL.Append("    tbpedidosexames.areacoleta, ")
        strSQL.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        strSQL.Append("    tbinstituicoes.razaosocial, ")
        strSQL.Append("    tbusuarios.usuario ")
        strSQL.Append("  FROM ")
        strSQL.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        strSQL.Append("     INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        strSQL.Append("     INNER JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        strSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        strSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        strSQL.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        strSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        ' Both ids are Integers, so concatenation yields numeric literals. For example, pidPedido
        ' 42 and pIdExame 7 give "WHERE tbpedidosexames.idpedido = 42 and tbpedidosexames.idexame
        ' = 7".
        strSQL.Append("   WHERE tbpedidosexames.idpedido = " & pidPedido & " and tbpedidosexames.idexame = " & pIdExame & " ")

        Dim ds As DataSet
        Dim clsDB As New clsDados
        ds = clsDB.RetornarDataSet(strSQL.ToString)

        ' With no rows the method returns False. Several rows (one per laudo) are possible, but
        ' only the first is inspected.
        If ds.Tables(0).Rows.Count > 0 Then
            ' A nonzero solicitarautorizacao marks the convenio as requiring a guide. The result
            ' is set True first and cleared only if a guide number is found.
            If ds.Tables(0).Rows(0)("solicitarautorizacao") <> 0 Then
                pGuia = True
                ' A guide counts as present only when the value is not DBNull and its text is not
                ' empty. For example, "12345" gives False, while DBNull or "" keep True. A string
                ' made only of spaces is not empty and therefore counts as present.
                If Not IsDBNull(ds.Tables(0).Rows(0)("numeroguiaautorizacao")) Then
                    If ds.Tables(0).Rows(0)("numeroguiaautorizacao").ToString() <> "" Then
                        pGuia = False
                    End If

                End If
            End If
        End If

        ' The decision is already held in pGuia, so the DataSet is disposed and the local
        ' references cleared before returning.
        ds.Dispose()
        ds = Nothing
        clsDB = Nothing

        Return pGuia
    End Function

    ''' <summary>
    ''' Returns True when any order of the client includes at least one exam whose vet flag is
    ''' nonzero.
    ''' </summary>
    Public Function possuiExameVeterinario(ByVal pidcliente As Integer) As Boolean
        Dim pPossui As Boolean = False

        Dim pDS As DataSet
        Dim pBanco As New clsDados

        Dim pSql As String

        ' The joins are written as LEFT, but the WHERE condition exames.vet <> 0 rejects the NULLs
        ' produced by unmatched rows. They therefore behave like inner joins, and an order with no
        ' exams contributes nothing. For example, pidcliente 10 produces "where pedidos.idcliente
        ' = 10 and exames.vet <> 0;".
        pSql = "select exames.vet from jalnenex.tbpedidos pedidos " _
             & "left join jalnenex.tbpedidosexames pedidosexames on pedidosexames.idpedido = pedidos.idpedido " _
             & " left join jalnenex.tbexames exames on exames.idexame = pedidosexames.idexame where pedidos.idcliente = " & pidcliente & " and exames.vet <> 0;"
        pDS = pBanco.RetornarDataSet(pSql)

        ' Only the row count matters: one matching exam or many both give True, and zero rows give
        ' False.
        pPossui = pDS.Tables(0).Rows.Count > 0

        ' The answer has already been copied to pPossui, so the DataSet can be disposed before
        ' returning.
        pDS.Dispose()

        Return pPossui
    End Function
End Class
