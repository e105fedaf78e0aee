Partial Public Class frmEtiquetas
    Inherits System.Windows.Forms.Form

    ''' <summary>The control of line pLinha (1 to 6) whose name starts with pPrefixo.</summary>
    Private Function CampoLinha(pPrefixo As String, pLinha As Integer) As Control
        ' The search covers nested containers. Indexing (0) throws if no control has that exact
        ' name, so every prefix needs controls numbered 1 through 6.
        Return Me.Controls.Find(pPrefixo & pLinha, True)(0)
    End Function

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        If txtCodigo.Text.Trim = "" Or Not IsNumeric(txtCodigo.Text) Then Exit Sub
        ' The code box is locked once a numeric code is entered, so the loaded record cannot be
        ' swapped by typing. Only cmdCancelar unlocks it.
        txtCodigo.Enabled = False
        Dim v As New clnEtiquetas
        v.Buscar("idetiqueta", CInt(txtCodigo.Text))
        ' If no record is found, the form enters insert mode: the code shows "<AUT>" and only
        ' Incluir stays enabled.
        If v.NumRegistros > 0 Then
            txtdescricao.Text = v.descricao
            mskmargemsuperior.Text = FormatNumber(v.margemsuperior, 2)
            mskmargemlateral.Text = FormatNumber(v.margemlateral, 2)
            mskdistanciavertical.Text = FormatNumber(v.distanciavertical, 2)
            mskdistanciahorizontal.Text = FormatNumber(v.distanciahorizontal, 2)
            mskalturadaetiqueta.Text = FormatNumber(v.alturadaetiqueta, 2)
            msklarguradaetiqueta.Text = FormatNumber(v.larguradaetiqueta, 2)
            mskalturacb.Text = FormatNumber(v.alturacb, 2)
            msklarguracb.Text = FormatNumber(v.larguracb, 2)
            mskalturapapel.Text = FormatNumber(v.alturapapel, 2)
            msklargurapapel.Text = FormatNumber(v.largurapapel, 2)
            msketiquetaporlinha.Text = v.etiquetaporlinha
            msklinhasporpagina.Text = v.linhasporpagina
            ' A stored uso outside the combo's range leaves nothing selected (-1).
            cbouso.SelectedIndex = IIf(v.uso >= 0 And v.uso < cbouso.Items.Count, v.uso, -1)
            For i As Integer = 1 To 6
                Dim cbo As ComboBox = CampoLinha("cboc", i)
                ' CallByName reads the properties c1..c6, nf1..nf6, tf1..tf6 and bf1..bf6 by name.
                ' EtiquetaDaTela writes them back the same way, so the two loops must match. An
                ' index at or past the item count leaves the combo as it was.
                Dim c As Integer = CallByName(v, "c" & i, CallType.Get)
                If c < cbo.Items.Count Then cbo.SelectedIndex = c
                CampoLinha("lblnf", i).Text = CallByName(v, "nf" & i, CallType.Get)
                CampoLinha("msktf", i).Text = CallByName(v, "tf" & i, CallType.Get)
                ' Only a stored 1 checks the box, and EtiquetaDaTela writes 1 or 0 back.
                CType(CampoLinha("chkbf", i), CheckBox).Checked = (CallByName(v, "bf" & i, CallType.Get) = 1)
                configBotao(i)
            Next
            ' This screen snapshot is kept as the "before" data for the log of the next change.
            vdadosoriginais = dadosatuais(GroupBox1)
            cmdIncluir.Enabled = False
            cmdAlterar.Enabled = True
            cmdExcluir.Enabled = True
        Else
            txtCodigo.Text = "<AUT>"
            cbouso.SelectedIndex = 0
            cmdIncluir.Enabled = True
            cmdAlterar.Enabled = False
            cmdExcluir.Enabled = False
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        cmdCancelar_Click(sender, e)
        ' 99999999 is used as a code for the lookup. When no record has it, LostFocus takes the
        ' insert branch; if one did exist, it would be loaded instead.
        txtCodigo.Text = "99999999"
        txtCodigo_LostFocus(sender, e)
        txtdescricao.Focus()
    End Sub

    Private Function Decimal0(pTexto As String) As Decimal
        ' Non-numeric or empty text becomes 0. For example, "" gives 0 and "12" gives 12.
        Return IIf(IsNumeric(pTexto), pTexto, 0)
    End Function

    ''' <summary>Reads the screen into v; returns the missing required fields.</summary>
    Private Function EtiquetaDaTela(v As clnEtiquetas) As String
        ' Every missing item is collected into one message. The function returns before touching
        ' v, so v is filled only when the message is empty.
        Dim vmsg As New System.Text.StringBuilder
        If txtdescricao.Text.Trim = "" Then vmsg.Append(" A Descrição é obrigatória" & Chr(13))
        If cbouso.SelectedIndex < 0 Then vmsg.Append(" Informe o uso da etiqueta" & Chr(13))
        If Not IsNumeric(msketiquetaporlinha.Text) Or Not IsNumeric(msklinhasporpagina.Text) Then vmsg.Append(" Informe etiquetas por linha e linhas por página" & Chr(13))
        If vmsg.ToString <> "" Then Return vmsg.ToString
        v.descricao = txtdescricao.Text.Trim
        v.margemsuperior = Decimal0(mskmargemsuperior.Text)
        v.margemlateral = Decimal0(mskmargemlateral.Text)
        v.distanciavertical = Decimal0(mskdistanciavertical.Text)
        v.distanciahorizontal = Decimal0(mskdistanciahorizontal.Text)
        v.alturadaetiqueta = Decimal0(mskalturadaetiqueta.Text)
        v.larguradaetiqueta = Decimal0(msklarguradaetiqueta.Text)
        v.alturacb = Decimal0(mskalturacb.Text)
        v.larguracb = Decimal0(msklarguracb.Text)
        v.alturapapel = Decimal0(mskalturapapel.Text)
        v.largurapapel = Decimal0(msklargurapapel.Text)
        v.etiquetaporlinha = msketiquetaporlinha.Text
        v.linhasporpagina = msklinhasporpagina.Text
        v.uso = cbouso.SelectedIndex
        For i As Integer = 1 To 6
            ' Math.Max turns "no selection" (-1) into 0 before storing.
            CallByName(v, "c" & i, CallType.Let, Math.Max(CType(CampoLinha("cboc", i), ComboBox).SelectedIndex, 0))
            CallByName(v, "nf" & i, CallType.Let, CampoLinha("lblnf", i).Text)
            CallByName(v, "tf" & i, CallType.Let, Decimal0(CampoLinha("msktf", i).Text))
            CallByName(v, "bf" & i, CallType.Let, IIf(CType(CampoLinha("chkbf", i), CheckBox).Checked, 1, 0))
        Next
        Return ""
    End Function

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If PodeIncluir("frmetiquetas") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnEtiquetas
        ' A non-empty result means something is missing, and nothing is written.
        Dim vmsg As String = EtiquetaDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        Dim vId As Integer
        Try
            vId = v.Gravar()
            ' Operation 2 is logged with the id that Gravar returned.
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro cadastrado com sucesso", vbInformation, "Sucesso")
        ' Reloading through LostFocus shows the saved record and takes a fresh snapshot. It works
        ' even with the code box disabled because the handler is called directly.
        txtCodigo.Text = vId
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmetiquetas") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim v As New clnEtiquetas
        Dim vmsg As String = EtiquetaDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        ' The id comes from the code box, which has already been checked as numeric.
        v.idetiqueta = txtCodigo.Text
        Try
            v.Editar()
            ' The snapshot is taken only after Editar succeeds. It is logged as operation 3 and
            ' then becomes the new "before" data, so consecutive edits log from the right state.
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.idetiqueta, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
            vdadosoriginais = vdadosatuais
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro alterado com sucesso", vbInformation, "Sucesso")
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If PodeExcluir("frmetiquetas") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        ' Anything other than Yes cancels without touching the record.
        If MsgBox("Confirma a exclusão da etiqueta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnEtiquetas
        v.idetiqueta = txtCodigo.Text
        Try
            v.Excluir()
            ' Operation 4 reuses the snapshots held from the last load or edit.
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.idetiqueta, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro excluído com sucesso", vbInformation, "Sucesso")
        ' After a delete, the form is cleared and the code box is unlocked for the next record.
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' The six cboc combos are not in this list and keep their selection.
        For Each c As Control In New Control() {txtdescricao, mskmargemsuperior, mskmargemlateral, mskdistanciavertical, mskdistanciahorizontal, mskalturadaetiqueta, msklarguradaetiqueta, mskalturacb, msklarguracb, mskalturapapel, msklargurapapel, msketiquetaporlinha, msklinhasporpagina}
            c.Text = ""
        Next
        cbouso.SelectedIndex = -1
        For i As Integer = 1 To 6
            CampoLinha("lblnf", i).Text = ""
            CampoLinha("msktf", i).Text = ""
            CType(CampoLinha("chkbf", i), CheckBox).Checked = False
        Next
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        ' All three buttons return enabled. txtCodigo_LostFocus narrows them again once a code is
        ' loaded.
        cmdIncluir.Enabled = True
        cmdAlterar.Enabled = True
        cmdExcluir.Enabled = True
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim v As New clnEtiquetas
        ' Lists every label with an id above 0, sorted by descricao.
        Dim ds As DataSet = v.Pesquisar("idetiqueta", ">", "0 order by descricao")
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhuma etiqueta cadastrada", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim lista As New System.Text.StringBuilder
        For Each r As DataRow In ds.Tables(0).Rows
            lista.Append(r("idetiqueta") & " - " & r("descricao") & Chr(13))
        Next
        ' The first listed id is offered as the default. Cancel returns "", which is not numeric,
        ' so nothing changes.
        Dim vCodigo As String = InputBox(lista.ToString & Chr(13) & "Código da etiqueta:", Me.Text, ds.Tables(0).Rows(0)("idetiqueta").ToString)
        If Not IsNumeric(vCodigo) Then Exit Sub
        ' The form is cleared before loading, so no field from the previous label remains.
        cmdCancelar_Click(sender, e)
        txtCodigo.Text = vCodigo
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnLog_Click(sender As Object, e As EventArgs) Handles btnLog.Click
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            ' The log form receives this form's name through Tag.
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    ''' <summary>Writes the label format on screen to etiqueta_N.xml in the current folder.</summary>
    Private Sub btnXML_Click(sender As Object, e As EventArgs) Handles btnXML.Click
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Escolha a etiqueta a exportar", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnEtiquetas
        Dim ds As DataSet = v.Pesquisar("idetiqueta", "=", CInt(txtCodigo.Text))
        ' The path is relative to the current directory, and an existing file of the same name is
        ' overwritten.
        Dim nomeArquivo As String = IO.Path.GetFullPath("etiqueta_" & txtCodigo.Text & ".xml")
        ' The schema is written with the data, so the file can be read back into a DataSet with
        ' its column types.
        ds.WriteXml(nomeArquivo, XmlWriteMode.WriteSchema)
        MsgBox("Arquivo gerado: " & nomeArquivo, vbInformation, Me.Text)
    End Sub

    Private Sub Medida_KeyUp(sender As Object, e As KeyEventArgs) Handles mskalturacb.KeyUp, mskalturadaetiqueta.KeyUp, mskalturapapel.KeyUp, mskdistanciahorizontal.KeyUp, mskdistanciavertical.KeyUp, msklarguracb.KeyUp, msklarguradaetiqueta.KeyUp, msklargurapapel.KeyUp, mskmargemlateral.KeyUp, mskmargemsuperior.KeyUp
        ' Tab is skipped so that moving between fields does not reformat the value.
        If e.KeyCode = Keys.Tab Then Exit Sub
        sender.Text = FormataNum(sender, 6, e, 2).ToString
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cboc1.GotFocus, cboc2.GotFocus, cboc3.GotFocus, cboc4.GotFocus, cboc5.GotFocus, cboc6.GotFocus, cbouso.GotFocus, mskalturacb.GotFocus, mskalturadaetiqueta.GotFocus, mskalturapapel.GotFocus, mskdistanciahorizontal.GotFocus, mskdistanciavertical.GotFocus, msketiquetaporlinha.GotFocus, msklarguracb.GotFocus, msklarguradaetiqueta.GotFocus, msklargurapapel.GotFocus, msklinhasporpagina.GotFocus, mskmargemlateral.GotFocus, mskmargemsuperior.GotFocus, txtCodigo.GotFocus, txtdescricao.GotFocus
        ' sender is Object and is used late-bound, so every control listed must have a BackColor.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cboc1.LostFocus, cboc2.LostFocus, cboc3.LostFocus, cboc4.LostFocus, cboc5.LostFocus, cboc6.LostFocus, cbouso.LostFocus, mskalturacb.LostFocus, mskalturadaetiqueta.LostFocus, mskalturapapel.LostFocus, mskdistanciahorizontal.LostFocus, mskdistanciavertical.LostFocus, msketiquetaporlinha.LostFocus, msklarguracb.LostFocus, msklarguradaetiqueta.LostFocus, msklargurapapel.LostFocus, msklinhasporpagina.LostFocus, mskmargemlateral.LostFocus, mskmargemsuperior.LostFocus, txtdescricao.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles mskalturacb.MaskInputRejected, mskdistanciavertical.MaskInputRejected, msklarguracb.MaskInputRejected, mskmargemlateral.MaskInputRejected, mskmargemsuperior.MaskInputRejected
    End Sub
End Class
