Imports System.Windows.Forms

''' <summary>
''' Os relatórios que frmImp abre: cada um lê o seu .rdlc de Relatorios\ (na pasta atual, a do programa) e o
''' visualizador (stubs/MicrosoftReporting.vb) recusa um arquivo que falte ou que não declare os parâmetros e os
''' conjuntos de dados que o código lhe passa (também nos sub-relatórios do mapa).
''' </summary>
<Collection("Banco")>
Public Class RelatoriosRdlcTests
    Inherits ComLimpeza

    ''' <summary>
    ''' A space plus six upper-case hex digits from a new GUID, for example " RDLC1A2B3C". It is
    ''' appended to every name Dados inserts, so each test case finds only its own rows and can
    ''' match the estatística and tabela by name.
    ''' </summary>
    Private ReadOnly vMarca As String = " RDLC" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
        carregaparametros()  ' como no login
    End Sub

    ''' <summary>Dois pedidos de hoje de um paciente novo, com exame, laudo, resultado e medicamento, uma tabela de preços e um orçamento.</summary>
    Private Function Dados() As Dictionary(Of String, Integer)
        Dim d As New Dictionary(Of String, Integer)
        ' Insere returns the id generated for the new row, and later inserts chain these ids as
        ' foreign keys. Values are SQL literals joined into the statement text.
        Dim vConselho As Integer = Insere("jalnenex.tbconselhos", "idconselho", "descricao, sigla", "'CONSELHO" & vMarca & "', 'CRM'")
        Dim vRequisitante As Integer = Insere("jalnenex.tbrequisitantes", "idrequisitante", "nome, idconselho, numeronoconselho", "'DR" & vMarca & "', " & vConselho & ", '1'")
        ' O nome que os relatórios do SUS (02, 03) procuram.
        d("convenio") = Insere("jalnenex.tbconvenios", "idconvenio", "nome", "'SUS'")
        ' A plan of the convênio, paid 100% by it.
        Dim vPlano As Integer = Insere("jalnenex.tbconvenioplanos", "idconvenioplano", "idconvenio, descricao, percentualpagoconvenio", d("convenio") & ", 'PLANO" & vMarca & "', 100")
        Dim vSecao As Integer = Insere("jalnenex.tbsecoes", "idsecao", "descricao", "'SECAO" & vMarca & "'")
        Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", "'SORO" & vMarca & "'")
        d("exame") = Insere("jalnenex.tbexames", "idexame", "descricao, ativo, idmaterial, idsecao, codamb, codsus", "'GLICOSE" & vMarca & "', 1, " & vMaterial & ", " & vSecao & ", '4030', '0202010473'")
        Dim vLaudo As Integer = Insere("jalnenex.tbexameslaudos", "idexamelaudo", "idexame, idmaterial, descricao, ativo", d("exame") & ", " & vMaterial & ", 'GLICOSE" & vMarca & "', 1")
        ' The one property of the laudo is marked to print, with print order 1, so each laudo
        ' below has a printable result.
        Dim vPropriedade As Integer = Insere("jalnenex.tbexameslaudospropriedades", "idexamelaudopropriedade", "idexamelaudo, descricao, abrev, rotuloedicao, tipo, tipodado, coluna, mostraredicao, usaformula, imprimir, ordemimpressao",
                                             vLaudo & ", 'Glicose', 'GLI', 'Glicose', 1, 0, 1, 1, 0, 1, 1")
        d("cliente") = Insere("jalnenex.tbclientes", "idcliente", "nome, datanascimento, sexo, cpf, senhaweb", "'PACIENTE" & vMarca & "', '1980-01-01', 1, '', '1234'")
        ' Two pedidos dated curdate(), matching the date range set to today in lbldata1 and
        ' lbldata2. Their protocols are P1 and P2, and only the first id is kept as d("pedido").
        For i As Integer = 1 To 2
            Dim vPedido As Integer = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, data, horario, idconvenio, idconvenioplano, idrequisitante, idpostodecoleta, idusuario, protocolo",
                                            d("cliente") & ", curdate(), '08:00', " & d("convenio") & ", " & vPlano & ", " & vRequisitante & ", 1, 1, 'P" & i & "'")
            If i = 1 Then d("pedido") = vPedido
            Dim vPedidoExame As Integer = Insere("jalnenex.tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, datacoleta, horariocoleta, materialpendente, valorreal, valoracobrar, qtdch",
                                                 vPedido & ", " & d("exame") & ", " & vMaterial & ", curdate(), '07:30', 0, 10, 10, 1")
            ' Every stage date of the laudo is today (typing, release, printing and delivery), so
            ' reports filtered on any of them find it.
            Dim vPel As Integer = Insere("jalnenex.tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, datadigitacao, dataliberacao, dataimpressao, dataentrega",
                                         vPedidoExame & ", " & vLaudo & ", curdate(), curdate(), curdate(), curdate()")
            ' The value is the literal "9" joined with i, so the first pedido stores 91 and the
            ' second 92.
            Insere("jalnenex.tbpedidosexameslaudosresultados", "idpedidoexamelaudoresultado", "idpedidoexamelaudo, idexamelaudopropriedade, resultadonumerico", vPel & ", " & vPropriedade & ", 9" & i)
            Insere("jalnenex.tbpedidosmedicamento", "idpedidomedicamento", "idpedido, medicamento", vPedido & ", 'DIPIRONA" & vMarca & "'")
        Next
        Dim vEstatistica As Integer = Insere("jalnenex.tbrestatisticas", "idestatistica", "descricao", "'ESTATISTICA" & vMarca & "'")
        Insere("jalnenex.tbestatisticaexames", "idestatisticaexame", "idestatistica, idexame, idexamelaudo, idexamelaudopropriedade_imprimir, rotulo, idexamelaudopropriedade_condicao, condicao",
               vEstatistica & ", " & d("exame") & ", " & vLaudo & ", " & vPropriedade & ", 'Glicose', 0, ''")
        Dim vTabela As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA" & vMarca & "'")
        ' The price is valid from today to today, and the next insert marks it as covered by the
        ' convênio (naocobre 0).
        Dim vPreco As Integer = Insere("jalnenex.tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, qtdch, valorreal, iniciovigencia, finalvigencia", d("exame") & ", " & vTabela & ", 1, 10, curdate(), curdate()")
        Insere("jalnenex.tbconveioexamepreco", "idconveioexamepreco", "idconvenio, idexamepreco, naocobre", d("convenio") & ", " & vPreco & ", 0")
        d("orcamento") = Insere("jalnenex.tborcamentos", "idorcamento", "idcliente, idconvenio, idconvenioplano, idpostodecoleta, data, horario", d("cliente") & ", " & d("convenio") & ", " & vPlano & ", 1, curdate(), '08:00'")
        ' Two lines of 10 each, so the orçamento has more than one exam row.
        For i As Integer = 1 To 2
            Insere("jalnenex.tborcamentosexames", "idorcamentoexame", "idorcamento, idexame, idmaterial, valoracobrarcliente", d("orcamento") & ", " & d("exame") & ", " & vMaterial & ", 10")
        Next
        Return d
    End Function

    <Theory>
    <InlineData("Impressão de Relatórios de Pedidos", "01", "rel_pedido01")>
    <InlineData("Impressão de Relatórios de Pedidos", "02", "rel_pedido02")>
    <InlineData("Impressão de Relatórios de Pedidos", "03", "rel_pedido03")>
    <InlineData("Impressão de Relatórios de Pedidos", "04", "rel_pedido04")>
    <InlineData("Impressão de Relatórios de Pedidos", "05", "rel_pedido05")>
    <InlineData("Impressão de Relatórios de Pedidos", "06", "rel_pedido06")>
    <InlineData("Impressão de Relatórios de Pedidos", "07", "rel_pedido07")>
    <InlineData("Impressão de Relatórios de Pedidos", "08", "rel_pedido08")>
    <InlineData("Impressão de Relatórios de Pedidos", "09", "rel_pedido09")>
    <InlineData("Impressão de Relatórios de Pedidos", "10", "rel_pedido10")>
    <InlineData("Impressão de Relatórios de Pedidos", "11", "rel_pedido11")>
    <InlineData("Impressão de Relatórios de Pedidos", "12", "rel_pedido12")>
    <InlineData("Impressão de Relatórios de Pedidos", "13", "rel_pedido13")>
    <InlineData("Impressão de Relatórios de Pedidos", "14", "rel_pedido14")>
    <InlineData("Impressão de Relatórios de Pedidos", "15", "rel_pedido15")>
    <InlineData("Impressão de Gráficos", "01", "rel_pedidog01")>
    <InlineData("Impressão de Gráficos", "02", "rel_pedidog02")>
    <InlineData("Impressão de Gráficos", "03", "rel_pedidog03")>
    <InlineData("Impressão de Gráficos", "04", "rel_pedidog04")>
    <InlineData("Impressão de Gráficos", "05", "rel_pedidog05")>
    <InlineData("Histórico de Pedidos de Exames", "cliente", "rel_pedido08")>
    <InlineData("Mapa Individual", "pedido", "rel_pedido07b")>
    <InlineData("Carteirinha do Cliente", "cliente", "rpt_carteirinha")>
    <InlineData("TABELA DE PREÇOS DE EXAMES", "tabela", "rel_tabprecos")>
    <InlineData("Orçamento de Exames", "orcamento", "rel_orcamento")>
    Public Sub RelatorioMostraSuasLinhasEParametros(ByVal pTela As String, ByVal pCodigo As String, ByVal pArquivo As String)
        ' Each test case inserts its own full data set.
        Dim d As Dictionary(Of String, Integer) = Dados()
        Using msg As New Mensagens, imp As New frmImp
            ' Os rótulos que as telas preenchem antes de abrir frmImp.
            imp.Text = pTela
            imp.lbltitulo.Text = "TITULO" & vMarca
            imp.lblcriterio.Text = "CRITERIO" & vMarca
            imp.lbldata1.Text = Date.Today.ToShortDateString
            imp.lbldata2.Text = Date.Today.ToShortDateString
            imp.lblidconvenio.Text = d("convenio").ToString
            imp.lblidrequisitante.Text = "0"
            imp.lblidinstituicao.Text = "0"
            imp.lblidpostodecoleta.Text = "1"
            imp.lblStatus.Text = "True"
            imp.lblListaExames.Text = "(" & d("exame") & ")"
            ' A code that is a key of d becomes its id; "tabela" becomes the table description;
            ' anything else passes unchanged. For example, "07" stays "07", and "pedido" becomes
            ' the first pedido's id.
            imp.lblCod1.Text = If(d.ContainsKey(pCodigo), d(pCodigo).ToString, If(pCodigo = "tabela", "TABELA" & vMarca, pCodigo))
            ' The estatística name goes into the combo of the form returned by Padrao, and
            ' Descarta in the Finally block disposes that form again.
            CType(Padrao("frmImpPedidosR"), frmImpPedidosR).cboidestatistica.Text = "ESTATISTICA" & vMarca
            ' Uma recusa ao carregar (SetParameters) sai do Load da janela.
            Dim vRecusa As String = ""
            ' Only the message of the inner exception is kept; with no inner exception the ?.
            ' operator yields Nothing. The text only adds detail to the failure message.
            Dim vAoRecusar As Threading.ThreadExceptionEventHandler = Sub(o, e) vRecusa = e.Exception.InnerException?.Message
            ' The handler is attached before Show so it catches a failure during Load. Because
            ' Application.ThreadException is shared, the Finally block detaches it.
            AddHandler Application.ThreadException, vAoRecusar
            Try
                imp.Show()
                ' O que o visualizador mostra: o arquivo e os parâmetros (ou a recusa), e as linhas.
                Dim vMostrado As String = If(imp.ReportViewer1.Controls.OfType(Of Label).FirstOrDefault?.Text, "")
                ' The first label of the viewer must begin with the expected file name and a
                ' space. The failure message joins the label text, the refusal and every captured
                ' message.
                Assert.True(vMostrado.StartsWith(pArquivo & ".rdlc "), vMostrado & vRecusa & " | " & String.Join(" | ", msg.Textos))
                Assert.Contains("pTitulo: ", vMostrado)
                ' First throws when the viewer holds no grid. The grid must also have at least one
                ' row from the data inserted above.
                Assert.NotEqual(0, imp.ReportViewer1.Controls.OfType(Of DataGridView).First.Rows.Count)
            Finally
                RemoveHandler Application.ThreadException, vAoRecusar
                ' Runs in Finally, so the named forms are discarded even when an assertion fails.
                Descarta("frmImpPedidosR", "frmClientes", "frmImpClientes")
            End Try
        End Using
    End Sub

End Class
