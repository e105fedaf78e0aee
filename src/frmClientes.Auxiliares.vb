' Helper routines for the client form. They fill the exams grid from a query result and total each
' row's charged amount. They look up an address by postal code in a local lookup and then the
' viaCEP web service, and save any municipality or postal code not yet stored. They switch the
' form between human and veterinary fields, remembering the choice in the user settings, and
' resolve species and breed names to ids. They also show webcam frames in a picture box and stop
' the capture when the form closes.
Imports AForge.Video
Imports AForge.Video.DirectShow

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Dgv2 with one row per record in the first table of ds, formatting dates and money
    ''' for display. While looping it accumulates running sums, splitting each row's final amount
    ''' into a private share and an agreement share.
    ''' </summary>
    Private Sub mostragridexames(ds As DataSet)
        Dim li As Integer
        Dim vsoma1, valorreal, vsoma2 As Double
        Dim dtcoleta, vpercentualpagoconvenio, vvalorcobrado, vvalorfinal, vtaxas, vdescontos, vtotalparticular, vtotalconvenio As Double
        Dim datacoleta, dataprevista, dataaut, dtentrega As String
        vsoma1 = 0
        vsoma2 = 0
        vtaxas = 0
        vdescontos = 0
        vtotalconvenio = 0
        vtotalparticular = 0
        vvalorfinal = 0

        'exames das solicitações
        Dgv2.Rows.Clear()
        ' The grid is cleared before this check, so with no numeric client code the method leaves
        ' an empty grid.
        If Not IsNumeric(txtCodigo.Text) Then
            Exit Sub
        End If

        For li = 0 To ds.Tables(0).Rows.Count - 1
            ' Every per-row value is reset here so that a null column in one record never carries
            ' over the value from the previous record.
            valorreal = 0
            dtcoleta = 0
            vvalorcobrado = 0
            dataprevista = ""
            datacoleta = ""
            dataaut = ""
            dtentrega = ""
            ' When the column is null the default of 100 makes the whole amount count as the
            ' agreement's share and nothing as private.
            vpercentualpagoconvenio = 100
            vvalorfinal = 0
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("valorreal")) Then
                valorreal = ds.Tables(0).Rows(li).Item("valorreal")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("qtdch")) Then
                ' The qtdch column is read into dtcoleta; it is shown with two decimals and summed
                ' into vsoma1.
                dtcoleta = ds.Tables(0).Rows(li).Item("qtdch")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("percentualpagoconvenio")) Then
                vpercentualpagoconvenio = ds.Tables(0).Rows(li).Item("percentualpagoconvenio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("valoracobrar")) Then
                vvalorcobrado = ds.Tables(0).Rows(li).Item("valoracobrar")
            End If
            vvalorfinal = vvalorcobrado
            ' vtaxas and vdescontos stay at zero throughout this method, so the final value equals
            ' the amount to charge.
            vvalorfinal = vvalorfinal + vtaxas - vdescontos
            vsoma1 += dtcoleta
            vsoma2 += valorreal
            ' Example: a final value of 200 at 30 percent gives a private share of 200 - 60 = 140.
            ' The next line gives an agreement share of 200 - 140 = 60, which is exactly the
            ' percentage part.
            vtotalparticular += vvalorfinal - ((vvalorfinal * vpercentualpagoconvenio) / 100)
            vtotalconvenio += vvalorfinal - (vvalorfinal - ((vvalorfinal * vpercentualpagoconvenio) / 100))
            ' The column name is spelled "dataprevistaentreda" and must match the dataset column
            ' exactly, or Item throws.
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("dataprevistaentreda")) Then
                dataprevista = FormatDateTime(ds.Tables(0).Rows(li).Item("dataprevistaentreda"), DateFormat.ShortDate)
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("datacoleta")) Then
                datacoleta = FormatDateTime(ds.Tables(0).Rows(li).Item("datacoleta"), DateFormat.ShortDate)
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("dataautorizacao")) Then
                dataaut = FormatDateTime(ds.Tables(0).Rows(li).Item("dataautorizacao"), DateFormat.ShortDate)
            End If
            If Not IsDBNull(ds.Tables(0).Rows(li).Item("dataentrega")) Then
                dtentrega = FormatDateTime(ds.Tables(0).Rows(li).Item("dataentrega"), DateFormat.ShortDate)
            End If
            ' The argument order must match Dgv2's column order: ids, exam, material, collection
            ' date, real value, qtdch, amount to charge, authorization password, authorization
            ' date, expected date and delivery date.
            Try
                Dgv2.Rows.Add(ds.Tables(0).Rows(li).Item("idpedidoexame").ToString,
                              ds.Tables(0).Rows(li).Item("idpedido").ToString,
                              ds.Tables(0).Rows(li).Item("idexame").ToString,
                              ds.Tables(0).Rows(li).Item("exame").ToString,
                              ds.Tables(0).Rows(li).Item("material").ToString,
                              datacoleta,
                              FormatNumber(valorreal, 2),
                              FormatNumber(dtcoleta, 2), FormatNumber(vvalorcobrado, 2),
                              ds.Tables(0).Rows(li).Item("senhaautorizacaoconvenio").ToString,
                              dataaut,
                             dataprevista,
                              dtentrega)
            Catch ex As Exception
                ' A failure stops the whole loop, and rows already added stay in the grid.
                MsgBox("Erro mostrando os dados" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
        Next
        Exit Sub

    End Sub
    Private Sub txtemail_TextChanged(sender As Object, e As EventArgs) Handles txtemail.TextChanged

    End Sub

    Private Sub mskcpf_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskcpf.MaskInputRejected

    End Sub

    Private Sub txtbairro_TextChanged(sender As Object, e As EventArgs) Handles txtbairro.TextChanged

    End Sub

    Private Sub txtnome_TextChanged(sender As Object, e As EventArgs) Handles txtnome.TextChanged


    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' Printing needs a numeric client code, which is passed to the report form through its
        ' label before it opens modally with this form as owner.
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Escolha um cliente para impressão", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        frmImpClientes.lblidcliente.Text = txtCodigo.Text
        frmImpClientes.Owner = Me
        frmImpClientes.ShowDialog()
    End Sub
    ''' <summary>
    ''' Fills the address fields from a local lookup first. Only when the postal code differs from
    ''' vCepAtual and the machine is online does it query viaCEP, overwrite the fields and store any
    ''' new municipality or postal code.
    ''' </summary>
    Sub ceprepublica()
        If Not mskcep.Text.Trim = "" Then
            'achar o município e uf com o cep
            BuscaEnderecoPeloCEP(txtlogradouro, txtbairro, cbouf, cbocodmunibge, mskcep)

            If mskcep.Text = vCepAtual Then
                Exit Sub
            End If

            If conectadoInternet() = False Then
                Exit Sub
            End If

            ' Any error here, whether network, a missing XML column or a database failure, is
            ' swallowed, and the fields filled up to that point are kept.
            Try
                Dim ds As New DataSet
                ' The masked text is inserted into the URL as typed, and ReadXml loads the
                ' service's XML reply so that its fields sit in the first row of the first table.
                Dim url As String = "http://viacep.com.br/ws/@cep/xml/".Replace("@cep", mskcep.Text)

                ds.ReadXml(url)

                txtlogradouro.Text = ds.Tables(0).Rows(0)("logradouro").ToString
                txtbairro.Text = ds.Tables(0).Rows(0)("bairro").ToString
                cbouf.Text = ds.Tables(0).Rows(0)("uf").ToString
                cbouf.SelectedText = ds.Tables(0).Rows(0)("uf").ToString
                cbocodmunibge.Text = ds.Tables(0).Rows(0)("localidade").ToString

                If cbocodmunibge.Text <> "" Then
                    Dim mun As New clnMunicipio
                    ' An exact match on name and state gives the IBGE code directly; any other
                    ' count falls back to the code carried in the service's "ibge" field.
                    mun.buscarMunicipio("descricao", cbocodmunibge.Text, ds.Tables(0).Rows(0)("uf").ToString)
                    If mun.NumRegistros = 1 Then
                        lblcodmunibge.Text = mun.codmunibge
                    Else
                        ' The "ibge" value is split by position: characters 1-2 go to coduf and
                        ' characters 3-7 to codmunibge, so "1234567" gives "12" and "34567".
                        Dim uf As String = Mid(ds.Tables(0).Rows(0)("ibge").ToString, 1, 2)
                        Dim codmunibge As String = Mid(ds.Tables(0).Rows(0)("ibge").ToString, 3, 5)

                        ' This search by code decides below whether the municipality is inserted
                        ' (no record found) or updated in place.
                        mun.Buscar("codmunibge", codmunibge)

                        mun.coduf = uf
                        mun.codmunibge = CInt(codmunibge)
                        mun.descricao = ds.Tables(0).Rows(0)("localidade").ToString
                        mun.siglauf = ds.Tables(0).Rows(0)("uf").ToString
                        mun.nomeuf = retornaEstado(ds.Tables(0).Rows(0)("uf").ToString)
                        If mun.NumRegistros = 0 Then
                            mun.Gravar()
                        Else
                            mun.idmunicipio = mun.idmunicipio
                            mun.Editar()
                        End If
                        lblcodmunibge.Text = mun.codmunibge


                    End If

                End If

                ' The postal code is cached locally only when buscar finds no description for it,
                ' so later lookups can be answered without the web service.
                If txtlogradouro.Text <> "" Then
                    Dim cep As New clncep
                    cep.cep = mskcep.Text
                    cep.buscar()
                    If IsNothing(cep.descricao) Then
                        cep.uf = ds.Tables(0).Rows(0)("uf").ToString
                        cep.municipio = ds.Tables(0).Rows(0)("localidade").ToString
                        cep.bairrosetor = ds.Tables(0).Rows(0)("bairro").ToString
                        cep.tipologra = ""
                        cep.descricao = ds.Tables(0).Rows(0)("logradouro").ToString
                        cep.gravar()
                    End If
                End If
            Catch ex As Exception

            End Try


        End If
    End Sub
    Private Sub btnMostrar_Click(sender As Object, e As EventArgs) Handles btnMostrar.Click
        ' Exactly one of the masked label and the password text box is visible at a time, and each
        ' click swaps them.
        If lblSenhaWeb.Visible = True Then
            lblSenhaWeb.Visible = False
            txtsenhaweb.Visible = True
        Else
            lblSenhaWeb.Visible = True
            txtsenhaweb.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Veterinary mode shows species, breed and age fields and hides human-only fields such as the
    ''' national card, kinship and health flags. It also disables CPF and RG and relabels the name
    ''' caption.
    ''' </summary>
    Private Sub chkvet_CheckedChanged(sender As Object, e As EventArgs) Handles chkvet.CheckedChanged

        Label25.Visible = chkvet.Checked
        Label23.Visible = chkvet.Checked
        cboidespecie.Visible = chkvet.Checked
        Label24.Visible = chkvet.Checked
        cboidraca.Visible = chkvet.Checked
        mskidade.Visible = chkvet.Checked
        Label4.Text = IIf(chkvet.Checked = True, "Nome Proprietário/tutor:", "Nome Responsável:")

        Label2.Visible = Not chkvet.Checked
        txtnumcartaonacional.Visible = Not chkvet.Checked
        Label5.Visible = Not chkvet.Checked
        txtparentesco.Visible = Not chkvet.Checked
        lblidade.Visible = Not chkvet.Checked
        chkfumante.Visible = Not chkvet.Checked
        chkdiabetico.Visible = Not chkvet.Checked
        chkHipertenso.Visible = Not chkvet.Checked
        mskcpf.Enabled = Not chkvet.Checked
        txtrg.Enabled = Not chkvet.Checked

        ' Clearing the items resets the selection, so the index is saved first and restored
        ' afterwards. Both lists keep M, F, N in the same order, so the same letter stays
        ' selected, and -1 stays unselected.
        Dim li As Integer = cboSexo.SelectedIndex

        If Not chkvet.Checked Then
            cboSexo.Items.Clear()
            cboSexo.Items.Add("M – Masculino")
            cboSexo.Items.Add("F – Feminino")
            cboSexo.Items.Add("N – Não informado")
        Else
            cboSexo.Items.Clear()
            cboSexo.Items.Add("M – Macho")
            cboSexo.Items.Add("F – Fêmea")
            cboSexo.Items.Add("N – Não informado")
        End If
        cboSexo.SelectedIndex = li

        Try
            ' The setting is written only when it changes, so the form's default mode follows the
            ' last choice, and a failed save is ignored.
            If Not chkvet.Checked = My.Settings.padraovet Then
                My.Settings.padraovet = chkvet.Checked
                My.Settings.Save()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboidespecie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidespecie.SelectedIndexChanged
        If Trim(cboidespecie.Text) = "" Then
            Exit Sub
        End If

        ' On a valid species the id lands in lblidespecie, and the breed combo is reloaded with
        ' only the breeds whose idespecie matches.
        If Not BuscaCodigoLabel(lblidespecie, "tbespecie", "Descricao", cboidespecie.Text, "idespecie", 0) Then
            MsgBox("Espécie não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidespecie.Text = ""
        Else
            If IsNumeric(lblidespecie.Text) Then
                EncheComboCondicao(cboidraca, "tbracas", "Descricao", 0, 2, "idespecie", "=", lblidespecie.Text)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Repeats the species check for typed text when focus leaves, clears the id when the text is
    ''' empty, and returns focus when the species is unknown.
    ''' </summary>
    Private Sub cboidespecie_LostFocus(sender As Object, e As EventArgs) Handles cboidespecie.LostFocus
        cboidespecie.BackColor = vCorPadraoCampo

        If cboidespecie.Text.Trim = "" Then
            lblidespecie.Text = ""
            Exit Sub
        End If

        If Not BuscaDescricao(lblidespecie, "tbespecie", "Descricao", cboidespecie.Text, "idespecie") Then
            MsgBox("Espécie não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidespecie.Text = ""
            lblidespecie.Text = ""
            cboidespecie.Focus()
        Else
            If IsNumeric(lblidespecie.Text) Then
                EncheComboCondicao(cboidraca, "tbracas", "Descricao", 0, 2, "idespecie", "=", lblidespecie.Text)
            End If

        End If
    End Sub

    Private Sub cboidraca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidraca.SelectedIndexChanged

        If Trim(cboidraca.Text) = "" Then
            Exit Sub
        End If

        ' Only the breed id label is resolved here; whether the breed belongs to the chosen
        ' species is checked when focus leaves.
        If Not BuscaCodigoLabel(lblidraca, "tbracas", "Descricao", cboidraca.Text, "idraca", 0) Then
            MsgBox("Raça não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidraca.Text = ""
        Else

        End If

    End Sub

    Private Sub cboidraca_LostFocus(sender As Object, e As EventArgs) Handles cboidraca.LostFocus
        cboidraca.BackColor = vCorPadraoCampo

        ' Without a numeric species id the breed cannot be checked, so the breed id is cleared.
        If cboidraca.Text.Trim = "" Or Not IsNumeric(lblidespecie.Text) Then
            lblidraca.Text = ""
            Exit Sub
        End If

        Dim rr As New clnRacas

        ' Searches the breed by description within the selected species, and when none exists
        ' offers to insert it for that species.
        rr.BuscarEspecie("descricao", cboidraca.Text, lblidespecie.Text)
        If rr.NumRegistros = 0 Then
            If MsgBox("Raça não cadastrada para a espécie selecionada" & vbCr & "Deseja cadastrar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = vbYes Then
                rr.idespecie = lblidespecie.Text
                rr.descricao = cboidraca.Text
                rr.Gravar()
            Else
                cboidraca.Text = ""
                lblidraca.Text = ""
                cboidraca.Focus()
            End If
            rr = Nothing
        End If


    End Sub

    Private Sub txtnomemae_GotFocus(sender As Object, e As EventArgs) Handles txtnomemae.GotFocus
        ' Each GotFocus/LostFocus pair swaps between the highlight and default field colors.
        txtnomemae.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtnomemae_LostFocus(sender As Object, e As EventArgs) Handles txtnomemae.LostFocus
        txtnomemae.BackColor = vCorPadraoCampo
    End Sub


    Private Sub txtnomesocial_GotFocus(sender As Object, e As EventArgs) Handles txtnomesocial.GotFocus
        txtnomesocial.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtnomesocial_LostFocus(sender As Object, e As EventArgs) Handles txtnomesocial.LostFocus
        txtnomesocial.BackColor = vCorPadraoCampo
    End Sub


    Private Sub mskdatanascimento_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskdatanascimento.MaskInputRejected

    End Sub


    ''' <summary>
    ''' Raised on the capture thread. The frame is cloned so the form holds its own bitmap, then
    ''' BeginInvoke hands it to the UI thread without blocking capture.
    ''' </summary>
    Private Sub VideoSource_NewFrame(sender As Object, eventArgs As NewFrameEventArgs)
        Dim bmp As Bitmap = DirectCast(eventArgs.Frame.Clone(), Bitmap)
        If picCaptura.InvokeRequired Then
            picCaptura.BeginInvoke(New Action(Sub() MostrarFrame(bmp)))
        Else
            MostrarFrame(bmp)
        End If
    End Sub

    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the picture box never shows a
    ''' disposed bitmap and each replaced frame releases its resources.
    ''' </summary>
    Private Sub MostrarFrame(bmp As Bitmap)
        Dim anterior As Image = picCaptura.Image
        picCaptura.Image = bmp
        If anterior IsNot Nothing Then
            anterior.Dispose()
        End If
    End Sub


    Private Sub frmClientes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Muito importante liberar: se a captura ficar ativa ao fechar,
        ' ela continua rodando em segundo plano
        If Not videoSource Is Nothing Then

            If videoSource.IsRunning Then

                ' SignalToStop only requests the stop, and WaitForStop runs in a task so the wait
                ' can be capped at two seconds. Stop is the forced fallback when that time runs
                ' out.
                videoSource.SignalToStop()

                Dim t As System.Threading.Tasks.Task = System.Threading.Tasks.Task.Run(Sub() videoSource.WaitForStop())

                If Not t.Wait(2000) Then ' Espera no máximo 2 segundos pelo WaitForStop

                    videoSource.Stop()  '  Não deu tempo?

                End If
                ' E para não gravar a foto travada:
                videoSource = Nothing
            End If
        End If
    End Sub


End Class
