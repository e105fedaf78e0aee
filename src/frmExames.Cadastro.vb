' Windows Forms screen for looking up, creating and editing exam records. A code typed into
' txtCodigo is resolved when that box loses focus. If the record exists, its values fill GroupBox1
' and GroupBox2 switches to edit mode. If not, the form is cleared, shows "<AUT>" and switches to
' insert mode. cmdAdd forces the insert path. cmdIncluir and cmdAlterar each check a permission,
' gather required-field messages and save, then either sync the exam to an external monitor or
' call alterarExame(1) when chkweb is checked. The snapshot stored in vdadosoriginais on lookup is
' passed to gravaLog along with vdadosatuais.
Partial Public Class frmExames
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter is swallowed and turned into Tab, so Enter walks through the fields. Any other key
    ''' pressed while focus is away from txtCodigo and the code is still blank first puts the form
    ''' into new-record mode through cmdAdd_Click. Exit Sub then skips the Right-key handling for
    ''' that keystroke.
    ''' </summary>
    Private Sub frmExames_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")

        Else
            If Me.ActiveControl.Name <> "txtCodigo" Then
                If txtCodigo.Text.Trim = "" Then
                    cmdAdd_Click(sender, e)
                    Exit Sub
                End If
            End If

        End If
        ' When the typed character's code equals the value of Keys.Right, the keystroke is dropped
        ' and End is sent, which moves the caret to the end of the text.
        If e.KeyChar = Convert.ToChar(Keys.Right) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If

    End Sub

    Private Sub frmExames_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table name kept in Tag is lower-cased and passed to every gravaLog call on this
        ' form.
        Me.Tag = "TBEXAMES"
        chkvet.Visible = vHabilitarVet
        ConfigForm(Me)
        Dgv1.ForeColor = Color.Black
        dgv2.ForeColor = Color.Black

        ' Each combo is filled from the named table, showing descricao and keyed by the id column,
        ' ordered by descricao.
        EncheComboDesc(cboidmaterial, "tbmateriais", "descricao", "idmaterial", "descricao")
        EncheComboDesc(cboidmetodologia, "tbmetodologias", "descricao", "idmetodologia", "descricao")
        EncheComboDesc(cboidsecao, "tbsecoes", "descricao", "idsecao", "descricao")
        EncheComboDesc(cboidaparelho, "tbaparelhos", "descricao", "idaparelho", "descricao")
        EncheComboDesc(cboidtabeladeprecos, "tbtabeladeprecos", "descricao", "idtabeladeprecos", "descricao")
        ' Added after the fill, so it is an extra entry at the end. The lookup selects it when an
        ' exam has no matching device.
        cboidaparelho.Items.Add("NÃO SE APLICA")

        ' Action code 1 logs the opening of the form. The save paths log with code 2.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)

        chkweb.Enabled = vimportarprepedidos

        chkvet.Checked = My.MySettings.Default.padraovet

    End Sub

    ''' <summary>
    ''' Escape closes the form. Navigation and Delete keys return early, so moving the caret never
    ''' triggers the digit filter below.
    ''' </summary>
    Private Sub txtCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete, Keys.Home, Keys.End
                Exit Sub
        End Select
        ' Only top-row digits (48-57), keypad digits (96-105) and Backspace (8) are kept. Any
        ' other key strips every non-digit character from the text, e.g. typing "a" or "." removes
        ' it, and the caret is put back at the end.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And Not (e.KeyValue = 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub


    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' Blank or non-numeric text stops the lookup. For example, "<AUT>" fails IsNumeric, so
        ' leaving the box in insert mode does not search again.
        If txtCodigo.Text.Trim = Nothing Or IsNumeric(txtCodigo.Text) = False Then Exit Sub

        ' Once a numeric code is looked up, the box is locked so the key cannot change while the
        ' loaded record is being edited.
        txtCodigo.Enabled = False


        Dim v As clnExames

        v = New clnExames
        v.idexame = txtCodigo.Text
        v.Buscar("idexame", txtCodigo.Text, "", "", False)
        ' Any match takes the edit branch. The fields are copied from v and trimmed, because the
        ' stored values may carry padding.
        If v.NumRegistros > 0 Then
            txtdescricao.Text = v.descricao
            txtdescricao.Text = txtdescricao.Text.Trim
            txtcodamb.Text = v.codamb
            txtcodamb.Text = txtcodamb.Text.Trim

            txtcodsus.Text = v.codsus
            txtcodsus.Text = txtcodsus.Text.Trim

            txtsinominia.Text = v.sinominia
            txtsinominia.Text = txtsinominia.Text.Trim

            txtcbhpm.Text = v.cbhpm
            txtcbhpm.Text = txtcbhpm.Text.Trim
            chkpgpelosus.Checked = v.pgpelosus
            mskprazominentrega.Text = v.prazominentrega
            cbotipoprazoentrega.SelectedIndex = v.tipoprazoentrega
            cbosexoaqueseaplica.SelectedIndex = v.sexoaqueseaplica
            chkpermiteagrupar.Checked = v.permiteagrupar
            chkpermiteliberacaoeletronica.Checked = v.permiteliberacaoeletronica
            txtdescprocedimento.Text = v.descprocedimento
            chkativo.Checked = v.ativo
            chkCultura.Checked = v.cultura
            chkvet.Checked = v.vet
            txtdescprocedimento.Text = txtdescprocedimento.Text.Trim
            txtporte.Text = v.porte
            txtporte.Text = txtporte.Text.Trim
            txtabreviacao.Text = v.abreviacao
            txtabreviacao.Text = txtabreviacao.Text.Trim


            ' Shown with three decimals, for example 12.5 becomes 12.500 with the locale's decimal
            ' separator.
            mskcustooperacional.Text = FormatNumber(v.custooperacional, 3)
            mskqtdparciais.Text = v.qtdparciais

            ' When BuscaDescricao returns True, the id goes to the hidden label. Otherwise the
            ' label gets "XXX", which fails IsNumeric at save time, so idmaterial is then left
            ' unset on the record.
            If BuscaDescricao(cboidmaterial, "tbmateriais", "idmaterial", v.idmaterial, "descricao") = True Then
                lblidmaterial.Text = v.idmaterial
            Else
                lblidmaterial.Text = "XXX"
            End If

            If BuscaDescricao(cboidmetodologia, "tbmetodologias", "idmetodologia", v.idmetodologia, "descricao") = True Then
                lblidmetodologia.Text = v.idmetodologia
            Else
                lblidmetodologia.Text = "XXX"
            End If

            If BuscaDescricao(cboidsecao, "tbsecoes", "idsecao", v.idsecao, "descricao") = True Then
                lblidsecao.Text = v.idsecao
            Else
                lblidsecao.Text = "XXX"
            End If

            ' An unmatched device leaves the label blank and shows the "NÃO SE APLICA" entry added
            ' at load. A blank label also fails IsNumeric, so idaparelho is not assigned on save.
            If BuscaDescricao(cboidaparelho, "tbaparelhos", "idaparelho", v.idaparelho, "descricao") = True Then
                lblidaparelho.Text = v.idaparelho
            Else
                lblidaparelho.Text = ""
                cboidaparelho.Text = "NÃO SE APLICA"
            End If
            cborotina.SelectedIndex = v.rotina
            cbotabela.SelectedIndex = v.tabela
            ' Snapshot of the loaded values, taken before any edit, so later log entries can
            ' compare original and current data.
            vdadosoriginais = dadosatuais(GroupBox1)
            ParaAlterar(GroupBox2)
        Else
            ' No record was found. The form is cleared into insert mode with "active" checked,
            ' culture unchecked and the vet flag taken from the saved default.
            LimparForm(GroupBox1)
            txtCodigo.Text = "<AUT>"
            chkativo.Checked = True
            chkCultura.Checked = False
            ParaGravar(GroupBox2)
            chkvet.Checked = My.MySettings.Default.padraovet

        End If
        ' The price and layout grids are reloaded in both branches, so they always match the
        ' current code.
        carregaGridPrecos()
        carregaGridLeiautes()

    End Sub

    ''' <summary>
    ''' The placeholder code "99999" is numeric, so the LostFocus handler runs its lookup. If no
    ''' exam has that code, the form lands in the cleared "&lt;AUT&gt;" insert state.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        txtCodigo.Text = "99999"
        Dim padraovet As Boolean = False
        ' If the setting cannot be read, the exception is ignored and the vet default stays False.
        Try
            padraovet = My.MySettings.Default.padraovet
        Catch ex As Exception
        End Try
        txtCodigo_LostFocus(sender, e)
        ' Applied after the lookup, because the lookup may have set chkvet from a record or from
        ' the setting.
        chkvet.Checked = padraovet
    End Sub

    Private Sub cmdIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIncluir.Click
        If PodeIncluir("frmexames") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If

        ' Every failed check appends a line ending in Chr(13). A non-empty result aborts the save
        ' and shows all problems in one box.
        Dim vmsg As New System.Text.StringBuilder
        vmsg.Append("")

        If txtCodigo.Text.Trim = Nothing Then
            MsgBox("Necessário informar o Código", vbCritical, "Erro")
            ' The code is reset to the numeric placeholder before the method returns.
            txtCodigo.Text = "99999"
            If txtCodigo.Enabled = True Then
                txtCodigo.Focus()
            End If

            Exit Sub
        End If
        If txtdescricao.Text.Trim = "" Then
            vmsg.Append(" A Descrição é obrigatória")
            vmsg.Append(Chr(13))
        End If

        If cboidmaterial.Text.Trim = "" Then
            vmsg.Append(" Material padrão é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cbotipoprazoentrega.Text.Trim = "" Then
            vmsg.Append(" Tipo prazo de entrega é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cboidsecao.Text.Trim = "" Then
            vmsg.Append(" Seção é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cbosexoaqueseaplica.Text.Trim = "" Then
            vmsg.Append(" Informe o sexo")
            vmsg.Append(Chr(13))
        End If
        If cboidmetodologia.Text.Trim = "" Then
            vmsg.Append(" Informe a metodologia")
            vmsg.Append(Chr(13))
        End If
        ' A missing routine is not an error. The first entry is selected instead.
        If cborotina.Text = "" Then cborotina.SelectedIndex = 0



        If vmsg.ToString <> "" Then
            MsgBox(vmsg.ToString, vbInformation, Me.Text)
            Exit Sub
        End If

        Dim v As clnExames

        v = New clnExames


        v.descricao = txtdescricao.Text
        ' Dots and hyphens are removed, so "12.34-5" is stored as "12345". sinominia below is
        ' treated the same way.
        v.codamb = Replace(Replace(txtcodamb.Text, ".", ""), "-", "")
        v.codsus = txtcodsus.Text
        v.sinominia = Replace(Replace(txtsinominia.Text, ".", ""), "-", "")
        v.cbhpm = txtcbhpm.Text
        v.pgpelosus = chkpgpelosus.Checked
        ' Optional values are assigned only when present, so the record's own defaults are kept
        ' for blank fields.
        If mskprazominentrega.Text.Trim <> "" Then v.prazominentrega = mskprazominentrega.Text
        v.tipoprazoentrega = cbotipoprazoentrega.SelectedIndex
        v.sexoaqueseaplica = cbosexoaqueseaplica.SelectedIndex
        v.permiteagrupar = chkpermiteagrupar.Checked
        v.permiteliberacaoeletronica = chkpermiteliberacaoeletronica.Checked
        v.ativo = chkativo.Checked
        v.cultura = chkCultura.Checked
        v.vet = chkvet.Checked
        v.descprocedimento = txtdescprocedimento.Text
        v.porte = txtporte.Text
        v.abreviacao = txtabreviacao.Text
        If mskcustooperacional.Text.Trim <> "" Then v.custooperacional = mskcustooperacional.Text
        If IsNumeric(mskqtdparciais.Text) Then v.qtdparciais = mskqtdparciais.Text
        If IsNumeric(lblidmaterial.Text) Then v.idmaterial = lblidmaterial.Text.Trim
        If IsNumeric(lblidmetodologia.Text) Then v.idmetodologia = lblidmetodologia.Text.Trim
        If IsNumeric(lblidsecao.Text) Then v.idsecao = lblidsecao.Text.Trim
        If IsNumeric(lblidaparelho.Text) Then v.idaparelho = lblidaparelho.Text.Trim

        v.rotina = cborotina.SelectedIndex
        v.tabela = cbotabela.SelectedIndex


        'se o indicadio é para gerar código automático entre aqui
        If txtCodigo.Text = "<AUT>" And vGerarCodigo = True Then
            Dim bt As New clnExames
            v.idexame = bt.BuscarCod()
        End If

        ' If Gravar fails, the message is shown and the method returns, so nothing is logged,
        ' reloaded or synced.
        Try
            v.Gravar()
            Dim intnumped As Integer
            ' Read after Gravar, so the log gets the code the save produced.
            intnumped = v.idexame     ' pega o código deste cadastro
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", intnumped, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro cadastrado com sucesso" & Chr(13) & "Agora, cadastre um leiaute para o exame.", vbInformation, "Sucesso")

        ' The new code is written back and the lookup rerun, which reloads the saved record in
        ' edit mode before the layout entry opens.
        txtCodigo.Text = v.idexame
        txtCodigo_LostFocus(sender, e)
        cmdaddLeiaute_Click(sender, e)

        ' The external sync runs only in storage mode Versao2 with vResultadoInternet set.
        ' Otherwise the web flag decides whether alterarExame(1) runs.
        If vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2 And vResultadoInternet = True Then
            MsgBox("O exame será inserido no JalnenexMonitor. " & Chr(13) & " Clique em OK para continuar...", MsgBoxStyle.Information, Me.Text)
            If sincronizarExamesJalnenexMonitor(Me, txtCodigo.Text) = True Then
                MsgBox("Atualização Concluída!", 64, Me.Text)
            Else
                MsgBox("Erro na Atualização !", vbCritical, Me.Text)
            End If
        Else
            If chkweb.Checked Then
                alterarExame(1)
            End If
        End If
    End Sub


    Private Sub cmdAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmexames") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If

        Dim vmsg As New System.Text.StringBuilder
        vmsg.Append("")

        ' Unlike insert, a blank code here only shows a message and leaves the text as it is.
        If txtCodigo.Text.Trim = Nothing Then
            MsgBox("Informe o Codigo a pesquisar", vbCritical, "Erro")
            Exit Sub
        End If
        If txtdescricao.Text.Trim = "" Then
            vmsg.Append(" A Descrição é obrigatória")
            vmsg.Append(Chr(13))
        End If
        If cboidmaterial.Text.Trim = "" Then
            vmsg.Append(" Material padrao é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cbotipoprazoentrega.Text.Trim = "" Then
            vmsg.Append(" Tipo prazo de entrega é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cboidsecao.Text.Trim = "" Then
            vmsg.Append(" Secao é obrigatório")
            vmsg.Append(Chr(13))
        End If
        If cbosexoaqueseaplica.Text.Trim = "" Then
            vmsg.Append(" Informe o sexo")
            vmsg.Append(Chr(13))
        End If

        If cboidmetodologia.Text.Trim = "" Then
            vmsg.Append(" Informe a metodologia")
            vmsg.Append(Chr(13))
        End If
        If cborotina.Text = "" Then cborotina.SelectedIndex = 0


        'valida alteração do tipo do exame (veterinárop/humano)
        Dim blnExames As New clnPedidosexames
        ' Existing orders fix the exam's type. If any order is veterinary, chkvet must stay
        ' checked. If orders exist and none are veterinary, it must stay unchecked. An exam with
        ' no orders may switch freely.
        blnExames.Buscar("idexame", txtCodigo.Text)
        If blnExames.NumRegistros > 0 Then
            If blnExames.possuiPedidoVeterinario(txtCodigo.Text) = True Then
                If chkvet.Checked = False Then
                    vmsg.Append("Esse exame já possui pedido de exame veterinário e não deve ter seu tipo alterado!")
                    vmsg.Append(Chr(13))
                End If

            Else
                If chkvet.Checked = True Then
                    vmsg.Append("Esse exame já possui pedido de exames não veterinários e não deve ter seu tipo alterado!")
                    vmsg.Append(Chr(13))
                End If
            End If
        End If
        blnExames = Nothing

        If vmsg.ToString <> "" Then
            MsgBox(vmsg.ToString, vbInformation, Me.Text)
            Exit Sub
        End If
        ' Runs only after every check passed. Argument 0 is the local update, and argument 1 is
        ' used below for the web path.
        alterarExame(0)

        If vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2 And vResultadoInternet = True Then
            ' Unlike the insert path, any exception raised while showing the prompt or syncing is
            ' caught and ignored, so the method ends without a message.
            Try
                MsgBox("O exame será atualizado no JalnenexMonitor. " & Chr(13) & " Clique em OK para continuar...", MsgBoxStyle.Information, Me.Text)
                If sincronizarExamesJalnenexMonitor(Me, txtCodigo.Text) = True Then
                    MsgBox("Atualização Concluída!", 64, Me.Text)
                Else
                    MsgBox("Erro na Atualização !", vbCritical, Me.Text)
                End If
            Catch ex As Exception
            End Try
        Else
            If chkweb.Checked Then
                alterarExame(1)
            End If
        End If
    End Sub

End Class
