Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' As telas que chegam ao seu resultado pelas substitutas de fora (stubs/): o QR code da carteirinha e o código
''' de barras da etiqueta do cliente lidos de volta por um leitor, a planilha exportada lida pelo ClosedXML e o
''' resultado enviado por e-mail recebido por um servidor SMTP nesta máquina.
''' </summary>
<Collection("Banco")>
Public Class ForaTests
    Inherits ComLimpeza


    ''' <summary>
    ''' Runs before each test, as the login does: sets vAdmin and loads the parameters that every
    ''' test here reads. ConfereEmailDoResultado changes those parameters and reloads them at its
    ''' end.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
        carregaparametros()  ' como no login
    End Sub

    ''' <summary>
    ''' Reads one barcode from the bitmap and accepts only the format the caller names. It returns
    ''' Nothing when no code is found, so an unreadable image fails the Assert.Equal that uses the
    ''' result instead of throwing here.
    ''' </summary>
    Private Shared Function Ler(ByVal pImagem As Bitmap, ByVal pFormato As ZXing.BarcodeFormat) As String
        Dim leitor As New ZXing.BarcodeReader
        leitor.Options.PossibleFormats = {pFormato}
        ' TryHarder makes the reader search more of the image, which helps with rendered report
        ' and preview images.
        leitor.Options.TryHarder = True
        Dim lido As ZXing.Result = leitor.Decode(pImagem)
        Return If(lido Is Nothing, Nothing, lido.Text)
    End Function

    <Fact>
    Public Sub CarteirinhaLevaAoRelatorioOQRCodeDoCliente()
        ' Saves the site setting so the Finally block can put it back, even though it is blanked
        ' during the print.
        Dim vSite As String = vNomeWebSiteResultados
        Dim clientes As frmClientes = Padrao("frmClientes")
        clientes.txtCodigo.Text = "4213"
        clientes.txtnome.Text = "CLIENTE FORA T3"
        clientes.mskdatanascimento.Text = "01/01/1980"
        ' Stays Nothing if the dialog callback never runs. The Bitmap constructor below then
        ' throws, so a missing report parameter still fails the test.
        Dim vArquivo As String = Nothing
        Try
            vNomeWebSiteResultados = ""
            Using msg As New Mensagens
                Dim imp As frmImpClientes = Padrao("frmImpClientes")
                imp.Show()
                imp.cboItens.SelectedItem = "Carteirinha do Cliente"
                imp.lblidcliente.Text = "4213"
                ' The report parameter pLocalCodBarras holds the image location as a URI.
                ' LocalPath turns it into a file path that Bitmap can open.
                NoDialogo(Of frmImp)(Sub() imp.cmdImprimir.PerformClick(),
                    Sub(d) vArquivo = New Uri(d.ReportViewer1.LocalReport.Parameters("pLocalCodBarras").Values(0)).LocalPath)
            End Using
        Finally
            vNomeWebSiteResultados = vSite
            ' The default instances of all three forms are reset whatever happens, so later tests
            ' do not reuse these forms with this test's values.
            Padrao("frmImpClientes") = Nothing
            Padrao("frmImp") = Nothing
            Padrao("frmClientes") = Nothing
        End Try
        ' The Using disposes the bitmap before the delete. A bitmap loaded from a file keeps that
        ' file locked, so File.Delete would fail while it is open.
        Using imagem As New Bitmap(vArquivo)
            ' The QR text joins the code, name and birth date typed into frmClientes, in that
            ' order.
            Assert.Equal("Identificação do Cliente Código: 4213 Nome: CLIENTE FORA T3 Data de Nascimento: 01/01/1980", Ler(imagem, ZXing.BarcodeFormat.QR_CODE))
        End Using
        IO.File.Delete(vArquivo)
    End Sub

    <Fact>
    Public Sub EtiquetaDoClienteImprimeOCodigoDeBarrasDele()
        ' The new client's id is both what frmImpClientes prints for and the expected barcode
        ' content.
        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome", "'CLIENTE FORA T3'")
        ' Its descripcion is the item chosen in cboItens below, so this row is the label layout
        ' used for the print.
        Insere("jalnenex.tbetiquetas2", "idetiqueta", "descricao, uso, margemsuperior, margemlateral, distanciavertical, distanciahorizontal, alturadaetiqueta, larguradaetiqueta, " &
            "alturacb, larguracb, etiquetaporlinha, linhasporpagina, c1, c2, c3, c4, c5, c6, alturapapel, largurapapel", "'ETIQUETA FORA T3', 1, 1, 1, 4, 12, 3.5, 11, 20, 100, 1, 1, 5, 0, 0, 0, 0, 0, 29.7, 21")
        Dim paginas As PreviewPageInfo() = Nothing
        Try
            Using msg As New Mensagens
                Dim imp As frmImpClientes = Padrao("frmImpClientes")
                imp.Show()
                imp.cboItens.SelectedItem = "ETIQUETA FORA T3"
                imp.lblidcliente.Text = CStr(vCliente)
                imp.txtqtd.Text = "1"
                ' With chkImpressora unchecked, the click is expected to open a
                ' PrintPreviewDialog, which is the dialog type NoDialogo waits for.
                imp.chkImpressora.Checked = False
                NoDialogo(Of PrintPreviewDialog)(Sub() imp.cmdImprimir.PerformClick(),
                    Sub(d)
                        ' PreviewPrintController renders each printed page into an in-memory image
                        ' instead of sending it to a printer. GetPreviewPageInfo then gives one
                        ' entry per page.
                        Dim controle As New PreviewPrintController
                        d.Document.PrintController = controle
                        d.Document.Print()
                        paginas = controle.GetPreviewPageInfo()
                    End Sub)
            End Using
        Finally
            Padrao("frmImpClientes") = Nothing
        End Try
        ' A quantity of 1 must produce exactly one page.
        Assert.Single(paginas)
        ' The barcode is the client id padded to seven digits, read as Code 39. For example, id 42
        ' is expected as "0000042".
        Assert.Equal(vCliente.ToString("0000000"), Ler(New Bitmap(paginas(0).Image), ZXing.BarcodeFormat.CODE_39))
    End Sub

    <Fact>
    Public Sub ExamesDoApoioExportadosNaPlanilha()
        ' Deleting first keeps the insert repeatable if an earlier run left FORA_T3 rows behind.
        cDados.ExecutarComando("delete from jalnenex.tbexamesapoiodb where codigoexamedb = 'FORA_T3'")
        cDados.ExecutarComando("insert into jalnenex.tbexamesapoiodb (codigoexamedb, codigoparametrodb, descricaoparametrodb, unidademedida, sequencia) values " &
            "('FORA_T3', 'GLI', 'Glicose', 'mg/dL', 1), ('FORA_T3', 'URE', 'Ureia', 'mg/dL', 2)")
        ' The path is resolved against the current directory, the same full path the success
        ' message must name. Removing an old file first means the workbook read below can only be
        ' this run's export.
        Dim vArquivo As String = IO.Path.GetFullPath("examesapoiodb.xlsx")
        If IO.File.Exists(vArquivo) Then IO.File.Delete(vArquivo)
        Try
            Using msg As New Mensagens, f As New frmLaboratoriosapoio
                f.Show()
                ' The refresh runs before the selection so that the code just inserted can be
                ' among the combo's items.
                Evento(f, "btnRefreshDB_Click")
                f.cboCodigoExameDB.SelectedItem = "FORA_T3"
                Evento(f, "btnExcel_Click")
                Assert.Contains("Arquivo gerado: " & vArquivo, msg.Textos)
            End Using
        Finally
            ' The rows are removed in Finally even when the export fails. The file itself is
            ' checked only after this cleanup.
            cDados.ExecutarComando("delete from jalnenex.tbexamesapoiodb where codigoexamedb = 'FORA_T3'")
        End Try
        Using wb As New ClosedXML.Excel.XLWorkbook(vArquivo)
            Dim ws = wb.Worksheet("ExamesDB")
            ' Header names are read from row 1 so columns are found by name, not by position.
            ' IndexOf is zero-based and Cell is one-based, hence the +1.
            Dim colunas = ws.Row(1).CellsUsed.Select(Function(c) c.GetString).ToList
            ' Skip(1) drops the header row. Each data row becomes "code=description", for example
            ' "GLI=Glicose", and the order must follow the sequence column.
            Dim linhas = ws.RowsUsed.Skip(1).Select(Function(r) r.Cell(colunas.IndexOf("codigoparametrodb") + 1).GetString & "=" & r.Cell(colunas.IndexOf("descricaoparametrodb") + 1).GetString).ToArray
            Assert.Equal({"GLI=Glicose", "URE=Ureia"}, linhas)
        End Using
        ' The file is removed only when every assertion has passed.
        IO.File.Delete(vArquivo)
    End Sub

    <Fact>
    Public Sub ResultadoEnviadoParaInternetTambemPorEmailChegaAoServidorSmtp()
        ' Only the row of the test's order gets True in "enviar"; every other row is set to False,
        ' so no other laudo is sent.
        ConfereEmailDoResultado(Sub(pPedido)
                                    Using internet As New frmResultadosInternet
                                        internet.Show()
                                        For Each linha As DataRow In CType(internet.dgvLaudos.DataSource, DataTable).Rows
                                            linha("enviar") = (CInt(linha("idpedido")) = pPedido)
                                        Next
                                        internet.chkOpcao.Checked = True
                                        internet.btnAcao.PerformClick()
                                    End Using
                                End Sub)
    End Sub

    <Fact>
    Public Sub ResultadoEnviadoPorEmailNaTelaDeResultadosChegaAoServidorSmtp()
        ConfereEmailDoResultado(Sub(pPedido)
                                    Using f As New frmResultados With {.Tag = "CONFERENCIA"}
                                        f.Show()
                                        f.txtCodigo.Text = CStr(pPedido)
                                        ' LostFocus loads the typed order, and CellClick on cell
                                        ' (0, 0) picks its first item. The first result row is
                                        ' then marked in "selecao" before the e-mail button is
                                        ' clicked.
                                        Evento(f, "txtCodigo_LostFocus")
                                        Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                                        f.Dgv2.Rows(0).Cells("selecao").Value = True
                                        f.btmEmail.PerformClick()
                                    End Using
                                End Sub)
    End Sub

    ''' <summary>
    ''' Um resultado liberado, enviado por pEnvia (pelo pedido) com o servidor SMTP dos parâmetros apontando para o
    ''' servidor SMTP do Debian (python3-aiosmtpd) nesta máquina: chega um e-mail ao cliente com o arquivo do resultado.
    ''' </summary>
    Private Sub ConfereEmailDoResultado(ByVal pEnvia As Action(Of Integer))
        ' The local SMTP server's port is what gets written into the parameters row below.
        Dim servidor As New ServidorSmtp("jalnenex-smtp-t3")
        ' These five columns are read before any change so that the Finally block writes back
        ' exactly the values found.
        Dim vCampos As String() = {"smtpserver", "portasmtp", "usarssl", "email", "senhaemail"}
        Dim vParametros As DataRow = cDados.RetornarDataSet("select " & String.Join(", ", vCampos) & " from jalnenex.tbparametros where idparametro = 1").Tables(0).Rows(0)
        Dim vPedido, vLaudo As Integer
        Try
            Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome, email", "'CLIENTE FORA T3', 'cliente.t3@example.org'")
            Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", "'SORO T3'")
            Dim vTabela As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA T3'")
            Dim vConvenio As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome, idtabeladeprecos", "'CONVENIO T3', " & vTabela)
            Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, idmaterial, cultura, qtdparciais", "'EXAME T3', " & vMaterial & ", 0, 0")
            Insere("jalnenex.tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, valorreal, qtdch", vExame & ", " & vTabela & ", 40, 100")
            vLaudo = Insere("jalnenex.tbexameslaudos", "idexamelaudo", "idexame, idmaterial, descricao, tipoleiaute, modelo", vExame & ", " & vMaterial & ", 'LEIAUTE T3', 0, 0")
            vPedido = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, idconvenio, data, idrequisitante", vCliente & ", " & vConvenio & ", curdate(), 0")
            Dim vPedidoExame As Integer = Insere("jalnenex.tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, datacoleta, horariocoleta", vPedido & ", " & vExame & ", " & vMaterial & ", curdate(), '07:30'")
            ' The laudo has digitação and liberação dates of today, so it counts as released when
            ' pEnvia looks for it.
            Dim vPel As Integer = Insere("jalnenex.tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, datadigitacao, dataliberacao, statusenviointernet", vPedidoExame & ", " & vLaudo & ", curdate(), curdate(), 0")
            Apaga("delete from jalnenexweb.tbpedidosexameslaudospdf where idpedidoexamelaudo = " & vPel)
            ' The port goes in as a parameter, converted to a string from the server object.
            cDados.ExecutarComando("update jalnenex.tbparametros set smtpserver = '127.0.0.1', portasmtp = @porta, usarssl = 0, email = 'laboratorio@example.org', senhaemail = 'senha' where idparametro = 1",
                New MySqlParameter("@porta", CStr(servidor.Porta)))
            ' O que o programa lê dos parâmetros ao entrar (aqui sem mudá-los no banco, que outros usam): a impressora de
            ' arquivos (PDF), a base web para os resultados e a pasta de exportação.
            vDriverPdf = "PDF"
            ' These globals change only in memory, so other users of the parameters table are not
            ' affected. carregaparametros in Finally reloads them.
            vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb
            vPastaexportacao = IO.Path.GetTempPath
            ' TEMP is set only when it is empty, so an existing value is kept.
            If Environ("TEMP") = "" Then Environment.SetEnvironmentVariable("TEMP", IO.Path.GetTempPath)
            ' The test waits until the server accepts connections before anything is sent.
            servidor.Espera()

            Using msg As New Mensagens
                pEnvia(vPedido)
                ' On failure, every message shown is joined into the assertion text.
                Assert.True(msg.Contem("E-mail enviado com sucesso!"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            Padrao("frmImpLaudos") = Nothing
            ' Builds "smtpserver = @smtpserver, portasmtp = @portasmtp, ..." and takes each value
            ' from the saved row. The original settings are restored even when sending failed.
            cDados.ExecutarComando("update jalnenex.tbparametros set " & String.Join(", ", vCampos.Select(Function(c) c & " = @" & c)) & " where idparametro = 1",
                vCampos.Select(Function(c) New MySqlParameter("@" & c, vParametros(c))).ToArray)
            carregaparametros()
            ' The server is disposed before Recebidas is read, so the check covers everything
            ' received while it ran.
            servidor.Dispose()
        End Try
        Dim recebidas As String() = servidor.Recebidas()
        Assert.Single(recebidas)
        Dim vMensagem As String = recebidas(0)
        Assert.Contains("To: cliente.t3@example.org", vMensagem)
        Assert.Contains("From: laboratorio@example.org", vMensagem)
        Assert.Contains("Resultado de Exame", vMensagem)
        ' The attachment name pads the order to five digits and the laudo to seven. For example,
        ' order 12 and laudo 345 must give "00000_Cliente_00012_0000345_<digits>_l.pdf".
        Assert.Matches("filename=00000_Cliente_" & vPedido.ToString("D5") & "_" & vLaudo.ToString("0000000") & "_\d+_l\.pdf", vMensagem)
    End Sub

End Class
