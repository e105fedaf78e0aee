Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports Jalnenex.EvalExpression

''' <summary>
''' Falhas consertadas na digitação (fórmula das propriedades), na liberação e no orçamento: cada teste faz o
''' trabalho pela tela ou classe do programa e confere as linhas gravadas ou a página mostrada. Os registros têm nomes
''' únicos e são apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class FormulaLiberacaoEOrcamentoFalhasTests
    Inherits ComLimpeza

    Private ReadOnly vSufixo As String = " R4" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    Private ReadOnly vPosto, vCliente, vTabela, vConvenio, vPlano, vMaterial As Integer

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
        ' Como no login: a estação entra (checagem de licenças da liberação) e os parâmetros são lidos.
        chechaestacao(True)
        carregaparametros()
        vPosto = Insere("tbpostosdecoleta", "idpostodecoleta", "descricao, ativo", "'POSTO" & vSufixo & "', -1")
        vTabela = Insere("tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA" & vSufixo & "'")
        vConvenio = Insere("tbconvenios", "idconvenio", "nome, idtabeladeprecos, tipovalor", "'CONVENIO" & vSufixo & "', " & vTabela & ", 0")
        vPlano = Insere("tbconvenioplanos", "idconvenioplano", "descricao, idconvenio, percentualpagoconvenio", "'PLANO" & vSufixo & "', " & vConvenio & ", 80")
        vCliente = Insere("tbclientes", "idcliente", "nome, sexo, vet, idconvenio", "'PACIENTE" & vSufixo & "', 1, 0, " & vConvenio)
        vMaterial = Insere("tbmateriais", "idmaterial", "descricao", "'SANGUE" & vSufixo & "'")
    End Sub

    ''' <summary>Exame ativo com preço na tabela do convênio e um leiaute (tipoleiaute 2, específico); devolve o id do leiaute.</summary>
    Private Function ExameComLeiaute(ByVal pNome As String, ByRef pExame As Integer) As Integer
        pExame = Insere("tbexames", "idexame", "descricao, ativo, vet, idmaterial, permiteliberacaoeletronica", "'" & pNome & vSufixo & "', -1, 0, " & vMaterial & ", 0")
        Dim vPreco As Integer = Insere("tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, valorreal, qtdch", pExame & ", " & vTabela & ", 40, 100")
        Insere("tbconveioexamepreco", "idconveioexamepreco", "idconvenio, idexamepreco, idexame, naocobre, necessitaautorizacao", vConvenio & ", " & vPreco & ", " & pExame & ", 0, 0")
        Return Insere("tbexameslaudos", "idexamelaudo", "descricao, idexame, idmaterial, ativo, tipoleiaute", "'LEIAUTE " & pNome & vSufixo & "', " & pExame & ", " & vMaterial & ", -1, 2")
    End Function

    ''' <summary>Campo numérico do leiaute, gravado como o editor de leiautes o grava; com fórmula, calculado e não editado.</summary>
    Private Function Campo(ByVal pLeiaute As Integer, ByVal pDescricao As String, ByVal pFormula As String) As Integer
        Dim p As New clnExameslaudospropriedades With {.idexamelaudo = pLeiaute, .descricao = pDescricao, .tipo = TipoProprieadeLaudo.Campo, .coluna = 1, .linha = 1, .colunavlreferencia = 3,
            .tamanho = 10, .imprimir = 1, .editar = If(pFormula = "", 1, 0), .usaformula = If(pFormula = "", 0, 1), .formula = pFormula,
            .fontedescricao = "Arial", .fontedado = "Arial", .fonteformula = "Arial", .fontereferencia = "Arial"}
        p.Gravar()
        Dim vId As Integer = CInt(Valor("select max(idexamelaudopropriedade) from tbexameslaudospropriedades where idexamelaudo = @l", New MySqlParameter("@l", pLeiaute)))
        Apaga("delete from tbexameslaudospropriedades where idexamelaudopropriedade = " & vId)
        Return vId
    End Function

    ''' <summary>
    ''' Digitação de um leiaute com um campo por fórmula: o valor do campo de fórmula é calculado das outras propriedades
    ''' (escritas pela descrição, como no campo de fórmula do editor de leiautes) e gravado.
    ''' </summary>
    <Fact>
    Public Sub FormulaCalculadaDosValoresDigitadosEGravada()
        Dim vExame As Integer
        Dim vLeiaute As Integer = ExameComLeiaute("DOSAGEM", vExame)
        Dim vValor As String = "VALOR" & vSufixo
        Campo(vLeiaute, vValor, "")
        Dim vDobro As Integer = Campo(vLeiaute, "DOBRO" & vSufixo, vValor & " * 2")
        Dim vLaudo As Integer = Insere("tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, selecionado", "0, " & vLeiaute & ", 0")
        Apaga("delete from tbpedidosexameslaudosresultados where idpedidoexamelaudo = " & vLaudo)
        Using msg As New Mensagens, f As New frmPedidoExamesLaudoResulados
            f.lblidpedidoexamelaudo.Text = CStr(vLaudo)
            f.lblidexamelaudo.Text = CStr(vLeiaute)
            f.Show()
            Dim vLinha As DataGridViewRow = f.Dgv2.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("descricao").Value = vValor)
            vLinha.Cells("resultado").Value = FormatNumber(95.5, 1)   ' 95,5 como digitado na língua da máquina
            f.btnGravar.PerformClick()
            Assert.False(msg.Contem("Erro"), String.Join(" | ", msg.Textos))
        End Using
        ' Na coluna que a tela mostra e na que os laudos imprimem.
        Dim vRes As DataRow = cDados.RetornarDataSet("select resultadoformula, resultadonumerico from tbpedidosexameslaudosresultados where idpedidoexamelaudo = @l and idexamelaudopropriedade = @p", New MySqlParameter("@l", vLaudo), New MySqlParameter("@p", vDobro)).Tables(0).Rows(0)
        Assert.Equal(191D, CDec(vRes("resultadoformula")))
        Assert.Equal(191D, CDec(vRes("resultadonumerico")))
    End Sub

    ''' <summary>As funções das fórmulas respondem com o número de parâmetros que cada uma confere.</summary>
    <Fact>
    Public Sub FuncoesDaFormulaRegistradas()
        Assert.Equal(9.0, Avaliador.avalia("maior(3,7)+menor(2,9)"))
        Assert.Equal(-4.0, Avaliador.avalia("inv(4)"))
        Assert.Equal(5.0, Avaliador.avalia("if(0,1,5)"))
        Assert.Contains("Número errado de Parâmetros", Assert.Throws(Of Exception)(Function() Avaliador.avalia("maior(3)")).Message)
        ' Uma vírgula sem argumento depois dela é erro de sintaxe, não uma chamada com menos argumentos.
        Assert.Contains("Esperava Expressão", Assert.Throws(Of Exception)(Function() Avaliador.avalia("inv(4,)")).Message)
    End Sub

    ''' <summary>
    ''' Pedido novo (o leiaute do exame gravado como a tela de pedidos o grava), digitado: liberado pela tela de resultados,
    ''' a tela de liberação mostra o laudo (leiaute que não é folha) e grava a liberação.
    ''' </summary>
    <Fact>
    Public Sub PedidoNovoLiberadoPelaTelaDeResultadosComOLaudoMostrado()
        Dim vExame As Integer
        Dim vLeiaute As Integer = ExameComLeiaute("GLICOSE", vExame)
        Campo(vLeiaute, "GLICOSE" & vSufixo, "")
        Dim vPedido As Integer = Insere("tbpedidos", "idpedido", "idpostodecoleta, idcliente, data, idconvenio, idconvenioplano, idusuario, qtdexames", vPosto & ", " & vCliente & ", curdate(), " & vConvenio & ", " & vPlano & ", 1, 1")
        Dim vItem As Integer = Insere("tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, idpostodecoleta, datacoleta, materialpendente, valoracobrar, valorreal, qtdch, percentualpagoconvenio, enviaremail",
                                      vPedido & ", " & vExame & ", " & vMaterial & ", " & vPosto & ", curdate(), 0, 40, 40, 100, 80, 0")
        Dim l As New clnPedidosexameslaudos With {.idpedidoexame = vItem, .Idexamelaudo = vLeiaute}
        l.GravarBasico()
        Apaga("delete from tbpedidosexameslaudos where idpedidoexame = " & vItem)
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), usuariodigitacao = 1 where idpedidoexame = @i", New MySqlParameter("@i", vItem))
        ' O funcionário do usuário que libera assina o laudo com a imagem dele.
        Dim vImagem As Byte() = {1, 2, 3}
        Dim vFuncionario As Integer = CInt(Valor("insert into tbfuncionarios (nome, idusuario, imagemassinatura) values (@n, 1, @i); select last_insert_id()", New MySqlParameter("@n", "ASSINA" & vSufixo), New MySqlParameter("@i", vImagem)))
        Apaga("delete from tbfuncionarios where idfuncionario = " & vFuncionario)
        Dim vLaudo As Integer = CInt(Valor("select idpedidoexamelaudo from tbpedidosexameslaudos where idpedidoexame = @i", New MySqlParameter("@i", vItem)))
        Apaga("delete from tbpedidoexameslaudosass where idpedidosexameslaudo = " & vLaudo)
        Dim vPaginas As Integer = 0
        Try
            Using msg As New Mensagens, f As New frmResultados With {.Tag = "DIGITACAO"}
                f.Show()
                f.txtCodigo.Text = CStr(vPedido)
                Evento(f, "txtCodigo_LostFocus")
                Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                NoDialogo(Of frmLiberacao)(Sub() f.btnLiberar.PerformClick(),
                    Sub(d)
                        vPaginas = Paginas(d.dlgVisualiza.Document)
                        d.btnAssinar.PerformClick()
                    End Sub)
                Assert.False(msg.Contem("Erro"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            Descarta("frmLiberacao")
        End Try
        Assert.Equal(1, vPaginas)
        Assert.Equal(Date.Today, CDate(Valor("select dataliberacao from tbpedidosexameslaudos where idpedidoexame = @i", New MySqlParameter("@i", vItem))))
        Assert.Equal(vImagem, CType(Valor("select assinatura from tbpedidoexameslaudosass where idpedidosexameslaudo = @l", New MySqlParameter("@l", vLaudo)), Byte()))
        ' Com mais linhas do que cabem numa página (70 linhas, tipo 3, nas linhas 4, 6, ..., 142), o laudo mostrado tem poucas
        ' páginas, não páginas sem fim (contadas até 20). A assinatura de teste (que não é imagem) sai antes.
        cDados.ExecutarComando("delete from tbpedidoexameslaudosass where idpedidosexameslaudo = @l", New MySqlParameter("@l", vLaudo))
        Apaga("delete from tbexameslaudospropriedades where idexamelaudo = " & vLeiaute)
        For k As Integer = 1 To 70
            Dim p As New clnExameslaudospropriedades With {.idexamelaudo = vLeiaute, .descricao = "LINHA " & k & vSufixo, .tipo = 3, .coluna = 1, .linha = 2 + 2 * k, .colunavlreferencia = 3,
                .imprimir = 1, .fontedescricao = "Arial", .fontedado = "Arial", .fonteformula = "Arial", .fontereferencia = "Arial"}
            p.Gravar()
        Next
        Dim Mostradas As Func(Of Integer) =
            Function()
                Try
                    Using f As New frmResultados With {.Tag = "DIGITACAO"}
                        f.Show()
                        f.txtCodigo.Text = CStr(vPedido)
                        Evento(f, "txtCodigo_LostFocus")
                        Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                        NoDialogo(Of frmLiberacao)(Sub() f.btnLiberar.PerformClick(),
                            Sub(d) vPaginas = Paginas(d.dlgVisualiza.Document, pLimite:=20))
                    End Using
                Finally
                    Descarta("frmLiberacao")
                End Try
                Return vPaginas
            End Function
        Assert.Equal(3, Mostradas())
        ' O mesmo laudo como folha (tipo 1), com um resultado de 300 linhas: a tela mostra o laudo, e o texto que não cabe
        ' numa página segue nas seguintes.
        cDados.ExecutarComando("update tbexameslaudos set tipoleiaute = 1 where idexamelaudo = " & vLeiaute)
        cDados.ExecutarComando("insert into tbpedidosexameslaudosresultados (idpedidoexamelaudo, idexamelaudopropriedade, resultadotextogrande, resultadotextograndertf) " &
                               "select @l, min(idexamelaudopropriedade), @t, @r from tbexameslaudospropriedades where idexamelaudo = @e", New MySqlParameter("@l", vLaudo), New MySqlParameter("@e", vLeiaute),
                               New MySqlParameter("@t", String.Join(vbLf, Enumerable.Range(1, 300).Select(Function(i) "Linha " & i))), New MySqlParameter("@r", "{\rtf1\ansi " & String.Join("\par ", Enumerable.Range(1, 300).Select(Function(i) "Linha " & i)) & "}"))
        Apaga("delete from tbpedidosexameslaudosresultados where idpedidoexamelaudo = " & vLaudo)
        Assert.InRange(Mostradas(), 2, 19)
    End Sub

    ''' <summary>Orçamento novo mostrado na tela, com o posto, o paciente e o convênio do teste escolhidos.</summary>
    Private Sub NovoOrcamento(ByVal f As frmOrcamento)
        f.Show()
        f.cmdAdd.PerformClick()
        Escolhe(f.cboidpostodecoleta, "POSTO" & vSufixo)
        Escolhe(f.cboidcliente, "PACIENTE" & vSufixo)
        Escolhe(f.cboidconvenio, "CONVENIO" & vSufixo)
    End Sub

    ''' <summary>Orçamento com dois exames escolhidos na lista da tela; sem exame escolhido, a inclusão é recusada; um segundo orçamento na mesma tela.</summary>
    <Fact>
    Public Sub OrcamentoComDoisExamesEscolhidosNaLista()
        Dim vExame1, vExame2 As Integer
        ExameComLeiaute("UREIA", vExame1)
        ExameComLeiaute("CREATININA", vExame2)
        Apaga("delete o, e from tborcamentos o left join tborcamentosexames e on e.idorcamento = o.idorcamento where o.idcliente = " & vCliente)
        Dim vOrcamento As Integer
        Using msg As New Mensagens, f As New frmOrcamento
            NovoOrcamento(f)
            f.btnAddtborcamentosexames.PerformClick()
            Assert.True(msg.Contem("Selecione um Exame válido"), String.Join(" | ", msg.Textos))
            For Each vNome As String In {"UREIA", "CREATININA"}
                Escolhe(f.cboidexame, vNome & vSufixo)
                f.btnAddtborcamentosexames.PerformClick()
            Next
            vOrcamento = CInt(f.txtCodigo.Text)
            Assert.Equal(2, f.dgvtborcamentosexames.Rows.Count)
            ' Um segundo orçamento na mesma tela, com o mesmo convênio e exame: escolhidos de novo, dão os seus códigos.
            f.cmdAdd.PerformClick()
            Escolhe(f.cboidcliente, "PACIENTE" & vSufixo)
            Escolhe(f.cboidconvenio, "CONVENIO" & vSufixo)
            Escolhe(f.cboidexame, "UREIA" & vSufixo)
            f.btnAddtborcamentosexames.PerformClick()
            Assert.Equal(vExame1, CInt(Valor("select e.idexame from tborcamentos o join tborcamentosexames e on e.idorcamento = o.idorcamento where o.idorcamento = @o and o.idconvenio = @c",
                                             New MySqlParameter("@o", Val(f.txtCodigo.Text)), New MySqlParameter("@c", vConvenio))))
        End Using
        Dim vExames = cDados.RetornarDataSet("select idexame from tborcamentosexames where idorcamento = @o order by idorcamentoexame", New MySqlParameter("@o", vOrcamento)).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)))
        Assert.Equal({vExame1, vExame2}, vExames.ToArray)
        ' Os mesmos dois exames por um grupo de exames escolhido na tela do orçamento (a instância padrão, como o menu a abre)
        ' vão ao orçamento, não a um pedido.
        Dim vGrupo As Integer = Insere("tbgrupoexames", "idgrupoexame", "descricao", "'GRUPO" & vSufixo & "'")
        Insere("tbgrupoexamesexames", "idgrupoexameexame", "idexame, idgrupoexame", vExame1 & ", " & vGrupo)
        Insere("tbgrupoexamesexames", "idgrupoexameexame", "idexame, idgrupoexame", vExame2 & ", " & vGrupo)
        Dim o As frmOrcamento = Padrao("frmOrcamento")
        Try
            Using msg As New Mensagens, g As New frmConsultaGrupoExames
                NovoOrcamento(o)
                o.cmdIncluir.PerformClick()
                vOrcamento = CInt(o.txtCodigo.Text)
                g.Show(o)
                g.cboidgrupoexame.Text = "GRUPO" & vSufixo
                g.cmdConfirmar.PerformClick()
                Assert.True(msg.Textos.Count = 0, String.Join(" | ", msg.Textos))
            End Using
        Finally
            Descarta("frmOrcamento", "frmPedidos")
        End Try
        vExames = cDados.RetornarDataSet("select idexame from tborcamentosexames where idorcamento = @o order by idorcamentoexame", New MySqlParameter("@o", vOrcamento)).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)))
        Assert.Equal({vExame1, vExame2}, vExames.ToArray)
    End Sub

End Class
