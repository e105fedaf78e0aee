' A form for editing system parameters. On load it fills its combo boxes from database tables,
' fixed lists and the installed printers, then calls carregadados, writes an open entry to the
' log, and shows the current colour settings and database connection details. On close it calls
' carregaparametros. Key presses reaching the form turn Enter into Tab and replace the apostrophe
' with End.
Partial Public Class frmParametros
    Inherits System.Windows.Forms.Form

    Private Sub frmParametros_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        carregaparametros()
    End Sub

    Private Sub frmParametros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed and sent again as Tab, so pressing Enter moves focus to the next
        ' control instead of reaching it.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        ' Code 39 is the apostrophe; it is discarded and an End keystroke is sent in its place, so
        ' the character never reaches the control.
        If e.KeyChar = Convert.ToChar(39) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub

    Private Sub frmParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table name kept in Tag is read again below, lowercased, as the table argument of
        ' gravaLog.
        Me.Tag = "TBPARAMETROS"
        ConfigForm(Me)
        MontaUf(cbouf)
        MontaUf(cboufconselho)

        EncheComboDesc(cboidpostocoletapadrao, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        EncheComboDesc(cboidconveniopadrao, "tbconvenios", "nome", "idconvenio", "nome")
        EncheComboDesc(cboidconselho, "tbconselhos", "sigla", "idconselho", "sigla")
        ' Only rows whose uso column equals 0 are listed.
        EncheComboCondicao(cboidetiqueta, "tbetiquetas2", "descricao", 0, 1, "uso", "=", 0)
        EncheComboDesc(cboIdSus, "tbconvenios", "nome", "idconvenio", "nome")


        ' Clearing first keeps the list at exactly COM1 to COM25 if Load runs again.
        cboportasms.Items.Clear()
        For a As Integer = 1 To 25
            cboportasms.Items.Add("COM" & a)
        Next
        enchecombosms()

        EncheComboDesc(cboidfuncionariort, "tbfuncionarios", "nome", "idfuncionario", "nome")
        EncheComboCondicao(cboidcontabil, "tbcodcontabil", "descricao", 0, 1, "tipo", "=", "1")

        EncheComboDesc(cboIdetiquetapadrao, "tbetiquetas", "descricao", "idetiqueta", "descricao")
        carregaImpressoras()
        carregadados()

        ' Logged with action code 1, after carregadados has run.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)

        btnCorFundo.BackColor = vCorFundoFormulario
        btnCorPesquisa.BackColor = vcorFundoFormPesq
        btnCampoAtual.BackColor = vCorDestaqueCampo
        btnCampoPadrao.BackColor = vCorPadraoCampo
        btnCorFontes.BackColor = vCorFontes

        labelporta.Text = vPortaBase
        ' The stored database password is passed through UnEncryptStr with a fixed key before
        ' being shown.
        labelSenha.Text = UnEncryptStr(vPswBanco, "JALNENEX")
        labelusuario.Text = vUserBanco
        labelServidor.Text = vIPServer

        txtSmsCobranca.BackColor = Color.Black
        txtSmsCobranca.ForeColor = Color.Yellow
        txtSmsOrcamento.BackColor = Color.Black
        txtSmsOrcamento.ForeColor = Color.Yellow

    End Sub


    ''' <summary>
    ''' All FTP and results-page fields and their labels share one visibility flag,
    ''' vResultadoInternet.
    ''' </summary>
    Private Sub edicaoConfInternet()
        Label84.Visible = vResultadoInternet
        Label85.Visible = vResultadoInternet
        Label86.Visible = vResultadoInternet
        Label87.Visible = vResultadoInternet
        Label88.Visible = vResultadoInternet
        txtftpserver.Visible = vResultadoInternet
        txtusuarioftp.Visible = vResultadoInternet
        txtsenhaftp.Visible = vResultadoInternet
        txtlinkpaginaresultados.Visible = vResultadoInternet
        Label142.Visible = vResultadoInternet
    End Sub

    ''' <summary>
    ''' Each entry begins with its own index, so the number in the text matches SelectedIndex.
    ''' </summary>
    Private Sub enchecombosms()
        cbometodoenviosms.Items.Clear()
        cbometodoenviosms.Items.Add("0 - Modem/telefone local")
        cbometodoenviosms.Items.Add("1 - SMSBarato")
        cbometodoenviosms.Items.Add("2 - SMSLegal")
        cbometodoenviosms.Items.Add("3 - LocaSMS")

    End Sub

    Private Sub carregaImpressoras()

        cboPdf.Items.Clear()
        cboImpCupom.Items.Clear()

        Dim cont As Integer
        Dim x As Integer
        Dim indexImpressoraPdf As Integer
        Dim doc As New System.Drawing.Printing.PrintDocument

        ' The "none" entries go first, so installed printers start at index 1 in these two lists.
        cboImpCupom.Items.Add("NENHUMA")
        cboPdf.Items.Add("NENHUM")
        'coloca a impressoras
        Try
            ' The count is read once; with no printers installed, the loop does not run.
            cont = Printing.PrinterSettings.InstalledPrinters.Count
            With System.Drawing.Printing.PrinterSettings.InstalledPrinters
                For x = 0 To cont - 1
                    cboPdf.Items.Add(.Item(x))
                    cboImpCupom.Items.Add(.Item(x))
                    cboimpressoraetiqueta.Items.Add(.Item(x))
                Next
            End With
            cboPdf.SelectedIndex = indexImpressoraPdf

            cboImpCupom.SelectedIndex = indexImpressoraPdf
            cboimpressoraetiqueta.SelectedIndex = indexImpressoraPdf

        Catch ex As Exception
        End Try
        doc.Dispose()
    End Sub

End Class
