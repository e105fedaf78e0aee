Imports System.Text
Imports MySql.Data.MySqlClient
Partial Public Class clnPedidos

    ''' <summary>
    ''' Saves only the observacoes column of one order from the class field mobservacoes, keyed by
    ''' the pIdPedido argument rather than midpedido. Single quotes are stripped first and the rest
    ''' goes through MySqlHelper.EscapeString before being wrapped in quotes, so an entry typed as
    ''' d'água is stored as dágua. For pIdPedido 42 the statement reads Update jalnenex.tbpedidos
    ''' set observacoes='dágua' where idpedido=42;.
    ''' </summary>
    Public Sub AtualizaObservacoes(ByVal pIdPedido As Integer)
        Dim Str As New StringBuilder
        Str.Append("Update jalnenex.tbpedidos ")
        Str.Append("set ")
        Str.Append("observacoes=")
        Str.Append("'" & MySqlHelper.EscapeString(Replace(mobservacoes, Chr(39), "")) & "'")
        Str.Append(" where idpedido=")
        Str.Append(CStr(pIdPedido) & ";")
        ' A new clsDados receives the finished statement on each call; the method returns nothing,
        ' so no affected-row count reaches the caller.
        Dim dados As New clsDados
        dados.ExecutarComando(Str.ToString)
    End Sub
    ''' <summary>
    ''' Writes the planned delivery date and time of one order. The date comes from mprevistaentrega
    ''' through FormatoDataSql and is pasted exactly as returned, so that helper's result must be a
    ''' complete SQL date expression. The time comes from mhorarioentrega and goes in quoted and
    ''' escaped.
    ''' </summary>
    Public Sub AtualizarDataEntrega(ByVal pIdpedido As String)
        Dim Str As New StringBuilder
        Str.Append("Update jalnenex.tbpedidos ")
        Str.Append("set ")
        Str.Append("previstaentrega=")
        Str.Append(FormatoDataSql(mprevistaentrega))
        Str.Append(", ")
        Str.Append("horarioentrega=")
        ' In VB an empty string and Nothing both compare equal to "", so either one clears
        ' horarioentrega to NULL instead of storing an empty time text.
        If mhorarioentrega = "" Then
            Str.Append("null")
        Else
            ' Unlike observacoes, single quotes are not removed here; EscapeString alone escapes
            ' them, so they are stored as typed.
            Str.Append("'" & MySqlHelper.EscapeString(mhorarioentrega) & "'")
        End If
        Str.Append(" where idpedido = ")
        ' The id arrives as text and passes through CInt before CStr, so only a value convertible
        ' to Integer reaches the SQL; anything else, such as an empty string, raises an exception
        ' before the database is called.
        Str.Append(CStr(CInt(pIdpedido)) & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(Str.ToString)
    End Sub
    ''' <summary>
    ''' Rewrites twelve total and count columns of the current order (midpedido) in a single UPDATE
    ''' from the matching class fields. Nothing is skipped, so every one of those fields must
    ''' already hold its final value before the call; a field left unset overwrites the stored
    ''' column.
    ''' </summary>
    Public Sub EditarValores()
        Dim Str As New StringBuilder
        Str.Append("Update jalnenex.tbpedidos ")
        Str.Append("set ")
        ' Each value becomes text through ToString, which follows the current culture (12.5 may
        ' read 12,5), and then goes through FormatoDecimalSql; the result is pasted unquoted, so
        ' that helper must return a plain numeric literal or the statement fails.
        Dim vTotalchs As String = mtotalchs.ToString
        vTotalchs = FormatoDecimalSql(vTotalchs)
        Str.Append("totalchs=")
        Str.Append(vTotalchs)
        Str.Append(", ")

        Dim vTotalreal As String = mtotalreal.ToString
        vTotalreal = FormatoDecimalSql(vTotalreal)
        Str.Append("totalreal=")
        Str.Append(vTotalreal)
        Str.Append(", ")

        Str.Append("qtdexames=")
        ' qtdexames skips the decimal helper and is appended as its own text representation.
        Str.Append(mqtdexames)
        Str.Append(", ")

        Dim vTotaladicional As String = mtotaladicional.ToString
        vTotaladicional = FormatoDecimalSql(vTotaladicional)
        Str.Append("totaladicional=")
        Str.Append(vTotaladicional)
        Str.Append(", ")

        Dim vTotaladiantamento As String = mtotaladiantamento.ToString
        vTotaladiantamento = FormatoDecimalSql(vTotaladiantamento)
        Str.Append("totaladiantamento=")
        Str.Append(vTotaladiantamento)
        Str.Append(", ")

        Dim vTotaldesconto As String = mtotaldesconto.ToString
        vTotaldesconto = FormatoDecimalSql(vTotaldesconto)
        Str.Append("totaldesconto=")
        Str.Append(vTotaldesconto)
        Str.Append(", ")

        Dim vTotalconvenio As String = mtotalconvenio.ToString
        vTotalconvenio = FormatoDecimalSql(vTotalconvenio)
        Str.Append("totalconvenio=")
        Str.Append(vTotalconvenio)
        Str.Append(", ")

        Dim vtotaladicionalclie As String = mtotaladicionalclie.ToString
        vtotaladicionalclie = FormatoDecimalSql(vtotaladicionalclie)
        Str.Append("totaladicionalclie=")
        Str.Append(vtotaladicionalclie)
        Str.Append(", ")

        Dim vtotaladicionalconv As String = mtotaladicionalconv.ToString
        vtotaladicionalconv = FormatoDecimalSql(vtotaladicionalconv)
        Str.Append("totaladicionalconv=")
        Str.Append(vtotaladicionalconv)
        Str.Append(", ")

        Dim vtotaldescontoclie As String = mtotaldescontoclie.ToString
        vtotaldescontoclie = FormatoDecimalSql(vtotaldescontoclie)
        Str.Append("totaldescontoclie=")
        Str.Append(vtotaldescontoclie)
        Str.Append(", ")

        Dim vtotaldescontoconv As String = mtotaldescontoconv.ToString
        vtotaldescontoconv = FormatoDecimalSql(vtotaldescontoconv)
        Str.Append("totaldescontoconv=")
        Str.Append(vtotaldescontoconv)
        Str.Append(", ")

        ' Last assignment, so it carries no trailing comma; every earlier column ends with ", ",
        ' and a new column added after this one needs a comma inserted here.
        Dim vtotaltotalcliente As String = mtotalcliente.ToString
        vtotaltotalcliente = FormatoDecimalSql(vtotaltotalcliente)
        Str.Append("totalcliente=")
        Str.Append(vtotaltotalcliente)

        ' The key is midpedido, so the object must already represent a stored order; an id with no
        ' matching row makes the UPDATE change nothing.
        Str.Append(" where idpedido=")
        Str.Append(CStr(midpedido) & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(Str.ToString)
    End Sub
    ''' <summary>
    ''' Moves the current order (midpedido) to the collection post held in midpostodecoleta; the
    ''' value is appended unquoted, so it must be a numeric id.
    ''' </summary>
    Public Sub EditarPosto()
        Dim Str As New StringBuilder
        Str.Append("Update jalnenex.tbpedidos ")
        Str.Append("set ")
        Str.Append("idpostodecoleta=")
        Str.Append(midpostodecoleta)
        Str.Append(" where idpedido=")
        Str.Append(CStr(midpedido) & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(Str.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the tbpedidos row of midpedido. Only that table is named in the statement; rows in
    ''' tbpedidosexames and the other related tables are not touched by this method.
    ''' </summary>
    Public Sub Excluir()
        Dim Str As New StringBuilder
        Str.Append("Delete From jalnenex.tbpedidos ")
        Str.Append(" where idpedido=")
        Str.Append(CStr(midpedido) & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(Str.ToString)
    End Sub
    ''' <summary>
    ''' Generic lookup on tbpedidos returning every column. The WHERE clause is Campo, Parametro and
    ''' Valor joined by single spaces, so Campo idcliente, Parametro = and Valor 15 give where
    ''' idcliente = 15. Valor is inserted verbatim, so a text value must arrive already quoted, e.g.
    ''' 'ABC', and Parametro can be any operator such as like or in.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String,
                              ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append("Select * From jalnenex.tbpedidos ")
        Str.Append("where " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
    ''' <summary>
    ''' Fills the combo with each distinct patient location recorded in orders, sorted by the
    ''' database. Items are cleared first so repeated calls do not duplicate entries; cell values
    ''' are added as objects, so a NULL location appears as a single DBNull item.
    ''' </summary>
    Public Sub popularLocalizacaoPaciente(ByVal pcombo As ComboBox)
        Dim Str As New StringBuilder
        Str.Append("Select distinct localizacaopaciente From jalnenex.tbpedidos ")
        Str.Append(" order by localizacaopaciente ")
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        pcombo.Items.Clear()
        ' Reads the first table of the returned set; with no orders the loop body never runs and
        ' the combo ends empty.
        For n = 0 To Ds.Tables(0).Rows.Count - 1
            pcombo.Items.Add(Ds.Tables(0).Rows(n)("localizacaopaciente"))
        Next
    End Sub
    ''' <summary>
    ''' Exam grid for orders: one row per requested exam with material, exam name, authorization
    ''' data, values and, when present, the report layout name and delivery date. The filter is
    ''' built as in Pesquisar, but idpedido and idexame exist in several joined tables, so Campo
    ''' must be table-qualified to avoid an ambiguous column, e.g. tbpedidosexames.idpedido = 10.
    ''' </summary>
    Public Function PesquisarGridExames(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String,
                              ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, ")
        Str.Append("        tbexames.descricao as exame, tbmateriais.descricao as material, tbpedidosexames.datacoleta, ")
        Str.Append("        tbpedidosexames.senhaautorizacaoconvenio, tbpedidosexames.dataautorizacao, tbconveioexamepreco.necessitaautorizacao, tbconveioexamepreco.naocobre, ")
        Str.Append("        tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, tbpedidosexames.valorpago, tbpedidosexames.idfuncionariocoleta, tbexameslaudos.descricao as descricaoleiaute, tbpedidosexameslaudos.dataentrega ")
        ' INNER joins require a material, exam, order, insurer and a price row for the exam in the
        ' insurer's price table, matched on both idtabeladeprecos and idexame; an exam missing any
        ' of these is left out of the grid.
        Str.Append("  FROM  jalnenex.tbpedidosexames tbpedidosexames ")
        Str.Append("        INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial ")
        Str.Append("        INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        ' Several fragments end without a trailing space and rely on the leading spaces of the
        ' next fragment to keep SQL words apart; keep that spacing when editing.
        Str.Append("        INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido")
        Str.Append("        INNER JOIN jalnenex.tbconvenios tbconvenios ON tbpedidos.idconvenio=tbconvenios.idconvenio")
        Str.Append("        INNER JOIN jalnenex.tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        Str.Append("                 AND tbpedidosexames.idexame = tbexamepreco.idexame")
        ' LEFT joins keep exams that have no insurer-specific price settings or no report yet;
        ' necessitaautorizacao, naocobre, descricaoleiaute and dataentrega then come back NULL. An
        ' exam with several report rows appears once per report.
        Str.Append("        LEFT JOIN jalnenex.tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        Str.Append("                 AND tbconveioexamepreco.idconvenio = tbpedidos.idconvenio")
        Str.Append("        LEFT JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexameslaudos.idpedidoexame=tbpedidosexames.idpedidoexame")
        Str.Append("        LEFT JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbexameslaudos.Idexamelaudo=tbpedidosexameslaudos.Idexamelaudo")
        Str.Append(" WHERE " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
    ''' <summary>
    ''' Lighter exam grid: only material and exam are joined, so exams show regardless of insurer,
    ''' price table or report, and no authorization-requirement, coverage or report columns are
    ''' returned. The filter arguments work as in Pesquisar.
    ''' </summary>
    Public Function PesquisarGridExamesSemDeveGuia(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String,
                              ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, ")
        Str.Append("        tbexames.descricao as exame, tbmateriais.descricao as material, tbpedidosexames.datacoleta, ")
        Str.Append("        tbpedidosexames.senhaautorizacaoconvenio, tbpedidosexames.dataautorizacao, ")
        Str.Append("        tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, tbpedidosexames.valorpago ")
        ' The parentheses around the first join do not change the result; both joins are inner.
        Str.Append("  FROM  (jalnenex.tbpedidosexames tbpedidosexames ")
        Str.Append("        INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial) ")
        Str.Append("        INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        Str.Append(" WHERE " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
    ''' <summary>
    ''' Data for the order receipt: one row per exam of the matched orders, each repeating the
    ''' client, order totals, insurer, plan, requester and post columns, ordered by exam name.
    ''' Campo, Parametro and Valor form the WHERE clause as in Pesquisar, e.g. tbpedidos.idpedido =
    ''' 10.
    ''' </summary>
    Public Function PesquisarComprovantePedido(ByVal Campo As String, ByVal Parametro As String,
                                               ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append("  SELECT ")
        Str.Append("    tbclientes.nome as nomecliente, ")
        Str.Append("    tbclientes.datanascimento, ")
        Str.Append("    tbclientes.cpf, ")
        Str.Append("    tbclientes.rg, ")
        Str.Append("    tbclientes.vet, ")
        Str.Append("    tbclientes.nomeresponsavel, ")
        Str.Append("    tbclientes.senhaweb, ")
        Str.Append("    tbclientes.idcliente, ")
        Str.Append("    tbpedidos.idpedido,")
        Str.Append("    tbpedidos.idadestr,")
        Str.Append("    tbrequisitantes.nome as nomerequisitante,")
        Str.Append("    tbclientes.telefonecelular, ")
        Str.Append("    tbclientes.sexo, ")
        ' sexostr turns the numeric code into text: 0 gives Masculino, 1 gives Feminino, and any
        ' other value, including NULL, falls to Não informado because a comparison with NULL is
        ' never true.
        Str.Append("    case")
        Str.Append("      when tbclientes.sexo = 0 then ")
        Str.Append("           'Masculino'")
        Str.Append("      when tbclientes.sexo = 1 then ")
        Str.Append(" 	        'Feminino' ")
        Str.Append("      else")
        Str.Append("           'Não informado'")
        Str.Append("    end")
        Str.Append("    as sexostr,")
        Str.Append("    tbpedidos.data as datapedido,")
        Str.Append("    tbpedidos.numeroguiaautorizacao,")
        Str.Append("    tbpedidos.dataemissaoguia,")
        Str.Append("    tbconvenios.nome as nomeconvenio,")
        Str.Append("    tbconvenios.tipovalor,")
        Str.Append("    tbconvenioplanos.descricao as descricaoplano,")
        Str.Append("    tbexames.descricao as descricaoexame,")
        Str.Append("    tbexames.idexame,")
        Str.Append("    tbpedidos.totalchs, ")
        Str.Append("    tbpedidos.totalreal, ")
        Str.Append("    tbpedidos.qtdexames, ")
        Str.Append("    tbpedidos.totaladicional,")
        Str.Append("    tbpedidos.totaladiantamento,")
        Str.Append("    tbpedidos.totaldesconto, ")
        Str.Append("    tbpedidos.totalconvenio, ")
        Str.Append("    tbpedidos.totaladicionalclie,")
        Str.Append("    tbpedidos.totaladicionalconv,")
        Str.Append("    tbpedidos.totaldescontoclie, ")
        Str.Append("    tbpedidos.totaldescontoconv, ")
        Str.Append("    tbpedidos.totalcliente, ")
        Str.Append("    tbpedidos.previstaentrega, ")
        Str.Append("    tbpedidos.horarioentrega, ")
        Str.Append("    tbpedidos.localizacaopaciente, ")
        Str.Append("    tbpedidos.numeroquarto, ")
        Str.Append("    tbpedidos.protocolo, ")
        Str.Append("    tbpedidosexames.valoradicionalacobrar, ")
        Str.Append("    tbpedidosexames.valoracobrar, ")
        Str.Append("    tbpedidosexames.valorpago, ")
        Str.Append("    tbpedidosexames.valoracobrarcliente, ")
        Str.Append("    tbpedidosexames.percentualpagoconvenio, ")
        Str.Append("    tbpedidosexames.valorreal, ")
        Str.Append("    tbpedidosexames.qtdch, ")
        Str.Append("    tbpedidosexames.materialpendente, ")
        Str.Append("    tbpedidosexames.dataprevistaentreda, ")
        Str.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        Str.Append("    tbpedidosexames.datacoleta, ")
        Str.Append("    tbpedidosexames.dataautorizacao, ")
        Str.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        Str.Append("    tbpedidosexames.horariocoleta, ")
        Str.Append("    tbpedidosexames.areacoleta, ")
        Str.Append("    tbinstituicoes.razaosocial, ")
        Str.Append("    tbusuarios.usuario, ")
        Str.Append("    tbespecie.descricao as especie, ")
        Str.Append("    tbracas.descricao as raca ")
        Str.Append("  FROM ")
        Str.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        ' Client, plan, requester and insurer are INNER joins, so an order lacking any of them
        ' yields no rows; the plan must match on both idconvenioplano and idconvenio. Institution,
        ' user, post, breed and species are LEFT joins and come back NULL when absent.
        Str.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        Str.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        Str.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        Str.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        Str.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        Str.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        Str.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        ' Species is reached through the breed, so a client with no breed gets NULL for both
        ' especie and raca.
        Str.Append("     LEFT JOIN jalnenex.tbracas tbracas ON tbclientes.idraca=tbracas.idraca ")
        Str.Append("     LEFT JOIN jalnenex.tbespecie tbespecie ON tbracas.idespecie=tbespecie.idespecie ")
        Str.Append("   WHERE " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        ' ORDER BY and the closing semicolon follow Valor directly, so whatever Valor contains has
        ' to be a complete condition that fits before ORDER BY.
        Str.Append("  ORDER BY tbexames.descricao;")
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
    ''' <summary>
    ''' Receipt data for text messaging: the same joins and filter as PesquisarComprovantePedido
    ''' without breed and species, but only order-level and client columns under DISTINCT. Those
    ''' columns are equal on every exam row of one order, so an order with three exams collapses to
    ''' one row; an order with no exam rows returns nothing, since the query starts from
    ''' tbpedidosexames. Rows are sorted by idpedido.
    ''' </summary>
    Public Function PesquisarComprovantePedidoSMS(ByVal Campo As String, ByVal Parametro As String,
                                               ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append("  SELECT DISTINCT ")
        Str.Append("    tbclientes.nome as nomecliente, ")
        Str.Append("    tbclientes.datanascimento, ")
        Str.Append("    tbclientes.telefonecelular, ")
        Str.Append("    tbclientes.vet, ")
        Str.Append("    tbclientes.nomeresponsavel, ")
        Str.Append("    tbclientes.senhaweb, ")
        Str.Append("    tbclientes.idcliente, ")
        Str.Append("    tbpedidos.idpedido,")
        Str.Append("    tbpedidos.data as datapedido,")
        Str.Append("    tbpedidos.numeroguiaautorizacao,")
        Str.Append("    tbpedidos.dataemissaoguia,")
        Str.Append("    tbconvenios.nome as nomeconvenio,")
        Str.Append("    tbconvenios.tipovalor,")
        Str.Append("    tbconvenioplanos.descricao as descricaoplano,")
        Str.Append("    tbpedidos.totalreal, ")
        Str.Append("    tbpedidos.qtdexames, ")
        Str.Append("    tbpedidos.totaladicional,")
        Str.Append("    tbpedidos.totaladiantamento,")
        Str.Append("    tbpedidos.totaldesconto, ")
        Str.Append("    tbpedidos.totalconvenio, ")
        Str.Append("    tbpedidos.totaladicionalclie,")
        Str.Append("    tbpedidos.totaladicionalconv,")
        Str.Append("    tbpedidos.totaldescontoclie, ")
        Str.Append("    tbpedidos.totaldescontoconv, ")
        Str.Append("    tbpedidos.totalcliente, ")
        Str.Append("    tbpedidos.previstaentrega, ")
        Str.Append("    tbpedidos.horarioentrega, ")
        Str.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        Str.Append("    tbinstituicoes.razaosocial ")
        Str.Append("  FROM ")
        Str.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        Str.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        Str.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        Str.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        Str.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        Str.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        Str.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        Str.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        Str.Append("   WHERE " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        Str.Append("  ORDER BY tbpedidos.idpedido;")
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
    ''' <summary>
    ''' Full receipt listing: adds material, the exam ids and the report dates (typing, release,
    ''' printing, delivery and recipient) to each exam row. Material is an INNER join, so an exam
    ''' without a material row disappears; reports are LEFT joined, so an exam without one shows
    ''' NULL dates and an exam with several appears once per report.
    ''' </summary>
    Public Function PesquisarComprovantePedidoCompleto(ByVal Campo As String, ByVal Parametro As String,
                                               ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Str As New StringBuilder
        Str.Append("  SELECT ")
        Str.Append("    tbclientes.nome as nomecliente, ")
        Str.Append("    tbclientes.datanascimento, ")
        Str.Append("    tbclientes.cpf, ")
        Str.Append("    tbclientes.rg, ")
        Str.Append("    tbpedidos.idpedido,")
        Str.Append("    tbpedidos.idadestr,")
        Str.Append("    tbpedidos.previstaentrega, ")
        Str.Append("    tbpedidos.horarioentrega, ")
        Str.Append("    tbrequisitantes.nome as nomerequisitante,")
        Str.Append("    tbclientes.sexo, ")
        Str.Append("    case")
        Str.Append("      when tbclientes.sexo = 0 then ")
        Str.Append("           'Masculino'")
        Str.Append("      when tbclientes.sexo = 1 then ")
        Str.Append(" 	        'Feminino' ")
        Str.Append("      else")
        Str.Append("           'Não informado'")
        Str.Append("    end")
        Str.Append("    as sexostr,")
        Str.Append("    tbpedidos.data as datapedido,")
        Str.Append("    tbpedidos.numeroguiaautorizacao,")
        Str.Append("    tbpedidos.dataemissaoguia,")
        Str.Append("    tbconvenios.nome as nomeconvenio,")
        Str.Append("    tbconvenios.tipovalor,")
        Str.Append("    tbconvenioplanos.descricao as descricaoplano,")
        Str.Append("    tbexames.descricao as exame,")
        Str.Append("    tbpedidos.totalchs, ")
        Str.Append("    tbpedidos.totalreal, ")
        Str.Append("    tbpedidos.qtdexames, ")
        Str.Append("    tbpedidos.totaladicional,")
        Str.Append("    tbpedidos.totaladiantamento,")
        Str.Append("    tbpedidos.totaldesconto, ")
        Str.Append("    tbpedidos.totalconvenio, ")
        Str.Append("    tbpedidos.totaladicionalclie,")
        Str.Append("    tbpedidos.totaladicionalconv,")
        Str.Append("    tbpedidos.totaldescontoclie, ")
        Str.Append("    tbpedidos.totaldescontoconv, ")
        Str.Append("    tbpedidos.totalcliente, ")
        Str.Append("    tbpedidosexames.idpedidoexame, ")
        Str.Append("    tbpedidosexames.idexame, ")
        Str.Append("    tbpedidosexames.valoradicionalacobrar, ")
        Str.Append("    tbpedidosexames.valoracobrar, ")
        Str.Append("    tbpedidosexames.percentualpagoconvenio, ")
        Str.Append("    tbpedidosexames.valorreal, ")
        Str.Append("    tbpedidosexames.qtdch, ")
        Str.Append("    tbpedidosexames.materialpendente, ")
        Str.Append("    tbpedidosexames.dataprevistaentreda, ")
        Str.Append("    tbpedidosexames.datacoleta, ")
        Str.Append("    tbpedidosexames.dataautorizacao, ")
        Str.Append("    tbpedidosexames.horariocoleta, ")
        Str.Append("    tbpedidosexames.areacoleta, ")
        Str.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        Str.Append("    tbpedidosexameslaudos.datadigitacao, ")
        Str.Append("    tbpedidosexameslaudos.dataliberacao, ")
        Str.Append("    tbpedidosexameslaudos.dataimpressao, ")
        Str.Append("    tbpedidosexameslaudos.dataentrega, ")
        Str.Append("    tbpedidosexameslaudos.entreguepara, ")
        Str.Append("    tbmateriais.descricao as material, ")
        Str.Append("    tbinstituicoes.razaosocial, ")
        Str.Append("    tbusuarios.usuario ")
        Str.Append("  FROM ")
        Str.Append("     jalnenex.tbpedidosexames tbpedidosexames ")
        Str.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        Str.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        Str.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        Str.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        Str.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        Str.Append("     INNER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial  ")
        Str.Append("     LEFT  JOIN jalnenex.tbinstituicoes tbinstituicoes ON tbpedidos.idinstituicao=tbinstituicoes.idinstituicao ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        Str.Append("     LEFT OUTER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        Str.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        Str.Append("   WHERE " & Campo & " ")
        Str.Append(Parametro & " ")
        Str.Append(Valor)
        ' Sorting by exam name first, then by order, groups the same exam from different orders
        ' together when the filter spans several orders.
        Str.Append("  ORDER BY tbexames.descricao, tbpedidos.idpedido;")
        Dim sql As String = Str.ToString
        Dim Ds As DataSet
        Dim dados As New clsDados
        Ds = dados.RetornarDataSet(sql)
        Return Ds
    End Function
End Class
