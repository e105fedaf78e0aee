' Handles the SMS, email help, image and appearance settings of the parameters form. Choosing an
' SMS sending method loads that provider's stored credentials from parameter record 1, and the
' balance button queries the matching provider. The help buttons build Portuguese text and pass it
' to ajudaContextual. The four image slots share btnSelecionar and btnRemover, and a removal
' deletes the stored image at once. Color presets only fill the five swatch buttons;
' BtnOkCor_Click then copies them into My.Settings and the shared color variables and repaints the
' open forms, while the CEP routine fills address fields locally or from a web service and caches
' what it learns.
Partial Public Class frmParametros
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the SMSC help text line by line and hands the title and text to ajudaContextual for
    ''' display. A line holding a single space goes between paragraphs, so the help window shows
    ''' blank separators.
    ''' </summary>
    Private Sub btn_help_sms_Click(sender As Object, e As EventArgs) Handles btn_help_sms.Click

        Dim vTituloJanela As String = "Entendendo o SMSC"
        Dim vTexto As New System.Text.StringBuilder
        vTexto.Append("SMSC Número da Central de Mensagem das Operadoras").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Na maioria dos modens esse número já vem configurado e é detectado automaticamente pelo Windows e NÃO É NECESSÁRIO INFORMÁ-LO.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Se o número da central de mensagem estiver em branco, ou não configurada o Modem acusará o erro +CMS ERRO 330 ou apenas UNKNOW. Para evitar esse tipo de erro certifique-se se o número da central de mensagem da sua operadora está configurado.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Se a mensagem +CMS ERRO aparecer quando você envia uma mensagem, tente informar esse número no campo ao lado, para que o CAT informe esse número no momento da chamada ao Modem. ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Se mesmo assim o erro persistir, tente ir alterando os números até conseguir ou, substitua seu Modem por outro. Preferencialmente, um modem GPRS USB COM o chip de sua operadora.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Verificando o número SMSC em celulares com Android:").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Alguns celulares com Android exibem as informações referentes a configuração do aparelho discando o seguinte comando:").Append(Environment.NewLine)
        vTexto.Append(" *#*#4636#*#* ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Selecione a opção de informações do telefone (Phone Information) e procure por SMSC. Se existir o botão Atualizar (Refresh) pressione-o para que o aparelho pegue essa informação diretamente da rede da operadora.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Cada operadora tem um ou mais números de central de mensagem por região ou serviço, ou um único número nacional, o ideal é olhar na configuração de um aparelho celular a configuração antes de colocar no Modem. Abaixo seguem alguns dos números conhecidos. Copie e cole no campo ao lado caso necessário:").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        ' The number lists below are plain text for the user to copy; no code here validates or
        ' uses them.
        vTexto.Append("TIM:         ").Append(Environment.NewLine)
        vTexto.Append("+551181136200").Append(Environment.NewLine)
        vTexto.Append("+552181138200").Append(Environment.NewLine)
        vTexto.Append("+551181138310").Append(Environment.NewLine)
        vTexto.Append("+5511831382000").Append(Environment.NewLine)
        vTexto.Append("+554199138200").Append(Environment.NewLine)
        vTexto.Append("+556181138200").Append(Environment.NewLine)
        vTexto.Append("+558199238200").Append(Environment.NewLine)
        vTexto.Append("+559181119200").Append(Environment.NewLine)
        vTexto.Append("+555181136200").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Claro:       ").Append(Environment.NewLine)
        vTexto.Append("+555191115300").Append(Environment.NewLine)
        vTexto.Append("+551188015300").Append(Environment.NewLine)
        vTexto.Append("+551991015300").Append(Environment.NewLine)
        vTexto.Append("+552191105300").Append(Environment.NewLine)
        vTexto.Append("+552194995300").Append(Environment.NewLine)
        vTexto.Append("+552194995350").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Vivo:        ").Append(Environment.NewLine)
        vTexto.Append("+550101102010").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Oi:          ").Append(Environment.NewLine)
        vTexto.Append("+550310000010").Append(Environment.NewLine)
        vTexto.Append("+550310000010").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Nextel:      ").Append(Environment.NewLine)
        vTexto.Append("+551178313930").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Brasil Telecom: ").Append(Environment.NewLine)
        vTexto.Append("+55510160000060").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Plus GSM:    ").Append(Environment.NewLine)
        vTexto.Append("+550112102010").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("BRT GSM:     ").Append(Environment.NewLine)
        vTexto.Append("+550160000060").Append(Environment.NewLine)

        ajudaContextual(Me, vTituloJanela, vTexto.ToString)
    End Sub

    ''' <summary>
    ''' Switches the SMS settings between the local modem group (index 0) and the API group (any
    ''' higher index), then reloads credentials for the chosen provider.
    ''' </summary>
    Private Sub Cbometodoenviosms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbometodoenviosms.SelectedIndexChanged
        gbLocal.Visible = IIf(cbometodoenviosms.SelectedIndex = 0, True, False)
        gbAPI_SMS.Visible = IIf(cbometodoenviosms.SelectedIndex > 0, True, False)

        ' Fields are cleared first. Choosing a provider whose stored key is DBNull, or going back
        ' to the modem, therefore leaves no earlier provider's credentials or balance on screen.
        txtchaveapisms.Text = ""
        txtusuariosms.Text = ""
        txtsenhausuariosms.Text = ""

        lblsaldoSMS.Text = ""

        If cbometodoenviosms.SelectedIndex > 0 Then
            ' Drops the first three characters of the item text to form the group caption: for a
            ' text like "1- Abc", Mid from position 4 gives "Abc". A length past the end is
            ' accepted by Mid, which simply takes the rest.
            gbAPI_SMS.Text = Mid(cbometodoenviosms.Text, 4, cbometodoenviosms.Text.Length)
            txtchaveapisms.Enabled = True

            Dim oParam As New clnParametros
            ' All providers' credentials live in the single parameters row whose idparametro is 1,
            ' and each index reads its own numbered set of columns.
            oParam.Buscar("idparametro", 1)
            Select Case cbometodoenviosms.SelectedIndex
                Case 1
                    ' Only the key column is tested for DBNull. When the key is null, the user and
                    ' password columns are not read either, so those fields stay empty.
                    If IsDBNull(oParam.chavesms1) = False Then
                        txtchaveapisms.Text = oParam.chavesms1
                        txtusuariosms.Text = oParam.usuariosms1
                        ' Passwords are stored encrypted and are decrypted with UnEncryptStr and
                        ' the fixed "CAT" argument before display.
                        txtsenhausuariosms.Text = UnEncryptStr(oParam.senhausuariosms1, "CAT")
                    End If

                Case 2
                    If IsDBNull(oParam.chavesms2) = False Then
                        ' For index 2 the key box is disabled. Its text ends up as the stored
                        ' chavesms2, because that is assigned after "N/A".
                        txtchaveapisms.Text = "N/A"
                        txtchaveapisms.Enabled = False
                        txtchaveapisms.Text = oParam.chavesms2
                        txtusuariosms.Text = oParam.usuariosms2
                        txtsenhausuariosms.Text = UnEncryptStr(oParam.senhausuariosms2, "CAT")
                    End If

                Case 3
                    If IsDBNull(oParam.chavesms3) = False Then
                        ' For index 3 the key box shows "N/A" and is disabled; only the user and
                        ' password are loaded.
                        txtchaveapisms.Text = "N/A"

                        txtchaveapisms.Enabled = False
                        txtusuariosms.Text = oParam.usuariosms3
                        txtsenhausuariosms.Text = UnEncryptStr(oParam.senhausuariosms3, "CAT")
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Queries the remaining SMS balance of the selected provider and shows it as "&lt;n&gt;
    ''' mensagens". Index 0 (local modem) matches no branch and does nothing.
    ''' </summary>
    Private Sub BtnSaldoSMS_Click(sender As Object, e As EventArgs) Handles btnSaldoSMS.Click

        If cbometodoenviosms.SelectedIndex = 1 Then
            ' Indices 1 and 2 require user and password, and index 3 also requires the API key.
            ' Index 4 goes on to the query with no required-field stop.
            If txtusuariosms.Text = "" Or txtsenhausuariosms.Text = "" Then

                MsgBox("Necessário informar a usuário/senha", MsgBoxStyle.Exclamation, Me.Text)
            Else
                Dim vSaldoAPI As String = ""
                ' Only this provider call receives an argument, the text of the key box; the other
                ' balance calls take nothing from the form.
                vSaldoAPI = consultarSaldoSMSVia_SMSbarato(txtchaveapisms.Text)
                lblsaldoSMS.Text = vSaldoAPI + " mensagens"
                ' The zero check is an exact string comparison, so only a reply of exactly "0"
                ' raises the warning; "00" or " 0" would not.
                If vSaldoAPI = "0" Then
                    MsgBox("Não há saldo para envio de SMSs através desse canal", MsgBoxStyle.Exclamation, Me.Text)
                End If
            End If
        ElseIf cbometodoenviosms.SelectedIndex = 2 Then
            If txtusuariosms.Text = "" Or txtsenhausuariosms.Text = "" Then

                MsgBox("Necessário informar a usuário/senha", MsgBoxStyle.Exclamation, Me.Text)
            Else
                Dim vSaldoAPI As String = ""
                vSaldoAPI = consultarSaldoSMSVia_SMSLegal()
                ' Strips line feeds and the token "OK", then trims. A reply of "OK 150" followed
                ' by a line feed becomes "150", which the zero check then compares.
                vSaldoAPI = vSaldoAPI.Replace(vbLf, "").Replace("OK", "").Trim
                lblsaldoSMS.Text = vSaldoAPI + " mensagens"
                If vSaldoAPI = "0" Then
                    MsgBox("Não há saldo para envio de SMSs através desse canal", MsgBoxStyle.Exclamation, Me.Text)
                End If
            End If
        ElseIf cbometodoenviosms.SelectedIndex = 3 Then
            If txtchaveapisms.Text = "" Or txtusuariosms.Text = "" Or txtsenhausuariosms.Text = "" Then
                MsgBox("Necessário informar a usuário API/senha API", MsgBoxStyle.Exclamation, Me.Text)
            Else
                Dim vSaldoAPI As String = ""
                vSaldoAPI = consultarSaldoSMSVia_LocaSMS()
                ' Index 3's reply is shown as returned, without the cleanup applied for indices 2
                ' and 4.
                lblsaldoSMS.Text = vSaldoAPI + " mensagens"
                If vSaldoAPI = "0" Then
                    MsgBox("Não há saldo para envio de SMSs através desse canal", MsgBoxStyle.Exclamation, Me.Text)
                End If
            End If
        ElseIf cbometodoenviosms.SelectedIndex = 4 Then
            If txtusuariosms.Text = "" Or txtsenhausuariosms.Text = "" Then
            End If
            Dim vSaldoAPI As String = ""
            vSaldoAPI = consultarSaldoSMSVia_COMTELE()
            ' Chr(10) is the same line feed as vbLf, so this cleanup matches the index 2 branch.
            vSaldoAPI = vSaldoAPI.Replace(Chr(10), "").Replace("OK", "").Trim
            lblsaldoSMS.Text = vSaldoAPI + " mensagens"
            If vSaldoAPI = "0" Then
                MsgBox("Não há saldo para envio de SMSs através desse canal", MsgBoxStyle.Exclamation, Me.Text)
            End If
        End If


    End Sub

    Private Sub TabPage14_Click(sender As Object, e As EventArgs) Handles TabPage14.Click
    End Sub

    ''' <summary>
    ''' Builds the email configuration help text and shows it through ajudaContextual like the other
    ''' help buttons. The text holds a sample SMTP field layout and advice on sending volume.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim vTituloJanela As String = "Configuração do serviço de envio de e-mail"
        Dim vTexto As New System.Text.StringBuilder
        vTexto.Append("Para que a opção de solicitação de suporte e a opção de envio de orçamentos, cobrança, etc. por e-mail funcionem de forma adequada, deverá existir, na tela de parâmetros do sistema, os dados do servidor de e-mail e usuário de e-mail do seu estabelecimento.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Caso o estabelecimento não possua um serviço de e-mail próprio (ligado ao domínio de ""seuestabelecimento.com.br"", por exemplo) ou pago como UOL, Globo, Terra, etc., tente criar uma conta ou utilize uma já existente em algum provedor que permita o envio de e-mails por aplicativos de terceiros.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" SMTP Server: smtp.seuprovedor.com").Append(Environment.NewLine)
        vTexto.Append(" E-mail: seuemail@seuprovedor.com").Append(Environment.NewLine)
        vTexto.Append(" Porta: fornecida pelo seu provedor ou 587 (ou 465 caso ocorra algum erro na tentativa de envio)").Append(Environment.NewLine)
        vTexto.Append(" Usuário e-mail: seuemail@seuprovedor.com").Append(Environment.NewLine)
        vTexto.Append(" Senha e-mail: ************* (sua senha do Seu email no seu provedor").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)

        vTexto.Append("IMPORTANTE: ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" Lembre-se, no entanto, que a maioria dos provedores de e-mail tem um limite severo de envios de forma a prevenir spammers de utilizar o servidor de saída para o envio massivo de e-mails de lixo. ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Então, se seu estabelecimento irá enviar e-mail com cobrança para mais de 500 clientes por dia, a melhor coisa a fazer é escolher um servidor profissional SMTP: por um preço muito razoável, será capaz de enviar e-mails para uma grande lista com a certeza da mais alta taxa de entrega. ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" Se essas questões não forem observadas, não será possível utilizar as opções de envio de e-mail do sistema.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" Vale destacar que desde 30/05/2022 o Gmail não permite mais o envio de e-mails por programas que exigem apenas nome de usuário e senha para fazer login. Isso foi uma determinação do Gmail e não depende do Jalnenex.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" Se ainda não for possível fazer login na sua conta, verifique se não está informando uma 'Senha incorreta'. ").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" A rotina de envio de e-mail já foi severamente testada e está 100% funcional. Caso não consiga enviar e-mail o problema será a configuração que você informou ou restrições/erros no seu provedor.").Append(Environment.NewLine).Append(Environment.NewLine)
        vTexto.Append(" -->> Assinando o serviço de resultados pela internet conosco (www.resultadosonline.example), além de receber suporte para manutenção do sistema, você terá direito a uma conta de e-mail para envio dos seus resultados direto pelo Jalnenex. Consulte: contato@resultadosonline.example").Append(Environment.NewLine)

        ajudaContextual(Me, vTituloJanela, vTexto.ToString)
    End Sub

    ''' <summary>
    ''' Shared by the four add buttons. SelecionarImagem receives the picture box and its file-name
    ''' text box and returns False when the image cannot be loaded, which is reported here.
    ''' </summary>
    Private Sub btnSelecionar(pPictureBox As PictureBox, ptxtFoto As TextBox)
        Dim vResultado = SelecionarImagem(pPictureBox, ptxtFoto)
        If vResultado = False Then
            MsgBox("Não foi possível carregar a imagem", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        Else

        End If
    End Sub

    ''' <summary>
    ''' Clears one image slot on screen and deletes its stored copy right away, so a removal takes
    ''' effect without waiting for the form's save.
    ''' </summary>
    Private Sub btnRemover(pPictureBox As PictureBox, ptxtFoto As TextBox, pOrdem As Integer)
        ptxtFoto.Text = ""
        pPictureBox.Image = Nothing
        ' Refresh forces the now empty picture box to repaint immediately.
        pPictureBox.Refresh()
        ApagarImagem(pOrdem)
    End Sub

    ''' <summary>
    ''' Deletes the image in slot pOrdem (1 to 4 from the remove buttons) attached to record 1 of
    ''' the "tbparametros" entity.
    ''' </summary>
    Private Sub ApagarImagem(pOrdem As Integer)
        Dim oImagens As New clnImagens
        oImagens.Excluir2("tbparametros", 1, pOrdem)
    End Sub

    Private Sub CmdAdicionaF1_Click(sender As Object, e As EventArgs) Handles cmdAdicionaF1.Click
        btnSelecionar(picfoto1, txtFoto1)
        ' The slot's change flag is set once the selection step returns. The other three add
        ' handlers repeat this with their own picture box, text box and flag.
        vHouveAlteracaoFoto1 = True
    End Sub

    Private Sub cmdAdicionaF2_Click(sender As Object, e As EventArgs) Handles cmdAdicionaF2.Click
        btnSelecionar(picfoto2, txtFoto2)
        vHouveAlteracaoFoto2 = True
    End Sub

    Private Sub cmdAdicionaF3_Click(sender As Object, e As EventArgs) Handles cmdAdicionaF3.Click
        btnSelecionar(picfoto3, txtFoto3)
        vHouveAlteracaoFoto3 = True
    End Sub

    Private Sub cmdAdicionaF4_Click(sender As Object, e As EventArgs) Handles cmdAdicionaF4.Click
        btnSelecionar(picfoto4, txtFoto4)
        vHouveAlteracaoFoto4 = True
    End Sub

    Private Sub cmdRemoveF1_Click(sender As Object, e As EventArgs) Handles cmdRemoveF1.Click
        ' The slot numbers passed here (1 to 4) are the order values used to find the stored image
        ' row.
        btnRemover(picfoto1, txtFoto1, 1)
    End Sub

    Private Sub cmdRemoveF2_Click(sender As Object, e As EventArgs) Handles cmdRemoveF2.Click
        btnRemover(picfoto2, txtFoto2, 2)
    End Sub

    Private Sub cmdRemoveF3_Click(sender As Object, e As EventArgs) Handles cmdRemoveF3.Click
        btnRemover(picfoto3, txtFoto3, 3)
    End Sub

    Private Sub cmdRemoveF4_Click(sender As Object, e As EventArgs) Handles cmdRemoveF4.Click
        btnRemover(picfoto4, txtFoto4, 4)
    End Sub


    ''' <summary>
    ''' Returns the trimmed stored file name of the image at pOrdem for the given entity and record.
    ''' When no row is found it returns an empty string.
    ''' </summary>
    Private Function buscaNomeImagem2(pEntidade As String, pIdRegistro As Integer, pOrdem As Integer) As String
        Dim oImagem As New clnImagens
        oImagem.BuscarIMG(pEntidade, pIdRegistro, pOrdem, False)
        If oImagem.NumRegistros > 0 Then
            Return oImagem.arquivoimagem.Trim
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Applies a color preset: each index from 0 to 9 overwrites all five colors. Any other index
    ''' keeps the colors already on the swatch buttons, because the locals start from them.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim vCorFundoFormulario As Color = btnCorFundo.BackColor 'vCorFundoFormulario
        Dim vCorFundoFormularioPesquisa As Color = btnCorPesquisa.BackColor 'vCorFundoFormularioPesquisa
        ' The locals pair with buttons as written: vCorPadraoCampo reads and writes btnCampoAtual,
        ' and vCorCampoAtivo reads and writes btnCampoPadrao. Each preset's yellow or green
        ' therefore lands on btnCampoAtual and its white shade on btnCampoPadrao.
        Dim vCorPadraoCampo As Color = btnCampoAtual.BackColor 'vCorPadraoCampo
        Dim vCorCampoAtivo As Color = btnCampoPadrao.BackColor 'vCorCampoAtivo
        Dim vCorFonte As Color = btnCorFontes.BackColor 'vCorFonte

        Select Case ComboBox1.SelectedIndex
            Case 0
                Try
                    vCorFundoFormulario = Color.Azure
                    vCorFundoFormularioPesquisa = Color.PowderBlue
                    ' Color.FromArgb with three arguments gives fully opaque colors; named colors
                    ' such as Azure and PowderBlue appear only in preset 0.
                    vCorPadraoCampo = Color.FromArgb(255, 255, 192)
                    vCorCampoAtivo = Color.White
                    vCorFonte = Color.FromArgb(0, 0, 0)
                Catch ex As Exception
                    vCorFundoFormulario = Color.FromArgb(50, 153, 204)
                    vCorFundoFormularioPesquisa = Color.FromArgb(50, 153, 204)
                    vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                    vCorCampoAtivo = Color.FromArgb(255, 255, 255)
                    vCorFonte = Color.FromArgb(0, 0, 0)
                End Try

            Case 1
                vCorFundoFormulario = Color.FromArgb(255, 118, 28)
                vCorFundoFormularioPesquisa = Color.FromArgb(255, 118, 28)
                vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                vCorCampoAtivo = Color.FromArgb(255, 255, 255)
                vCorFonte = Color.FromArgb(0, 0, 0)
            Case 2
                vCorFundoFormulario = Color.FromArgb(0, 80, 107)
                vCorFundoFormularioPesquisa = Color.FromArgb(0, 80, 107)
                vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                vCorCampoAtivo = Color.FromArgb(255, 255, 255)
                vCorFonte = Color.FromArgb(255, 255, 255)
            Case 3
                vCorFundoFormulario = Color.FromArgb(0, 48, 23)
                vCorFundoFormularioPesquisa = Color.FromArgb(0, 48, 23)
                vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(255, 255, 255)

            Case 4
                vCorFundoFormulario = Color.FromArgb(255, 118, 255)
                vCorFundoFormularioPesquisa = Color.FromArgb(255, 113, 248)
                vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(255, 255, 255)

            Case 5
                vCorFundoFormulario = Color.FromArgb(61, 61, 61)
                vCorFundoFormularioPesquisa = Color.FromArgb(71, 71, 71)
                vCorPadraoCampo = Color.FromArgb(178, 255, 0)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(255, 255, 255)

            Case 6
                vCorFundoFormulario = Color.FromArgb(107, 142, 35)
                vCorFundoFormularioPesquisa = Color.FromArgb(107, 142, 35)
                vCorPadraoCampo = Color.FromArgb(178, 255, 0)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(0, 0, 0)

            Case 7
                vCorFundoFormulario = Color.FromArgb(173, 234, 234)
                vCorFundoFormularioPesquisa = Color.FromArgb(173, 234, 234)
                vCorPadraoCampo = Color.FromArgb(178, 255, 0)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(0, 0, 0)

            Case 8
                vCorFundoFormulario = Color.FromArgb(181, 165, 66)
                vCorFundoFormularioPesquisa = Color.FromArgb(181, 165, 66)
                vCorPadraoCampo = Color.FromArgb(178, 255, 0)
                vCorCampoAtivo = Color.FromArgb(255, 245, 229)
                vCorFonte = Color.FromArgb(0, 0, 0)

            Case 9
                vCorFundoFormulario = Color.FromArgb(1, 190, 255)
                vCorFundoFormularioPesquisa = Color.FromArgb(1, 190, 255)
                vCorPadraoCampo = Color.FromArgb(255, 220, 11)
                vCorCampoAtivo = Color.FromArgb(255, 255, 255)
                vCorFonte = Color.FromArgb(0, 0, 0)

        End Select
        ' Only the swatch buttons change here; nothing is saved or applied to forms until
        ' BtnOkCor_Click runs.
        btnCorFundo.BackColor = vCorFundoFormulario
        btnCorPesquisa.BackColor = vCorFundoFormularioPesquisa
        btnCampoAtual.BackColor = vCorPadraoCampo
        btnCampoPadrao.BackColor = vCorCampoAtivo
        btnCorFontes.BackColor = vCorFonte
    End Sub

    ''' <summary>
    ''' Commits the swatch colors to My.Settings. btnCampoAtual becomes the highlight color
    ''' (vcordestaque) and btnCampoPadrao the default field color (vcorpadrao).
    ''' </summary>
    Private Sub BtnOkCor_Click(sender As Object, e As EventArgs) Handles btnOkCor.Click
        My.Settings.vcorfundoform = btnCorFundo.BackColor
        My.Settings.vcorpadrao = btnCampoPadrao.BackColor
        My.Settings.vcorfundoformpesq = btnCorPesquisa.BackColor
        My.Settings.vcordestaque = btnCampoAtual.BackColor
        My.Settings.vcorfontes = btnCorFontes.BackColor


        ' The shared color variables are reloaded from the settings just written, so both hold the
        ' same values before ConfigForm is called.
        vCorDestaqueCampo = My.Settings.vcordestaque
        vCorFontes = My.Settings.vcorfontes
        vcorFundoFormPesq = My.Settings.vcorfundoformpesq
        vCorFundoFormulario = My.Settings.vcorfundoform
        vCorPadraoCampo = My.Settings.vcorpadrao


        ConfigForm(Me) 'Altera cores com o formulário aberto
        ConfigForm(mdiMenuPrinJalnenex) 'Altera cores com o formulário aberto

        ' The swatches are reset from the shared variables after ConfigForm, so they show the
        ' committed colors once this form has been reconfigured.
        btnCorFundo.BackColor = vCorFundoFormulario
        btnCorPesquisa.BackColor = vcorFundoFormPesq
        btnCampoAtual.BackColor = vCorDestaqueCampo
        btnCampoPadrao.BackColor = vCorPadraoCampo
        btnCorFontes.BackColor = vCorFontes

        ' Marks that colors were committed while this form was open.
        vHouveAlteracaoCores = True
    End Sub

    ''' <summary>
    ''' Each toolbar and menu option writes its My.Settings value as soon as the control changes,
    ''' with no separate save step.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chkMostrarBarraFerramentas.CheckedChanged
        My.Settings.mostrarBarraFerramentas = chkMostrarBarraFerramentas.Checked
    End Sub

    ''' <summary>
    ''' When the three radio buttons share a container, selecting one also raises CheckedChanged on
    ''' the button losing its check. The flags therefore track the buttons, and only the selected
    ''' position stays True.
    ''' </summary>
    Private Sub rbTopo_CheckedChanged(sender As Object, e As EventArgs) Handles rbTopo.CheckedChanged
        My.Settings.BarraFerramentasTopo = rbTopo.Checked

    End Sub

    Private Sub rbEsquerda_CheckedChanged(sender As Object, e As EventArgs) Handles rbEsquerda.CheckedChanged
        My.Settings.BarraFerramentasEsquerda = rbEsquerda.Checked

    End Sub

    Private Sub rbDireita_CheckedChanged(sender As Object, e As EventArgs) Handles rbDireita.CheckedChanged
        My.Settings.BarraFerramentasDireita = rbDireita.Checked

    End Sub

    Private Sub Chkmostrartextomenuprin_CheckedChanged(sender As Object, e As EventArgs) Handles chkmostrartextomenuprin.CheckedChanged
        My.Settings.mostrartextomenuprin = chkmostrartextomenuprin.Checked

    End Sub

    ''' <summary>
    ''' Unlike the preset colors, a font color picked here is written to the shared variable and to
    ''' My.Settings at once. Cancelling the dialog leaves the button, variable and setting
    ''' unchanged.
    ''' </summary>
    Private Sub BtnCorFontes_Click(sender As Object, e As EventArgs) Handles btnCorFontes.Click
        Dim vResultado = ColorDialog1.ShowDialog()
        If vResultado = Windows.Forms.DialogResult.OK Then
            btnCorFontes.BackColor = ColorDialog1.Color
            vCorFontes = ColorDialog1.Color
            My.Settings.vcorfontes = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Fills the address fields from a CEP, first from local data through BuscaEnderecoPeloCEP and
    ''' then, if needed, from an online XML service. What the service returns is cached in the
    ''' municipality and CEP tables.
    ''' </summary>
    Public Sub ceprepublica()
        If mskcep.Text.Trim <> "" Then
            BuscaEnderecoPeloCEP(txtlogradouro, txtbairro, cbouf, cbomunicipio, mskcep)
            'Se não encontrei o CEP, então devo buscar online, se estiver conectado
            If mskcep.Text <> vCepAtual Then
                ' vCepAtual is compared with the typed CEP to decide whether the local lookup
                ' succeeded. The online path runs only when they differ and a connection is
                ' detected.
                If conectadoInternet() Then
                    Try
                        Dim dstWeb As New DataSet 'Dataset temporário
                        ' The @cep placeholder in the URL template is replaced by the masked text
                        ' exactly as typed.
                        Dim vCep As String = "http://viacep.com.br/ws/@cep/xml/"
                        vCep = vCep.Replace("@cep", mskcep.Text)
                        ' ReadXml fetches and parses the response, and the address fields are then
                        ' read from row 0 of the first table. A reply without the expected rows or
                        ' columns throws into the empty Catch, and the fields stay as far as they
                        ' were filled.
                        dstWeb.ReadXml(vCep)

                        txtlogradouro.Text = dstWeb.Tables(0).Rows(0).Item("logradouro").ToString()
                        txtbairro.Text = dstWeb.Tables(0).Rows(0).Item("bairro").ToString()

                        cbouf.Text = dstWeb.Tables(0).Rows(0).Item("uf").ToString()
                        cbouf.SelectedText = dstWeb.Tables(0).Rows(0).Item("uf").ToString() 'Para exibir no grid
                        cbomunicipio.Text = dstWeb.Tables(0).Rows(0).Item("localidade").ToString()

                        If cbomunicipio.Text <> "" Then
                            'Gravar o município específico
                            Dim vOmun As New clnMunicipio
                            ' The municipality is looked up by name within the state, and exactly
                            ' one match supplies its IBGE code directly.
                            vOmun.buscarMunicipio("descricao", cbomunicipio.Text, dstWeb.Tables(0).Rows(0).Item("uf").ToString)
                            If vOmun.NumRegistros = 1 Then
                                lblcodmunibge.Text = vOmun.codmunibge
                            Else
                                ' Otherwise the service's ibge field is split: the first two
                                ' digits are the state code and the next five the municipality
                                ' code. For example, "1234567" gives "12" and "34567".
                                Dim vCodUFMun As String = Mid(dstWeb.Tables(0).Rows(0).Item("ibge").ToString, 1, 2)
                                Dim vCodMun As String = Mid(dstWeb.Tables(0).Rows(0).Item("ibge").ToString, 3, 5)
                                ' This search by municipality code decides the step below. The
                                ' record is inserted when no row was found and updated when one
                                ' was, after its fields are overwritten with the web values.
                                vOmun.Buscar("codmunibge", vCodMun)

                                'Caso não exista, então crio o (a) municipio
                                vOmun.coduf = vCodUFMun
                                vOmun.codmunibge = vCodMun
                                vOmun.descricao = dstWeb.Tables(0).Rows(0).Item("localidade").ToString()
                                vOmun.siglauf = dstWeb.Tables(0).Rows(0).Item("uf").ToString()
                                ' retornaEstado turns the state abbreviation into the stored state
                                ' name.
                                vOmun.nomeuf = retornaEstado(dstWeb.Tables(0).Rows(0).Item("uf").ToString())

                                'Gravo o Municipio
                                If vOmun.NumRegistros = 0 Then
                                    vOmun.Gravar()
                                Else
                                    vOmun.idmunicipio = vOmun.idmunicipio
                                    vOmun.Editar()
                                End If
                                lblcodmunibge.Text = vOmun.codmunibge
                            End If

                        End If
                        'Antes de gravar o cep, verifico se existe
                        If txtlogradouro.Text <> "" Then
                            ' A CEP is cached only when the service returned a street. A Nothing
                            ' description after buscar shows that the CEP is not yet stored, and
                            ' only then is a new row written.
                            Dim ocep As New clncep
                            ocep.cep = mskcep.Text
                            ocep.buscar()
                            If IsNothing(ocep.descricao) Then
                                'então vou gravar
                                ocep.uf = dstWeb.Tables(0).Rows(0).Item("uf").ToString()
                                ocep.municipio = dstWeb.Tables(0).Rows(0).Item("localidade").ToString()
                                ocep.bairrosetor = dstWeb.Tables(0).Rows(0).Item("bairro").ToString()
                                ocep.tipologra = "" 'Não eno Web service
                                ocep.descricao = dstWeb.Tables(0).Rows(0).Item("logradouro").ToString() 'logradouro
                                ocep.gravar()
                            End If

                        End If
                    Catch ex As Exception

                    End Try

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the help text describing each FTP field used to publish PDF results online and shows
    ''' it through ajudaContextual.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim vTituloJanela As String = "Disponibilização dos resultados em PDF na internet"
        Dim vTexto As New System.Text.StringBuilder
        vTexto.Append("Trata-se de uma funcionalidade opcional, na qual os resultados em formato PDF podem ser enviados para um site e serem consultados pelos clientes e/ou requisitantes.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Abaixo seguem orientações sobre a configuração do serviço:").Append(Environment.NewLine)
        ' The dotted padding lines up the field labels only when the help window uses a
        ' fixed-width font.
        vTexto.Append(" Servidor FTP..........: Nome ou IP do servidor de FTP. Fornecido pelo provedor do serviço/hospedagem").Append(Environment.NewLine)
        vTexto.Append(" Porta.................: Nº da porta do serviço FTP, fornecido pelo provedor.").Append(Environment.NewLine)
        vTexto.Append(" Usuário...............: Nome do usuário FTP, fornecido pelo provedor.").Append(Environment.NewLine)
        vTexto.Append(" Senha.................: Senha do usuário FTP, fornecido pelo provedor.").Append(Environment.NewLine)
        vTexto.Append(" Link página resultados: Link da página com acesso aos resultados de exames em PDF").Append(Environment.NewLine)
        vTexto.Append(" Endereço Site.........: Endereço do site com resultados").Append(Environment.NewLine)
        vTexto.Append(" Pasta raiz FTP........: Descrição da pasta raiz para envio dos arquivos PDF").Append(Environment.NewLine)
        vTexto.Append(" Pasta arquivos........: Pasta complementar onde ficarão os arquivos enviados").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append(" Chave de ativação.....: É a chave enviada pelo desenvolvedor para validar o serviço.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Por se tratar de serviço que exige constante manutenção e hospedagem na internet, é necessário o pagamento de uma taxa mensal. Caso deseje assinar esse serviço, entre em contato com contato@resultadosonline.example. ").Append(Environment.NewLine)


        ajudaContextual(Me, vTituloJanela, vTexto.ToString)
    End Sub

    Private Sub Label85_Click(sender As Object, e As EventArgs) Handles Label85.Click

    End Sub
End Class
