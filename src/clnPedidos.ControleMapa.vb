Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class clnPedidos

    ''' <summary>
    ''' Lists the clients, one row each, that have orders dated within the range and matching the
    ''' optional filters, with identity columns, card and insurer numbers and the web password. Each
    ''' optional id filter is appended only when its argument is numeric, so a non-numeric id is
    ''' ignored rather than rejected.
    ''' </summary>
    Public Function PesquisarPedidoDadosAcessoInternet(pData1 As String, pData2 As String, pIdConvenio As String,
                                                       pCampo As String, pTodos As Boolean, pRequisitante As String,
                                                       pInstituicao As String, vListaExames As String, pidpostodecoleta As String) As DataSet
        If pRequisitante = "0" Or pRequisitante = "" Then
            pRequisitante = "TODOS"
        End If

        If pInstituicao = "0" Or pInstituicao = "" Then
            pInstituicao = "TODAS"
        End If

        Dim comando As New StringBuilder
        'Monta o comando pesquisar
        comando.Append("  SELECT DISTINCT ")
        ' DISTINCT over client-only columns collapses the many exam rows of one client into a
        ' single row.
        comando.Append("    tbclientes.nome as nomecliente, ")
        comando.Append("    tbclientes.idcliente, ")
        comando.Append("    tbclientes.nome, ")
        comando.Append("    tbclientes.datanascimento, ")
        comando.Append("    tbclientes.numcartaonacional, ")
        comando.Append("    tbclientes.matriculaconvenio, ")
        comando.Append("    tbclientes.sexo, ")
        comando.Append("    tbclientes.senhaweb, ")
        comando.Append("    tbclientes.nomeresponsavel, ")
        comando.Append("    case")
        comando.Append("      when tbclientes.sexo = 0 then ")
        comando.Append("           'Masculino'")
        comando.Append("      when tbclientes.sexo = 1 then ")
        comando.Append(" 	        'Feminino' ")
        comando.Append("      else")
        comando.Append("           'Não informado'")
        comando.Append("    end")
        comando.Append("    as sexostr")

        comando.Append("  FROM ")
        comando.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        comando.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        comando.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        ' Sections and councils are INNER joins although none of their columns is selected, so an
        ' exam without a section, or a requester without a council, removes that row.
        comando.Append("     INNER JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        comando.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        comando.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        comando.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        comando.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        comando.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        comando.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        comando.Append("     INNER JOIN jalnenex.tbconselhos tbconselhos ON tbrequisitantes.idconselho=tbconselhos.idconselho")
        ' Both bounds are inclusive and compare tbpedidos.data with the literals FormatoDataSql
        ' builds from pData1 and pData2.
        comando.Append("   WHERE tbpedidos.data >= " & FormatoDataSql(pData1) & " and " &
                           "tbpedidos.data<= " & FormatoDataSql(pData2) & "")
        ' 9999 stands for every insurer; any other numeric id narrows the list to that insurer.
        If pIdConvenio <> "9999" Then
            If IsNumeric(pIdConvenio) = True Then
                comando.Append("   and tbconvenios.idconvenio = " & pIdConvenio + " ")
            End If
        End If
        ' With pTodos False, pCampo names the date still missing: that column must be NULL while
        ' the date of the preceding step has a year above 1900. The steps run collection, typing,
        ' release, printing, delivery; e.g. tbpedidosexameslaudos.dataimpressao yields
        ' dataimpressao is null and year(dataliberacao) > 1900, meaning released but not printed.
        ' year(NULL) is NULL, so the year test excludes both NULL and zero dates.
        If pTodos = False Then
            If pCampo <> "" Then
                comando.Append(" and (" & pCampo + " is null) ")
            End If
            Select Case pCampo
                Case "tbpedidosexameslaudos.dataentrega"
                    comando.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                Case "tbpedidosexameslaudos.dataimpressao"
                    comando.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                Case "tbpedidosexameslaudos.dataliberacao"
                    comando.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                Case "tbpedidosexameslaudos.datadigitacao"
                    comando.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                ' An empty pCampo instead keeps only exams whose delivery date is filled.
                Case ""
                    comando.Append(" and not (tbpedidosexameslaudos.dataentrega is null) ")
                ' Any other column name gets only the is null test, with no preceding-step
                ' condition.
                Case Else
            End Select
        End If


        If pRequisitante <> "TODOS" Then
            If IsNumeric(pRequisitante) = True Then
                comando.Append(" and tbpedidos.idrequisitante = " & pRequisitante + " ")
            End If
        End If

        If pInstituicao <> "TODAS" Then
            If IsNumeric(pInstituicao) = True Then
                comando.Append(" and tbpedidos.idinstituicao = " & pInstituicao + " ")
            End If
        End If

        ' The list is appended right after "in", so it must carry its own parentheses, e.g.
        ' (3,7,12) giving idexame in(3,7,12); a blank or whitespace-only string skips the filter.
        If Trim(vListaExames) <> "" Then
            comando.Append(" and tbpedidosexames.idexame in" + vListaExames + " ")
        End If

        If pidpostodecoleta <> "" Then
            If IsNumeric(pidpostodecoleta) = True Then
                comando.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta + " ")
            End If
        End If
        ' Sorting by idcliente after the name keeps two clients with the same name in separate
        ' groups.
        comando.Append(" ORDER BY tbclientes.nome, tbclientes.idcliente;")
        Dim vcomando As String = comando.ToString
        Dim ctReader As New clsDados
        Return ctReader.RetornarDataSet(vcomando)
    End Function

    ''' <summary>
    ''' Rows for the work map: one row per printable result property of each exam, carrying patient,
    ''' order, exam, material, collection notes and property layout. When pCampo is
    ''' tbpedidos.idpedido only pidpedido filters the rows and the dates and other filters are
    ''' ignored; otherwise the date range and optional filters apply.
    ''' </summary>
    Public Function PesquisarControleMapa(pData1 As String, pData2 As String, pIdConvenio As String,
                                              pCampo As String, pTodos As Boolean,
                                              vListaExames As String, pidpostodecoleta As String, pidpedido As Integer) As DataSet

        Dim comando As New StringBuilder
        'Monta o comando pesquisar
        comando.Append("  SELECT ")
        comando.Append("    tbsecoes.descricao as secao,")
        comando.Append("    tbclientes.nome as nomecliente, ")
        comando.Append("    tbclientes.nome, ")
        comando.Append("    tbclientes.datanascimento, ")
        comando.Append("    tbclientes.cpf, ")
        comando.Append("    tbclientes.rg, ")
        comando.Append("    tbclientes.nomemae, ")
        comando.Append("    tbclientes.nomesocial, ")
        comando.Append("    tbpedidos.idpedido,")
        comando.Append("    tbpedidos.protocolo,")

        ' Parameter record 1 decides the idadestr column: with nascimento non-zero the birth date
        ' is returned as dd/mm/yyyy text, otherwise the age text stored on the order; both keep
        ' the alias idadestr, so consumers read the same column either way.
        Dim cParametros As New clnParametros
        cParametros.Buscar("idparametro", 1)
        If cParametros.nascimento <> 0 Then
            comando.Append("   DATE_FORMAT(tbclientes.datanascimento,'%d/%m/%Y')  as idadestr,")
        Else
            comando.Append("    tbpedidos.idadestr,")
        End If
        ' Dropping the reference has no effect on the query; the setting is already folded into
        ' the SQL text.
        cParametros = Nothing

        comando.Append("    tbpedidos.previstaentrega, ")
        comando.Append("    tbpedidos.horarioentrega, ")
        comando.Append("    tbrequisitantes.nome as nomerequisitante,")
        comando.Append("    tbclientes.sexo, ")
        comando.Append("    tbclientes.vet, ")
        comando.Append("    tbclientes.nomeresponsavel, ")
        ' sexostr also depends on vet: with vet 0 the labels are Masculino and Feminino, with any
        ' other vet value Macho and Fêmea; codes other than 0 and 1, or NULL, give Não informado.
        comando.Append("    case")
        comando.Append("      when tbclientes.sexo = 0 then ")
        comando.Append("          if(tbclientes.vet=0, 'Masculino', 'Macho')")
        comando.Append("      when tbclientes.sexo = 1 then ")
        comando.Append(" 	        if(tbclientes.vet=0,'Feminino','Fêmea') ")
        comando.Append("      else")
        comando.Append("           'Não informado'")
        comando.Append("    end")
        comando.Append("    as sexostr,")
        ' fumante and diabetico test for 0, so any non-zero value and also NULL read Sim;
        ' hipertenso tests for 1, so only 1 reads Sim and NULL reads Não.
        comando.Append("    case")
        comando.Append("      when tbclientes.fumante = 0 then ")
        comando.Append("           'Fumante: Não'")
        comando.Append("      else ")
        comando.Append(" 	        'Fumante: Sim' ")
        comando.Append("    end")
        comando.Append("    as fumante,")
        comando.Append("    case")
        comando.Append("      when tbclientes.diabetico = 0 then ")
        comando.Append("           'Diabético: Não'")
        comando.Append("      else ")
        comando.Append(" 	        'Diabético: Sim' ")
        comando.Append("    end")
        comando.Append("    as diabetico,")
        ' internado and pacienteinternado are the same expression under two aliases, so either
        ' column name can be read.
        comando.Append("    case")
        comando.Append("      when tbpedidos.pacienteinternado = 0 then ")
        comando.Append("           'Internado: Não'")
        comando.Append("      else ")
        comando.Append(" 	        'Internado: Sim' ")
        comando.Append("    end")
        comando.Append("    as internado,")
        comando.Append("    case")
        comando.Append("      when tbpedidos.pacienteinternado = 0 then ")
        comando.Append("           'Internado: Não'")
        comando.Append("      else ")
        comando.Append(" 	        'Internado: Sim' ")
        comando.Append("    end")
        comando.Append("    as pacienteinternado,")
        comando.Append("    case")
        comando.Append("      when tbclientes.hipertenso = 1 then ")
        comando.Append("           'Hipertenso: Sim'")
        comando.Append("      else ")
        comando.Append(" 	        'Hipertenso: Não' ")
        comando.Append("    end")
        comando.Append("    as hipertenso,")
        comando.Append("    tbpedidos.data as datapedido,")
        comando.Append("    tbpedidos.numeroguiaautorizacao,")
        comando.Append("    tbpedidos.dataemissaoguia,")
        comando.Append("    tbpedidos.numeroquarto,")
        comando.Append("    tbpedidos.localizacaopaciente,")
        comando.Append("    tbconvenios.nome as nomeconvenio,")
        comando.Append("    tbconvenioplanos.descricao as descricaoplano,")
        comando.Append("    tbexames.descricao as descricaoexame,")
        comando.Append("    tbexames.descricao as exame,")
        comando.Append("    tbexames.idexame,")
        comando.Append("    tbexames.codamb,")
        comando.Append("    tbmateriais.descricao as descmaterial,")
        comando.Append("    tbpedidosexames.materialpendente, ")
        comando.Append("    tbpedidosexames.dataprevistaentreda, ")
        comando.Append("    tbpedidosexames.datacoleta, ")
        comando.Append("    tbpedidosexames.horariocoleta, ")
        comando.Append("    tbpedidosexames.areacoleta, ")
        comando.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        comando.Append("    tbexameslaudos.observacaocoleta, ")
        comando.Append("    tbexameslaudos.volumelaboratorial, ")
        comando.Append("    tbexameslaudos.armazenamento, ")
        comando.Append("    tbexameslaudos.interferentes, ")
        comando.Append("    tbusuarios.usuario, ")
        comando.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        ' DATE_FORMAT makes dum a dd/mm/yyyy string in the result, and a NULL dum stays NULL.
        comando.Append("    DATE_FORMAT(tbpedidos.dum,'%d/%m/%Y') as dum, ")
        comando.Append("    tbexameslaudospropriedades.idexamelaudopropriedade, ")
        comando.Append("    tbexameslaudospropriedades.abrev, ")
        comando.Append("    tbexameslaudospropriedades.rotuloedicao, ")
        comando.Append("    tbexameslaudospropriedades.tipo, ")
        comando.Append("    tbexameslaudospropriedades.tipodado, ")
        comando.Append("    tbexameslaudospropriedades.tamanho, ")
        comando.Append("    tbexameslaudospropriedades.mostraredicao, ")
        comando.Append("    tbinstituicoes.razaosocial, ")
        comando.Append("    tbexameslaudospropriedades.usaformula, ")
        comando.Append("    tbespecie.descricao as especie, ")
        comando.Append("    tbracas.descricao as raca, ")
        comando.Append("    tbpedidos.nivelprioridade ")
        comando.Append("  FROM ")
        ' Most joins are LEFT, but the INNER join on tbconvenios needs a plan row, and the
        ' property conditions added after the WHERE reject rows where tbexameslaudospropriedades
        ' is NULL; only exams with a plan, a report layout and at least one printable property
        ' appear.
        comando.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        comando.Append("     LEFT JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        comando.Append("     LEFT JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        comando.Append("     LEFT JOIN jalnenex.tbsecoes tbsecoes ON tbexames.idsecao=tbsecoes.idsecao")
        comando.Append("     LEFT JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        comando.Append("     LEFT JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        comando.Append("     LEFT JOIN jalnenex.tbexameslaudospropriedades ON tbexameslaudos.Idexamelaudo = tbexameslaudospropriedades.idexamelaudo")
        comando.Append("     LEFT JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        comando.Append("     LEFT JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        comando.Append("     LEFT JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        comando.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        comando.Append("     LEFT JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        comando.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        comando.Append("     LEFT JOIN jalnenex.tbracas tbracas ON tbclientes.idraca=tbracas.idraca ")
        comando.Append("     LEFT JOIN jalnenex.tbespecie tbespecie ON tbracas.idespecie=tbespecie.idespecie ")

        If pCampo <> "tbpedidos.idpedido" Then
            ' Order date in range OR collection date in range, wrapped in parentheses so the
            ' filters ANDed afterwards apply to both alternatives; an order placed before pData1
            ' but collected inside the range is still listed.
            comando.Append("   WHERE (tbpedidos.data >= " & FormatoDataSql(pData1) & " and " &
                                 "tbpedidos.data <= " & FormatoDataSql(pData2) & "")
            comando.Append("         or tbpedidosexames.datacoleta >= " & FormatoDataSql(pData1) & " and " &
                                 "tbpedidosexames.datacoleta <= " & FormatoDataSql(pData2) & ")")
            ' Insurer, pending-step, exam-list and post filters follow the same rules as in
            ' PesquisarPedidoDadosAcessoInternet; this method has no requester or institution
            ' filter.
            If pIdConvenio <> "9999" Then
                If IsNumeric(pIdConvenio) = True Then
                    comando.Append("   And tbconvenios.idconvenio = " & pIdConvenio + " ")
                End If
            End If
            If pTodos = False Then
                If pCampo <> "" Then
                    comando.Append(" And (" & pCampo + " Is null) ")
                End If
                Select Case pCampo
                    Case "tbpedidosexameslaudos.dataentrega"
                        comando.Append(" And (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                    Case "tbpedidosexameslaudos.dataimpressao"
                        comando.Append(" And (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                    Case "tbpedidosexameslaudos.dataliberacao"
                        comando.Append(" And (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                    Case "tbpedidosexameslaudos.datadigitacao"
                        comando.Append(" And (year(tbpedidosexames.datacoleta) > 1900) ")
                    Case ""
                        comando.Append(" And Not (tbpedidosexameslaudos.dataentrega Is null) ")
                    Case Else
                End Select
            End If

            If Trim(vListaExames) <> "" Then
                comando.Append(" and tbpedidosexames.idexame in" + vListaExames + " ")
            End If

            If pidpostodecoleta <> "" Then
                If IsNumeric(pidpostodecoleta) = True Then
                    comando.Append(" and tbpedidos.idpostodecoleta = " & pidpostodecoleta + " ")
                End If
            End If
        Else
            'se for por pedido
            comando.Append("   WHERE tbpedidos.idpedido = " & CStr(pidpedido) + " ")
        End If
        ' Applied in both branches: exams still waiting for material are left off, and only
        ' properties that have a column, are shown in editing, have tipo 1, use no formula and are
        ' marked for printing are kept.
        comando.Append(" And tbpedidosexames.materialpendente = 0 ")
        comando.Append(" And tbexameslaudospropriedades.coluna Is Not null And tbexameslaudospropriedades.mostraredicao And tbexameslaudospropriedades.tipo = 1 And (Not tbexameslaudospropriedades.usaformula) And tbexameslaudospropriedades.imprimir ")
        ' Section comes first so the map is grouped by section, then nivelprioridade, order and
        ' exam, and finally ordemimpressao, which fixes the order of the property values within
        ' each exam.
        comando.Append(" ORDER BY tbsecoes.descricao, tbpedidos.nivelprioridade, tbpedidos.idpedido, tbexames.descricao, tbexameslaudospropriedades.ordemimpressao;")
        Dim vcomando As String = comando.ToString
        Dim ctReader As New clsDados
        Return ctReader.RetornarDataSet(vcomando)

    End Function

    ''' <summary>
    ''' Returns the abbreviations of the printable properties of one report in one order, laid out
    ''' eight per row in a new table Propriedades (Coluna1 to Coluna8) instead of one per row. The
    ''' property conditions match PesquisarControleMapa, with INNER joins throughout.
    ''' </summary>
    Public Function PesquisarControleMapaSub(pidexamelaudo As Integer, pidpedido As Integer) As DataSet

        Dim comando As New StringBuilder
        'Monta o comando pesquisar
        comando.Append("  Select ")
        comando.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        comando.Append("    tbexameslaudospropriedades.idexamelaudopropriedade, ")
        comando.Append("    tbexameslaudospropriedades.abrev, ")
        comando.Append("    tbexameslaudospropriedades.rotuloedicao, ")
        comando.Append("    tbexameslaudospropriedades.tipo, ")
        comando.Append("    tbexameslaudospropriedades.tipodado, ")
        comando.Append("    tbexameslaudospropriedades.tamanho, ")
        comando.Append("    tbexameslaudospropriedades.mostraredicao ")
        comando.Append("  FROM ")
        comando.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        comando.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos On tbpedidosexames.idpedido=tbpedidos.idpedido ")
        comando.Append("     INNER JOIN jalnenex.tbexames tbexames On tbpedidosexames.idexame=tbexames.idexame")
        comando.Append("     INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos On tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        comando.Append("     INNER JOIN jalnenex.tbexameslaudos tbexameslaudos On tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        comando.Append("     INNER JOIN jalnenex.tbexameslaudospropriedades On tbexameslaudos.Idexamelaudo = tbexameslaudospropriedades.idexamelaudo")
        ' Both ids are Integers, so the condition always holds numeric literals; an unmatched pair
        ' gives no rows and therefore an empty Propriedades table.
        comando.Append("   WHERE tbpedidosexames.idpedido = " & CStr(pidpedido) & "  And tbpedidosexameslaudos.idexamelaudo =  " & CStr(pidexamelaudo) + " ")
        comando.Append("  And tbexameslaudospropriedades.coluna Is Not null And tbexameslaudospropriedades.mostraredicao And tbexameslaudospropriedades.tipo = 1 And (Not tbexameslaudospropriedades.usaformula) And tbexameslaudospropriedades.imprimir ")
        comando.Append("  ORDER BY tbexameslaudospropriedades.ordemimpressao;")


        Dim vcomando As String = comando.ToString
        Dim ctReader As New clsDados
        Dim dsRetorno As DataSet = ctReader.RetornarDataSet(vcomando)

        ' The returned DataSet is built here; the query result is used only as the source of abrev
        ' values.
        Dim tbPropriedades As New DataSet
        tbPropriedades.Tables.Add("Propriedades")
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna1", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna2", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna3", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna4", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna5", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna6", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna7", GetType(String))
        tbPropriedades.Tables("Propriedades").Columns.Add("Coluna8", GetType(String))

        ' vColunas has eight slots, indices 0 to 7, and vNumItens is the next slot to fill.
        Dim vColunas(7) As String
        Dim vNumItens As Integer = 0
        ' A row is emitted when slot 7 is filled or the last abbreviation is placed. With 10
        ' abbreviations, i = 7 fills slot 7 and emits the first full row; i = 8 and 9 fill slots 0
        ' and 1, and since i = 9 is last a second row is emitted with Coluna3 to Coluna8 empty.
        ' With no abbreviations the table has no rows.
        For i As Integer = 0 To dsRetorno.Tables(0).Rows.Count - 1
            ' CStr needs a non-null abrev; a DBNull value here raises an exception.
            vColunas(vNumItens) = CStr(dsRetorno.Tables(0).Rows(i).Item("abrev"))
            If i = dsRetorno.Tables(0).Rows.Count - 1 Or vNumItens = 7 Then
                tbPropriedades.Tables("Propriedades").Rows.Add(vColunas)
                ' Clearing after each emitted row keeps values of the previous row out of the
                ' unused cells of a short final row.
                Array.Clear(vColunas, 0, 8)
                vNumItens = 0
            Else
                vNumItens = vNumItens + 1
            End If
        Next
        Return tbPropriedades
    End Function

    ''' <summary>
    ''' Collection instruction data: one row per exam, and per report row, of the orders matched by
    ''' the WHERE clause built from Campo, Parametro and Valor as in the other searches, with
    ''' collection notes, volume, storage and interferences from the report layout. All joins are
    ''' LEFT, so an exam is listed even when its order, client, plan or layout rows are missing.
    ''' </summary>
    Public Function PesquisarInstrucaoColeta(Campo As String, Parametro As String, Valor As String,
                                              tipo As String, pPendente As Boolean) As DataSet

        Dim comando As New StringBuilder
        'Monta o comando pesquisar
        comando.Append("  SELECT ")
        comando.Append("    tbclientes.nome as nomecliente, ")
        comando.Append("    tbclientes.datanascimento, ")
        comando.Append("    tbpedidos.idpedido,")
        comando.Append("    tbpedidos.idadestr,")
        comando.Append("    tbpedidos.protocolo,")
        comando.Append("    tbrequisitantes.nome as nomerequisitante,")
        comando.Append("    tbclientes.sexo, ")
        comando.Append("    case")
        comando.Append("      when tbclientes.sexo = 0 then ")
        comando.Append("           'Masculino'")
        comando.Append("      when tbclientes.sexo = 1 then ")
        comando.Append(" 	        'Feminino' ")
        comando.Append("      else")
        comando.Append("           'Não informado'")
        comando.Append("    end")
        comando.Append("    as sexostr,")
        comando.Append("    tbpedidos.data as datapedido,")
        comando.Append("    tbpedidos.numeroguiaautorizacao,")
        comando.Append("    tbpedidos.dataemissaoguia,")
        comando.Append("    tbconvenios.nome as nomeconvenio,")
        comando.Append("    tbconvenioplanos.descricao as descricaoplano,")
        comando.Append("    tbexames.descricao as descricaoexame,")
        comando.Append("    tbpedidos.totalchs,")
        comando.Append("    tbpedidos.totalreal, ")
        comando.Append("    tbpedidos.qtdexames, ")
        comando.Append("    tbpedidos.totaladicional,")
        comando.Append("    tbpedidos.totaladiantamento,")
        comando.Append("    tbpedidos.totaldesconto, ")
        comando.Append("    tbpedidos.totalconvenio, ")
        comando.Append("    tbpedidos.totaladicionalclie,")
        comando.Append("    tbpedidos.totaladicionalconv,")
        comando.Append("    tbpedidos.totaldescontoclie, ")
        comando.Append("    tbpedidos.totaldescontoconv, ")
        comando.Append("    tbpedidos.totalcliente, ")
        comando.Append("    tbpedidosexames.valoradicionalacobrar, ")
        comando.Append("    tbpedidosexames.valoracobrar, ")
        comando.Append("    tbpedidosexames.valorreal, ")
        comando.Append("    tbpedidosexames.qtdch, ")
        comando.Append("    tbpedidosexames.materialpendente, ")
        comando.Append("    tbpedidosexames.dataprevistaentreda, ")
        comando.Append("    tbpedidosexames.datacoleta, ")
        comando.Append("    tbpedidosexames.horariocoleta, ")
        comando.Append("    tbpedidosexames.areacoleta, ")
        comando.Append("    tbpedidosexameslaudos.idexamelaudo, ")
        comando.Append("    tbexameslaudos.observacaocoleta, ")
        comando.Append("    tbexameslaudos.volumelaboratorial, ")
        comando.Append("    tbexameslaudos.armazenamento, ")
        comando.Append("    tbexameslaudos.interferentes, ")
        comando.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        comando.Append("    tbusuarios.usuario, ")
        comando.Append("    tbinstituicoes.razaosocial, ")
        comando.Append("    tbclientes.telefonecelular ")
        comando.Append("  FROM ")
        comando.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        comando.Append("     LEFT JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        comando.Append("     LEFT JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        comando.Append("     LEFT JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame")
        comando.Append("     LEFT JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        comando.Append("     LEFT JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        comando.Append("     LEFT JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        comando.Append("     LEFT JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        comando.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        comando.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        comando.Append("     LEFT JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        comando.Append("   WHERE " + Campo + " ")
        comando.Append(Parametro + " ")
        comando.Append(Valor)
        ' pPendente True keeps only exams still waiting for material; False applies no pendency
        ' test, so pending and collected exams both appear. The condition follows Valor directly,
        ' so Valor must end with a complete expression.
        If pPendente = True Then
            comando.Append(" AND tbpedidosexames.materialpendente <> 0")
        End If
        ' Sorted by exam name only, so exams of different orders interleave when the filter
        ' matches several orders.
        comando.Append("  ORDER BY tbexames.descricao;")
        Dim vcomando As String = comando.ToString
        Dim ctReader As New clsDados
        Return ctReader.RetornarDataSet(vcomando)

    End Function

End Class
