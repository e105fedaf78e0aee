' Builds and prints the documents for one order: the order receipt on a full page or on a receipt
' printer, the collection instructions, the individual map and the internal control sheet. Five
' routines query the order into the form-level dsPrint. When the table is empty they show a
' message and close the form; otherwise they attach a PrintPage handler to a new PrintDocument and
' either print through a PrintDialog or show a maximized PrintPreviewDialog, depending on
' chkImpressora. imprimeMapa instead passes the order to frmImp. CabecalhoLab draws the laboratory
' header from parameter row 1 and returns the Y under its title, RodapeLab draws the footer, and
' LiberarRecursos disposes the GDI objects both create.
Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form

#Region "Rotinas de Impressao"
    ''' <summary>
    ''' Prints the full-page receipt of one order. The page counter and every value total are form
    ''' fields that keep their values between calls, so all of them are set back to zero before each
    ''' new receipt.
    ''' </summary>
    Private Sub imprimeComprovantePedidoExame(ByVal pIdpedidoexame As Integer)
        'Declarar as variaveis
        Dim docRel As Printing.PrintDocument
        Dim dlgPrint As PrintDialog
        Dim PrintPreview As PrintPreviewDialog
        Dim DialogoResultado As DialogResult
        Dim objPedidos As clnPedidos
        paginaAtual = 1
        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0
        vTotalGCliente = 0
        vTotalGConvenio = 0
        vTotalAdiantamento = 0
        objPedidos = New clnPedidos
        ' The order id is sent as text along with the field, the operator and a type name. The
        ' result goes to the form-level dsPrint rather than to a local, so other members of the
        ' form can reach it after this call.
        dsPrint = objPedidos.PesquisarComprovantePedido("tbpedidos.idpedido", "=", pIdpedidoexame.ToString, "System.Integer")
        ' An empty table means there is nothing to print: the dataset is disposed and cleared, and
        ' the form closes instead of opening an empty preview.
        If dsPrint.Tables(0).Rows.Count = 0 Then
            MsgBox("Não existem informações sobre os exames para impressão do comprovante", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            dsPrint.Dispose()
            dsPrint = Nothing
            objPedidos = Nothing
            Me.Close()
        Else
            Try
                docRel = New Printing.PrintDocument
                ' Reset next to the handler hookup because both Print and the preview dialog raise
                ' PrintPage again from the first page, and form fields keep whatever an earlier
                ' document left in them.
                registroAtual = 0
                AddHandler docRel.PrintPage, AddressOf rptProtocolo
                ' Checked sends the document through the printer dialog; unchecked renders the
                ' same document in a maximized preview at 100% zoom, from which the user can still
                ' print.
                If chkImpressora.Checked Then
                    dlgPrint = New PrintDialog
                    dlgPrint.Document = docRel
                    DialogoResultado = dlgPrint.ShowDialog()
                    ' Cancelling the dialog leaves the document unprinted and shows no message.
                    If DialogoResultado = DialogResult.OK Then docRel.Print()
                    dlgPrint.Dispose()
                Else
                    PrintPreview = New PrintPreviewDialog
                    PrintPreview.Document = docRel
                    PrintPreview.PrintPreviewControl.Zoom = 1
                    PrintPreview.Text = "Comprovante de Pedido de Exames"
                    PrintPreview.ShowIcon = False
                    PrintPreview.WindowState = FormWindowState.Maximized
                    PrintPreview.ShowInTaskbar = True
                    PrintPreview.ShowDialog()
                    PrintPreview.Dispose()
                End If
                docRel.Dispose()
            Catch Excep As Exception
                ' Any failure while printing or previewing is shown with its stack trace, and the
                ' form stays open in this case.
                MsgBox(Excep.Message & vbNewLine & Excep.StackTrace, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the full-page receipt, but pages come from rptProtocoloCupom and the printer
    ''' name can come from the impcupom column of parameter row 1.
    ''' </summary>
    Private Sub imprimeComprovantePedidoExameCupom(ByVal pIdpedidoexame As Integer)
        'Declarar as variaveis
        Dim docRel As Printing.PrintDocument
        Dim dlgPrint As PrintDialog
        Dim PrintPreview As PrintPreviewDialog
        Dim DialogoResultado As DialogResult
        Dim objPedidos As clnPedidos
        paginaAtual = 1
        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0
        vTotalGCliente = 0
        vTotalGConvenio = 0
        vTotalAdiantamento = 0
        objPedidos = New clnPedidos
        dsPrint = objPedidos.PesquisarComprovantePedido("tbpedidos.idpedido", "=", pIdpedidoexame.ToString, "System.Integer")
        If dsPrint.Tables(0).Rows.Count = 0 Then
            MsgBox("Não existem informações sobre os exames para impressão do comprovante", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            dsPrint.Dispose()
            dsPrint = Nothing
            objPedidos = Nothing
            Me.Close()
        Else
            Try
                docRel = New Printing.PrintDocument
                registroAtual = 0
                AddHandler docRel.PrintPage, AddressOf rptProtocoloCupom
                Dim objParametros As New clnParametros
                objParametros.Buscar("idparametro", 1)
                Dim vImpCupom As String = ""
                ' impcupom is used only when exactly one parameter row is found and the value is
                ' not DBNull; otherwise vImpCupom stays empty and the document keeps its default
                ' printer.
                If objParametros.NumRegistros = 1 Then
                    If Not IsDBNull(objParametros.impcupom) Then
                        vImpCupom = objParametros.impcupom
                    End If
                End If
                If chkImpressora.Checked Then
                    dlgPrint = New PrintDialog
                    dlgPrint.Document = docRel
                    ' PrintDialog works on the PrinterSettings of its Document, so setting the
                    ' name after attaching the document makes the dialog open with that printer
                    ' already selected.
                    If vImpCupom <> "" Then docRel.PrinterSettings.PrinterName = vImpCupom
                    DialogoResultado = dlgPrint.ShowDialog()
                    If DialogoResultado = DialogResult.OK Then docRel.Print()
                    dlgPrint.Dispose()
                Else
                    PrintPreview = New PrintPreviewDialog
                    PrintPreview.Document = docRel
                    ' The preview also renders with this printer's settings, so an invalid name
                    ' fails here as well and is handled by the catch below.
                    If vImpCupom <> "" Then docRel.PrinterSettings.PrinterName = vImpCupom
                    PrintPreview.PrintPreviewControl.Zoom = 1
                    PrintPreview.Text = "Comprovante de Pedido de Exames"
                    PrintPreview.ShowIcon = False
                    PrintPreview.WindowState = FormWindowState.Maximized
                    PrintPreview.ShowInTaskbar = True
                    PrintPreview.ShowDialog()
                    PrintPreview.Dispose()
                End If
                docRel.Dispose()
            Catch Excep As Exception
                ' The message is compared with the text of the invalid-printer error for a printer
                ' named NENHUMA. In that case the user is told to choose a non-fiscal receipt
                ' printer on the system parameters screen, and no stack trace is shown.
                If Excep.Message = "As configurações para acessar a impressora 'NENHUMA' não são válidas." Then
                    MsgBox(Excep.Message & vbNewLine & "Selecione uma impressora de cupons não fiscais na tela de parâmetros do sistema.", MsgBoxStyle.Critical)
                Else
                    MsgBox(Excep.Message & vbNewLine & Excep.StackTrace, MsgBoxStyle.Critical)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints the collection instructions. chkpendente is passed to the query, and the empty-result
    ''' message covers two cases: no exams with instructions, or no materials still pending
    ''' collection. Either case can leave the table empty.
    ''' </summary>
    Private Sub imprimeInstrucaoColeta(ByVal pIdpedidoexame As Integer)
        'Declarar as variaveis
        Dim docRel As Printing.PrintDocument
        Dim dlgPrint As PrintDialog
        Dim PrintPreview As PrintPreviewDialog
        Dim DialogoResultado As DialogResult
        Dim objPedidos As clnPedidos

        paginaAtual = 1
        objPedidos = New clnPedidos
        dsPrint = objPedidos.PesquisarInstrucaoColeta("tbpedidos.idpedido", "=", pIdpedidoexame.ToString, "System.Integer", chkpendente.Checked)
        If dsPrint.Tables(0).Rows.Count <= 0 Then
            MsgBox("Não existem exames com instruções cadastradas para imprimir " & vbCr & "Ou não existem materiais pendentes de coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Impressão")
            dsPrint.Dispose()
            dsPrint = Nothing
            Me.Close()
        Else
            Try
                docRel = New Printing.PrintDocument
                registroAtual = 0
                AddHandler docRel.PrintPage, AddressOf rptInstrucoes
                If chkImpressora.Checked Then
                    dlgPrint = New PrintDialog
                    dlgPrint.Document = docRel
                    DialogoResultado = dlgPrint.ShowDialog()
                    If DialogoResultado = DialogResult.OK Then docRel.Print()
                    dlgPrint.Dispose()
                Else
                    PrintPreview = New PrintPreviewDialog
                    PrintPreview.Document = docRel
                    PrintPreview.PrintPreviewControl.Zoom = 1
                    PrintPreview.Text = "Instruções para Coleta"
                    PrintPreview.ShowIcon = False
                    PrintPreview.WindowState = FormWindowState.Maximized
                    PrintPreview.ShowInTaskbar = True
                    PrintPreview.ShowDialog()
                    PrintPreview.Dispose()
                End If
                docRel.Dispose()
            Catch Excep As Exception
                MsgBox(Excep.Message & vbNewLine & Excep.StackTrace, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints nothing itself. It passes the order number from lblidpedidoexame and the
    ''' direct-to-printer choice to frmImp, then opens that form modally with this form as its
    ''' owner.
    ''' </summary>
    Private Sub imprimeMapa()
        Dim lTela As String = "Mapa Individual"
        frmImp.Text = lTela
        frmImp.lbltitulo.Text = lTela
        frmImp.lblCod1.Text = Me.lblidpedidoexame.Text
        frmImp.chkDiretoImpressora.Checked = chkImpressora.Checked
        frmImp.Owner = Nothing
        frmImp.Owner = Me
        frmImp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Individual map: the same flow, using PesquisarControleMapaIndividual and rptMapaIndividual.
    ''' Unlike the receipt routines, no totals are reset here.
    ''' </summary>
    Private Sub imprimeMapaIndividual(ByVal pIdpedidoexame As Integer)
        'Declarar as variaveis
        Dim docRel As Printing.PrintDocument
        Dim dlgPrint As PrintDialog
        Dim PrintPreview As PrintPreviewDialog
        Dim DialogoResultado As DialogResult
        Dim objPedidos As clnPedidos
        paginaAtual = 1
        objPedidos = New clnPedidos
        dsPrint = objPedidos.PesquisarControleMapaIndividual("tbpedidos.idpedido", "=", pIdpedidoexame.ToString, "System.Integer")
        If dsPrint.Tables(0).Rows.Count <= 0 Then
            MsgBox("Não existem dados sobre os exames para imprimir o Mapa Individual", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Impressão")
            dsPrint.Dispose()
            dsPrint = Nothing
            Me.Close()
        Else
            Try
                docRel = New Printing.PrintDocument
                registroAtual = 0
                AddHandler docRel.PrintPage, AddressOf rptMapaIndividual
                ' Margins are in hundredths of an inch, so the printable area starts half an inch
                ' from the top instead of the default one inch.
                docRel.DefaultPageSettings.Margins.Top = 50
                If chkImpressora.Checked Then
                    dlgPrint = New PrintDialog
                    dlgPrint.Document = docRel
                    DialogoResultado = dlgPrint.ShowDialog()
                    If DialogoResultado = DialogResult.OK Then docRel.Print()
                    dlgPrint.Dispose()
                Else
                    PrintPreview = New PrintPreviewDialog
                    PrintPreview.Document = docRel
                    PrintPreview.PrintPreviewControl.Zoom = 1
                    PrintPreview.Text = "Mapa Individual"
                    PrintPreview.ShowIcon = False
                    PrintPreview.WindowState = FormWindowState.Maximized
                    PrintPreview.ShowInTaskbar = True
                    PrintPreview.ShowDialog()
                    PrintPreview.Dispose()
                End If
                docRel.Dispose()
            Catch Excep As Exception
                MsgBox(Excep.Message & vbNewLine & Excep.StackTrace, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Internal control sheet: the same flow, using PesquisarControleInterno and rptControle, with
    ''' the same 50-unit top margin as the map.
    ''' </summary>
    Private Sub imprimeControleInterno(ByVal pIdpedidoexame As Integer)
        'Declarar as variaveis
        Dim docRel As Printing.PrintDocument
        Dim dlgPrint As PrintDialog
        Dim PrintPreview As PrintPreviewDialog
        Dim DialogoResultado As DialogResult
        Dim objPedidos As clnPedidos
        paginaAtual = 1
        objPedidos = New clnPedidos
        dsPrint = objPedidos.PesquisarControleInterno("tbpedidos.idpedido", "=", pIdpedidoexame.ToString, "System.Integer")
        If dsPrint.Tables(0).Rows.Count <= 0 Then
            MsgBox("Não existem dados sobre os exames para imprimir a ficha de controle", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Impressao")
            dsPrint.Dispose()
            dsPrint = Nothing
            Me.Close()
        Else
            Try
                docRel = New Printing.PrintDocument
                registroAtual = 0
                AddHandler docRel.PrintPage, AddressOf rptControle
                docRel.DefaultPageSettings.Margins.Top = 50
                If chkImpressora.Checked Then
                    dlgPrint = New PrintDialog
                    dlgPrint.Document = docRel
                    DialogoResultado = dlgPrint.ShowDialog()
                    If DialogoResultado = DialogResult.OK Then docRel.Print()
                    dlgPrint.Dispose()
                Else
                    PrintPreview = New PrintPreviewDialog
                    PrintPreview.Document = docRel
                    PrintPreview.PrintPreviewControl.Zoom = 1
                    PrintPreview.Text = "Ficha de Controle Interno"
                    PrintPreview.ShowIcon = False
                    PrintPreview.WindowState = FormWindowState.Maximized
                    PrintPreview.ShowInTaskbar = True
                    PrintPreview.ShowDialog()
                    PrintPreview.Dispose()
                End If
                docRel.Dispose()
            Catch Excep As Exception
                MsgBox(Excep.Message & vbNewLine & Excep.StackTrace, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    Private Function CabecalhoLab(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pTitulo As String) As Integer
        ' With the default one-inch margins on an 8.5 inch page, MarginBounds runs from 100 to 750
        ' across, so vEsquerda is 50 and VDireita is 780; the title rule spans those two.
        Dim vEsquerda As Single = Relatorio.MarginBounds.Left - 50
        Dim vTopo As Single = Relatorio.MarginBounds.Top - 50
        Dim VDireita As Single = Relatorio.MarginBounds.Right + 30
        Dim vFim As Single = Relatorio.MarginBounds.Bottom
        Dim vNomeDaFonte As String = "Verdana"
        Dim vNomeDaFonteAuxiliar As String = "Arial"
        Dim vFonteTitulo As New System.Drawing.Font(vNomeDaFonteAuxiliar, 10, System.Drawing.FontStyle.Bold)
        Dim vFonteRotulos As New System.Drawing.Font(vNomeDaFonte, 8)
        Dim vFonteCampos As New System.Drawing.Font(vNomeDaFonte, 10)
        Dim vFonteRegistro As New System.Drawing.Font(vNomeDaFonte, 10, System.Drawing.FontStyle.Bold)
        vFonteRotulos.Dispose()
        vFonteRotulos = New System.Drawing.Font(vNomeDaFonte, 8)
        Dim vFonteExames As New System.Drawing.Font(vNomeDaFonte, 8)
        Dim vFonterodape As New System.Drawing.Font(vNomeDaFonte, 6)
        Dim vPosicaoX As Single
        Dim vPosicaoX1 As Single
        ' Line height of 10-point Verdana on this page's Graphics. It is the unit used to stack
        ' the telephone, RT and registration lines below their configured Y and to place the
        ' title.
        Dim vAlturaDaFonte As Object = vFonteCampos.GetHeight(Relatorio.Graphics)
        Dim vCanetaDesenho As New Pen(Color.Black, 1S)
        Dim vTexto As String = ""
        Dim vEndereco As String = ""
        Dim vTelef As String = ""
        Dim vSite As String = ""
        Dim vCnes As String = ""
        Dim vSigl As String = ""
        Dim vNumr As String = ""
        Dim vUfCo As String = ""
        Dim vLograd As String = ""
        Dim vBairro As String = ""
        Dim vCep As String = ""
        Dim vPontoref As String = ""
        Dim vEmail As String = ""
        Dim vCnpj As String = ""
        Dim vAgruparEndereco As Boolean = True
        Dim vOffsetDoAviso As Integer = 10
        Dim vImprimirFantasia As Boolean = False
        Dim vAssinante As String = ""
        Dim vRegistro As String = ""
        Dim vCnae As String = ""
        Dim vFantasia As String
        Dim vEspacoAposCab As Integer

        Dim objParametro As clnParametros = New clnParametros
        objParametro.Buscar("idparametro", 1)
        vCnes = objParametro.cnes
        vUfCo = objParametro.ufconselho
        vEndereco = objParametro.endereco
        vTelef = objParametro.telefone
        ' The mobile number replaces the telephone text only when it is not DBNull and differs
        ' from the blank mask. The landline is kept in front with a slash when it is not blank
        ' itself, e.g. (11) 1234-5678 and (11) 98765-4321 give "(11) 1234-5678/(11) 98765-4321".
        If Not IsDBNull(objParametro.celular) Then
            If objParametro.celular <> "(  )      -" Then
                vTelef = If(objParametro.telefone <> "(  )     -", objParametro.telefone & "/", "") & objParametro.celular
            End If
        End If
        ' vNascimento is a form field set here as a side effect of drawing the header; it is true
        ' when the nascimento parameter is non-zero.
        vNascimento = (objParametro.nascimento <> 0)
        vNumr = objParametro.numeroconselho
        vSite = objParametro.siteweb
        vCnae = objParametro.cnae
        vFantasia = objParametro.nomefantasia
        vImprimirFantasia = (objParametro.impfantasia <> 0)
        vEspacoAposCab = objParametro.espacoaposcab

        ' Separate address parts, used only when agruparendereco is zero, e.g. "Rua A, 10" and
        ' "Centro - Recife/PE"; otherwise only the single endereco text is drawn.
        vLograd = objParametro.logradouro & ", " & objParametro.numero
        vBairro = objParametro.bairro & " - " & objParametro.municipio & "/" & objParametro.uf
        vCep = "CEP: " & objParametro.cep
        vPontoref = objParametro.pontoreferencia

        vEmail = objParametro.emailprincipal
        vCnpj = ""
        ' The CNPJ label is added only for a non-empty value, formatted by MascaraCpfCnpj in mode
        ' J.
        If objParametro.cnpj <> "" Then
            vCnpj = "CNPJ: " & MascaraCpfCnpj(objParametro.cnpj, "J")
        End If

        vAgruparEndereco = (objParametro.agruparendereco <> 0)

        'Formatacao dos campos
        Dim vFntaFantasia As New Font("Verdana", objParametro.tamfontfantasia)
        Dim vFntaEndereco As New System.Drawing.Font("Verdana", objParametro.tamfontendereco)
        Dim vFntaTelefone As New System.Drawing.Font("Verdana", objParametro.tamfonttelefone)
        Dim vFntaRTLaudos As New System.Drawing.Font("Verdana", objParametro.tamfontrt)
        Dim vFntaRegLab As New System.Drawing.Font("Verdana", objParametro.tamfontnumreg)
        Dim vFotaIdent As New System.Drawing.Font("Verdana", objParametro.tamfontidentificacao)
        Dim vFntaLograd As New System.Drawing.Font("Verdana", objParametro.tamfontlogradouro)
        Dim vFntaBairro As New System.Drawing.Font("Verdana", objParametro.tamfontbairrocidadeuf)
        Dim vFntaCep As New System.Drawing.Font("Verdana", objParametro.tamfontcep)
        Dim vFntaPontoref As New System.Drawing.Font("Verdana", objParametro.tamfontpontoref)
        Dim vFntaSite As New Font("Verdana", objParametro.tamfontsite)
        Dim vFntaEmail As New System.Drawing.Font("Verdana", objParametro.tamfontemail)
        ' A CNPJ size of zero or less falls back to 9 points, because a Font cannot be built with
        ' a non-positive size.
        Dim vFntaCnpj As New System.Drawing.Font("Verdana", CType(IIf(objParametro.tamfontecnpj > 0, objParametro.tamfontecnpj, 9), Single))
        ' Name and registration are filled only when the employee is found and has a signature
        ' file name. Otherwise the RT line still prints its labels with blank values.
        If Not IsDBNull(objParametro.idfuncionariort) Then
            Dim objFuncionario As New clnFuncionarios
            objFuncionario.Buscar("idfuncionario", objParametro.idfuncionariort)
            If objFuncionario.NumRegistros = 1 Then
                If objFuncionario.arquivoassinatura <> "" Then
                    vAssinante = objFuncionario.nome
                    vRegistro = objFuncionario.registrocompleto
                End If
            End If
            objFuncionario = Nothing
        End If
        'Consultando o conselho
        Dim objConselho As New clnConselhos
        objConselho.Buscar("idconselho", objParametro.idconselho)
        ' The sigla stays empty unless the council id matches exactly one row.
        If objConselho.NumRegistros = 1 Then
            vSigl = objConselho.sigla
        End If
        'Consultando se existe logo
        Dim vPosicaoRelLogo As Integer = vTopo
        Dim vmObjConf As New clnParametros
        Dim vmArrayByte As System.IO.MemoryStream = Nothing
        vmObjConf.Buscar("idparametro", 1)
        ' The logo blob is loaded only when parameter row 1 records a file name in arquivofoto.
        ' Otherwise the stream stays Nothing and no logo is drawn.
        If vmObjConf.NumRegistros = 1 Then
            If vmObjConf.arquivofoto <> "" Then
                Dim vDados As New clsDados
                vmArrayByte = vDados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            End If
        End If
        vmObjConf = Nothing
        If Not vmArrayByte Is Nothing Then
            ' GDI+ needs the source stream open for as long as the image is in use. So the image
            ' is drawn at natural size at vColunaLogo right of vEsquerda and at the absolute Y
            ' vLinhaLogo, then disposed before the stream, in that argument order.
            Dim vImagemLogo As System.Drawing.Image = System.Drawing.Image.FromStream(vmArrayByte)
            Relatorio.Graphics.DrawImage(vImagemLogo, vEsquerda + CInt(vColunaLogo), CInt(vLinhaLogo))
            Dim vResultadoLargura As Decimal = vImagemLogo.Width
            Dim vResultadoAltura As Decimal = vImagemLogo.Height
            LiberarRecursos(vImagemLogo, vmArrayByte)
            vResultadoLargura = vResultadoLargura - (vResultadoLargura * 0.8)
            vResultadoAltura = vResultadoAltura - (vResultadoAltura * 0.8)
            vPosicaoRelLogo = vPosicaoRelLogo + vResultadoAltura
        End If
        'Imprimindo nome fantasia da empresa
        If vImprimirFantasia Then
            Relatorio.Graphics.DrawString(vFantasia, vFntaFantasia, Brushes.Black, vEsquerda + vColunaFantasia, vLinhaFantasia, New StringFormat)
        End If
        'Imprimindo o endereço da empresa
        If vAgruparEndereco Then
            ' Each item is drawn only when its configured line plus column is positive, so a
            ' position of 0,0 turns it off. X is vEsquerda plus the column, and Y is the
            ' configured line itself.
            If vLinhaEndereco + vColunaEndereco > 0 Then
                Relatorio.Graphics.DrawString(vEndereco, vFntaEndereco, Brushes.Black, vEsquerda + vColunaEndereco, vLinhaEndereco, New StringFormat)
            End If
        Else
            If vLinhalogradouro + vColunalogradouro > 0 Then
                Relatorio.Graphics.DrawString(vLograd, vFntaLograd, Brushes.Black, vEsquerda + vColunalogradouro, vLinhalogradouro, New StringFormat)
            End If
            If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then
                Relatorio.Graphics.DrawString(vBairro, vFntaBairro, Brushes.Black, vEsquerda + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat)
            End If
            If vLinhacep + vColunacep > 0 Then
                Relatorio.Graphics.DrawString(vCep, vFntaCep, Brushes.Black, vEsquerda + vColunacep, vLinhacep, New StringFormat)
            End If
        End If
        If vLinhapontoref + vColunapontoref > 0 Then
            Relatorio.Graphics.DrawString(vPontoref, vFntaPontoref, Brushes.Black, vEsquerda + vColunapontoref, vLinhapontoref, New StringFormat)
        End If
        If vLinhasite + vColunasite > 0 Then
            Relatorio.Graphics.DrawString(vSite, vFntaSite, Brushes.Black, vEsquerda + vColunasite, vLinhasite, New StringFormat)
        End If
        If vLinhaemail + vColunaemail > 0 Then
            Relatorio.Graphics.DrawString(vEmail, vFntaEmail, Brushes.Black, vEsquerda + vColunaemail, vLinhaemail, New StringFormat)
        End If
        If vLinhacnpj + vColunacnpj > 0 Then
            Relatorio.Graphics.DrawString(vCnpj, vFntaCnpj, Brushes.Black, vEsquerda + vColunacnpj, vLinhacnpj, New StringFormat)
        End If
        If vColunaTelefone + vLinhaTelefone > 0 Then
            ' Telephone, RT and registration are pushed down one, two and three font heights from
            ' their own configured lines. For example, vLinhaTelefone 40 with a height of 16 draws
            ' the telephone at 56.
            Relatorio.Graphics.DrawString("Telefone: " & vTelef, vFntaTelefone, Brushes.Black, vEsquerda + vColunaTelefone, vLinhaTelefone + 1 * vAlturaDaFonte, New StringFormat)
        End If
        If vColunaRt + vLinhaRt > 0 Then
            Relatorio.Graphics.DrawString("RT: " & vAssinante & " Registro: " & vRegistro, vFntaRegLab, Brushes.Black, vEsquerda + vColunaRt, vLinhaRt + 2 * vAlturaDaFonte, New StringFormat)
        End If
        If vColunaRegistro + vLinhaRegistro > 0 Then
            ' CNES is appended only when non-empty, and CNAE only when it differs from 0000000.
            Relatorio.Graphics.DrawString("Reg. Lab.: " & vSigl & " " & vNumr & IIf(vCnes <> "", " CNES Nº " & vCnes & " ", " ") & IIf(vCnae <> "0000000", " CNAE Nº " & vCnae, ""), vFntaRegLab, Brushes.Black, vEsquerda + vColunaRegistro, vLinhaRegistro + 3 * vAlturaDaFonte, New StringFormat)
            ' The title is anchored to the last header block in use: the registration line when
            ' shown, else the RT line when vLinhaRt is positive, else the telephone line, each
            ' plus six font heights. Example: vLinhaRegistro 60 and height 16 give 156; with
            ' espacoaposcab 10 the title is drawn at 166 and the rule at 182, which is returned.
            vPosicaoRelLogo = vLinhaRegistro + 6 * vAlturaDaFonte
        Else
            If vLinhaRt > 0 Then
                vPosicaoRelLogo = vLinhaRt + 6 * vAlturaDaFonte
            Else
                vPosicaoRelLogo = vLinhaTelefone + 6 * vAlturaDaFonte
            End If
        End If
        vPosicaoRelLogo = vPosicaoRelLogo + vEspacoAposCab
        Relatorio.Graphics.DrawString(pTitulo, vFonteTitulo, Brushes.Black, vEsquerda, vPosicaoRelLogo, New StringFormat)
        vPosicaoRelLogo = vPosicaoRelLogo + vAlturaDaFonte
        Relatorio.Graphics.DrawLine(vCanetaDesenho, vEsquerda, vPosicaoRelLogo, VDireita, vPosicaoRelLogo)
        ' Every font and the pen created above are released before returning.
        LiberarRecursos(vFonteTitulo, vFonteRotulos, vFonteCampos, vFonteRegistro, vFonteExames, vFonterodape, vCanetaDesenho, vFntaFantasia, vFntaEndereco, vFntaTelefone, vFntaRTLaudos, vFntaRegLab, vFotaIdent, vFntaLograd, vFntaBairro, vFntaCep, vFntaPontoref, vFntaSite, vFntaEmail, vFntaCnpj)
        Return vPosicaoRelLogo
    End Function


    ''' <summary>
    ''' Draws the footer and returns pPosicaoDaLinha unchanged, so a caller that keeps drawing must
    ''' add its own spacing.
    ''' </summary>
    Private Function RodapeLab(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pPosicaoDaLinha As Integer) As Integer
        Dim vEsquerda As Single = Relatorio.MarginBounds.Left - 50
        Dim vTopo As Single = Relatorio.MarginBounds.Top - 50
        Dim VDireita As Single = Relatorio.MarginBounds.Right + 30
        Dim vFim As Single = Relatorio.MarginBounds.Bottom
        Dim vCanetaDesenho As New Pen(Color.Black, 1S)
        Dim vNomeDaFonte As String = "Verdana"
        Dim vFonteRodape As New System.Drawing.Font(vNomeDaFonte, 7)
        Dim vImprimeRodapeAlinhadoSuperior As Boolean = False
        If vImprimeRodapeAlinhadoSuperior Then
            Relatorio.Graphics.DrawLine(vCanetaDesenho, vEsquerda, vFim + 40, VDireita, vFim + 40)
            Relatorio.Graphics.DrawString(Date.Now.ToString & " - " & "Jalnenex v." & vVersao, vFonteRodape, Brushes.Black, vEsquerda, vFim + 40, New StringFormat)
            Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, vFonteRodape, Brushes.Black, VDireita - 50, vFim + 40, New StringFormat)
            LiberarRecursos(vCanetaDesenho, vFonteRodape)
            Return vFim
        Else
            ' Rule, date and time with vVersao on the left, and "Pag." with paginaAtual 50 units
            ' in from VDireita all share one Y. For example, pPosicaoDaLinha 900 puts them at 940,
            ' and the text tops sit on the rule.
            Relatorio.Graphics.DrawLine(vCanetaDesenho, vEsquerda, pPosicaoDaLinha + 40, VDireita, pPosicaoDaLinha + 40)
            Relatorio.Graphics.DrawString(Date.Now.ToString & " - " & "Jalnenex v." & vVersao, vFonteRodape, Brushes.Black, vEsquerda, pPosicaoDaLinha + 40, New StringFormat)
            Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, vFonteRodape, Brushes.Black, VDireita - 50, pPosicaoDaLinha + 40, New StringFormat)
            LiberarRecursos(vCanetaDesenho, vFonteRodape)
            Return pPosicaoDaLinha
        End If
    End Function

    ''' <summary>
    ''' Disposes each argument in the order given and skips Nothing entries. Order matters where one
    ''' object depends on another, as the logo image does on its stream.
    ''' </summary>
    Private Sub LiberarRecursos(ByVal ParamArray pRecursos() As IDisposable)
        For Each vRecurso As IDisposable In pRecursos
            If vRecurso IsNot Nothing Then vRecurso.Dispose()
        Next
    End Sub
#End Region

End Class
