' Configures the layout of printed labels: the item chosen in cbouso decides which numbered data
' fields the six slot combos cboc1 to cboc6 can offer, and each slot has its own font picker. Each
' btnfonteN click opens the shared FontDialogX and stores the chosen family in lblnfN and the size
' in msktfN. It then calls configBotao(N), which reads those two controls and chkbfN back to
' rebuild the button's font, so the button previews the slot's font. The label and masked box hold
' the font state, so they must be filled before configBotao runs. Closing the form copies
' strConexaoOriginal back into strConexao.
Partial Public Class frmEtiquetas
    Inherits System.Windows.Forms.Form

    Private Sub mskdistanciahorizontal_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskdistanciahorizontal.MaskInputRejected

    End Sub

    Private Sub mskalturadaetiqueta_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskalturadaetiqueta.MaskInputRejected

    End Sub

    Private Sub msklarguradaetiqueta_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles msklarguradaetiqueta.MaskInputRejected

    End Sub

    Private Sub msketiquetaporlinha_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles msketiquetaporlinha.MaskInputRejected

    End Sub

    Private Sub msklinhasporpagina_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles msklinhasporpagina.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Every slot is rebuilt from scratch whenever the use changes, so earlier field choices are
    ''' lost and each combo goes back to "00 Nenhum". Each combo is emptied, given "00 Nenhum" at
    ''' index 0 and set to it before the field list is added. Because of this, the two-digit prefix
    ''' of every item equals its position in the combo, and SelectedIndex is the field number:
    ''' picking "09 Descrição Exame" gives SelectedIndex 9, and 0 means no field.
    ''' </summary>
    Private Sub cbouso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbouso.SelectedIndexChanged

        ' pego indice do combo cbouso
        cboc1.Items.Clear()
        cboc2.Items.Clear()
        cboc3.Items.Clear()
        cboc4.Items.Clear()
        cboc5.Items.Clear()
        cboc6.Items.Clear()
        cboc1.Items.Add("00 Nenhum")
        cboc2.Items.Add("00 Nenhum")
        cboc3.Items.Add("00 Nenhum")
        cboc4.Items.Add("00 Nenhum")
        cboc5.Items.Add("00 Nenhum")
        cboc6.Items.Add("00 Nenhum")

        ' Resetting the selection before the lists are filled leaves every slot on "00 Nenhum",
        ' including slots the user had set before.
        cboc1.SelectedIndex = 0
        cboc2.SelectedIndex = 0
        cboc3.SelectedIndex = 0
        cboc4.SelectedIndex = 0
        cboc5.SelectedIndex = 0
        cboc6.SelectedIndex = 0

        ' Only indexes 0 and 1 add fields. For any other index, including -1 when nothing is
        ' selected, each combo keeps only "00 Nenhum".
        Select Case cbouso.SelectedIndex

            ' For the order use, all six combos get the same 18 fields, numbered 01 to 18. A field
            ' number only has meaning together with cbouso. Code 03 is the client name here but
            ' "Bairro, Cidade/UF" under Case 1, and 13 here is the client-code barcode, which is
            ' 05 under Case 1.
            Case 0 'Pedido
                cboc1.Items.Add("01 Código do Pedido")
                cboc1.Items.Add("02 Data Pedido")
                cboc1.Items.Add("03 Nome do cliente")
                cboc1.Items.Add("04 Sexo cliente")
                cboc1.Items.Add("05 Idade cliente")
                cboc1.Items.Add("06 Posto Coleta")
                cboc1.Items.Add("07 Data Prevista Entrega")
                cboc1.Items.Add("08 Cód. Barras Código Pedido")
                cboc1.Items.Add("09 Descrição Exame")
                cboc1.Items.Add("10 Descrição Material")
                cboc1.Items.Add("11 QR Code")
                cboc1.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc1.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc1.Items.Add("14 Data Coleta")
                cboc1.Items.Add("15 Reponsável pela coleta")
                cboc1.Items.Add("16 Data de Nascimento Cliente")
                cboc1.Items.Add("17 Código Cliente (CIP)")
                cboc1.Items.Add("18 Seção")

                cboc2.Items.Add("01 Código do Pedido")
                cboc2.Items.Add("02 Data Pedido")
                cboc2.Items.Add("03 Nome do cliente")
                cboc2.Items.Add("04 Sexo cliente")
                cboc2.Items.Add("05 Idade cliente")
                cboc2.Items.Add("06 Posto Coleta")
                cboc2.Items.Add("07 Data Prevista Entrega")
                cboc2.Items.Add("08 Cód. Barras Código Pedido")
                cboc2.Items.Add("09 Descrição Exame")
                cboc2.Items.Add("10 Descrição Material")
                cboc2.Items.Add("11 QR Code")
                cboc2.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc2.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc2.Items.Add("14 Data Coleta")
                cboc2.Items.Add("15 Reponsável pela coleta")
                cboc2.Items.Add("16 Data de Nascimento Cliente")
                cboc2.Items.Add("17 Código Cliente (CIP)")
                cboc2.Items.Add("18 Seção")

                cboc3.Items.Add("01 Código do Pedido")
                cboc3.Items.Add("02 Data Pedido")
                cboc3.Items.Add("03 Nome do cliente")
                cboc3.Items.Add("04 Sexo cliente")
                cboc3.Items.Add("05 Idade cliente")
                cboc3.Items.Add("06 Posto Coleta")
                cboc3.Items.Add("07 Data Prevista Entrega")
                cboc3.Items.Add("08 Cód. Barras Código Pedido")
                cboc3.Items.Add("09 Descrição Exame")
                cboc3.Items.Add("10 Descrição Material")
                cboc3.Items.Add("11 QR Code")
                cboc3.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc3.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc3.Items.Add("14 Data Coleta")
                cboc3.Items.Add("15 Reponsável pela coleta")
                cboc3.Items.Add("16 Data de Nascimento Cliente")
                cboc3.Items.Add("17 Código Cliente (CIP)")
                cboc3.Items.Add("18 Seção")

                cboc4.Items.Add("01 Código do Pedido")
                cboc4.Items.Add("02 Data Pedido")
                cboc4.Items.Add("03 Nome do cliente")
                cboc4.Items.Add("04 Sexo cliente")
                cboc4.Items.Add("05 Idade cliente")
                cboc4.Items.Add("06 Posto Coleta")
                cboc4.Items.Add("07 Data Prevista Entrega")
                cboc4.Items.Add("08 Cód. Barras Código Pedido")
                cboc4.Items.Add("09 Descrição Exame")
                cboc4.Items.Add("10 Descrição Material")
                cboc4.Items.Add("11 QR Code")
                cboc4.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc4.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc4.Items.Add("14 Data Coleta")
                cboc4.Items.Add("15 Reponsável pela coleta")
                cboc4.Items.Add("16 Data de Nascimento Cliente")
                cboc4.Items.Add("17 Código Cliente (CIP)")
                cboc4.Items.Add("18 Seção")

                cboc5.Items.Add("01 Código do Pedido")
                cboc5.Items.Add("02 Data Pedido")
                cboc5.Items.Add("03 Nome do cliente")
                cboc5.Items.Add("04 Sexo cliente")
                cboc5.Items.Add("05 Idade cliente")
                cboc5.Items.Add("06 Posto Coleta")
                cboc5.Items.Add("07 Data Prevista Entrega")
                cboc5.Items.Add("08 Cód. Barras Código Pedido")
                cboc5.Items.Add("09 Descrição Exame")
                cboc5.Items.Add("10 Descrição Material")
                cboc5.Items.Add("11 QR Code")
                cboc5.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc5.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc5.Items.Add("14 Data Coleta")
                cboc5.Items.Add("15 Reponsável pela coleta")
                cboc5.Items.Add("16 Data de Nascimento Cliente")
                cboc5.Items.Add("17 Código Cliente (CIP)")
                cboc5.Items.Add("18 Seção")

                cboc6.Items.Add("01 Código do Pedido")
                cboc6.Items.Add("02 Data Pedido")
                cboc6.Items.Add("03 Nome do cliente")
                cboc6.Items.Add("04 Sexo cliente")
                cboc6.Items.Add("05 Idade cliente")
                ' The text of this item differs in letter case from the same item in the other
                ' five combos. Only its position, 6, is the same, so code that compares item text
                ' instead of the index would see two different values.
                cboc6.Items.Add("06 Posto coleta")
                cboc6.Items.Add("07 Data Prevista Entrega")
                cboc6.Items.Add("08 Cód. Barras Código Pedido")
                cboc6.Items.Add("09 Descrição Exame")
                cboc6.Items.Add("10 Descrição Material")
                cboc6.Items.Add("11 QR Code")
                cboc6.Items.Add("12 Tipo Sanguineo/Fator RH")
                cboc6.Items.Add("13 Cód. Barras Código Cliente (CIP)")
                cboc6.Items.Add("14 Data Coleta")
                cboc6.Items.Add("15 Reponsável pela coleta")
                cboc6.Items.Add("16 Data de Nascimento Cliente")
                cboc6.Items.Add("17 Código Cliente (CIP)")
                cboc6.Items.Add("18 Seção")

            ' For the client use, all six combos get the same 7 fields, numbered 01 to 07. Their
            ' positions and prefixes match in the same way as in Case 0.
            Case 1 'Cliente

                cboc1.Items.Add("01 Nome Cliente")
                cboc1.Items.Add("02 Logradouro e número")
                cboc1.Items.Add("03 Bairro, Cidade/UF")
                cboc1.Items.Add("04 CEP")
                cboc1.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc1.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc1.Items.Add("07 Código Cliente (CIP)")

                cboc2.Items.Add("01 Nome Cliente")
                cboc2.Items.Add("02 Logradouro e número")
                cboc2.Items.Add("03 Bairro, Cidade/UF")
                cboc2.Items.Add("04 CEP")
                cboc2.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc2.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc2.Items.Add("07 Código Cliente (CIP)")

                cboc3.Items.Add("01 Nome Cliente")
                cboc3.Items.Add("02 Logradouro e número")
                cboc3.Items.Add("03 Bairro, Cidade/UF")
                cboc3.Items.Add("04 CEP")
                cboc3.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc3.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc3.Items.Add("07 Código Cliente (CIP)")

                cboc4.Items.Add("01 Nome Cliente")
                cboc4.Items.Add("02 Logradouro e número")
                cboc4.Items.Add("03 Bairro, Cidade/UF")
                cboc4.Items.Add("04 CEP")
                cboc4.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc4.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc4.Items.Add("07 Código Cliente (CIP)")

                cboc5.Items.Add("01 Nome Cliente")
                cboc5.Items.Add("02 Logradouro e número")
                cboc5.Items.Add("03 Bairro, Cidade/UF")
                cboc5.Items.Add("04 CEP")
                cboc5.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc5.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc5.Items.Add("07 Código Cliente (CIP)")

                cboc6.Items.Add("01 Nome Cliente")
                cboc6.Items.Add("02 Logradouro e número")
                cboc6.Items.Add("03 Bairro, Cidade/UF")
                cboc6.Items.Add("04 CEP")
                cboc6.Items.Add("05 Cód. Barras Código Cliente (CIP)")
                cboc6.Items.Add("06 Tipo Sanguineo/Fator RH")
                cboc6.Items.Add("07 Código Cliente (CIP)")
        End Select
    End Sub

    ''' <summary>
    ''' On OK, the dialog's family name and size are copied into lblnf1 and msktf1. On Cancel, both
    ''' keep their old values. configBotao(1) runs in either case and rebuilds the button from
    ''' whatever is stored, so cancelling still refreshes the preview. The button caption is not set
    ''' here because configBotao sets it.
    ''' </summary>
    Private Sub btnfonte1_Click(sender As Object, e As EventArgs) Handles btnfonte1.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            lblnf1.Text = FontDialogX.Font.Name.ToString
            ' The Single size becomes text through an implicit conversion that uses the current
            ' culture. For example, 9.75 becomes "9.75", or "9,75" where the comma is the decimal
            ' separator. CSng in configBotao reads it back with the same culture, so the value
            ' round-trips on the same machine.
            msktf1.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(1)
    End Sub

    ''' <summary>
    ''' Builds the preview font for slot pBotao from the stored family name, the stored size and the
    ''' slot's bold checkbox. It then applies that font and caption to the matching btnfonte button.
    ''' Example for slot 3: lblnf3 "Arial", msktf3 "10" and chkbf3 checked give New Font("Arial",
    ''' 10, Bold), and btnfonte3 shows "Arial" in that font. If lblnf3 is empty or msktf3 is not
    ''' numeric, the button shows "Fonte 3" in Arial 8 regular. A pBotao outside 1 to 6 changes no
    ''' button and only resets fonteBotao.
    ''' </summary>
    Private Sub configBotao(pBotao As Integer)
        Dim vEstilo As FontStyle
        ' This is the fallback font for a slot with no usable name or size. It also clears the
        ' previous value, so fonteBotao always ends up holding the font built on the latest call,
        ' not one left from another slot.
        fonteBotao = New Font("Arial", 8)
        vEstilo = New FontStyle
        vEstilo = FontStyle.Regular

        Select Case pBotao
            Case 1
                ' The caption is reset first, so it falls back to "Fonte 1" unless a valid font
                ' replaces it below.
                btnfonte1.Text = "Fonte 1"

                ' This check guards the CSng conversion in the Font constructor. IsNumeric still
                ' accepts "0" or negative text, and the Font constructor throws ArgumentException
                ' for a size that is zero or less. Because And does not short-circuit, both
                ' conditions are always evaluated.
                If lblnf1.Text <> "" And IsNumeric(msktf1.Text) Then
                    ' Bold is the only style carried into the font. Italic, underline or strikeout
                    ' picked in the dialog is not stored in any control, so it is lost here.
                    If chkbf1.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If

                    ' If no installed family matches the name, GDI+ substitutes a default family.
                    ' In that case the caption set from fonteBotao.Name shows the substitute, not
                    ' the text in lblnf1.
                    fonteBotao = New Font(lblnf1.Text, CSng(msktf1.Text), vEstilo)
                    lblnf1.Text = lblnf1.Text
                    btnfonte1.Text = fonteBotao.Name
                End If

                ' This is outside the If, so the button always gets a font: either the one just
                ' built or the Arial 8 fallback.
                btnfonte1.Font = fonteBotao
            ' Cases 2 to 6 repeat the steps of Case 1 for their own controls: lblnf, msktf, chkbf
            ' and btnfonte with the same number. A change to one case must be made in all six to
            ' keep the slots consistent.
            Case 2
                btnfonte2.Text = "Fonte 2"
                If lblnf2.Text <> "" And IsNumeric(msktf2.Text) Then
                    If chkbf2.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If

                    fonteBotao = New Font(lblnf2.Text, CSng(msktf2.Text), vEstilo)
                    lblnf2.Text = lblnf2.Text
                    btnfonte2.Text = fonteBotao.Name
                End If
                btnfonte2.Font = fonteBotao
            Case 3
                btnfonte3.Text = "Fonte 3"
                If lblnf3.Text <> "" And IsNumeric(msktf3.Text) Then
                    If chkbf3.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If

                    fonteBotao = New Font(lblnf3.Text, CSng(msktf3.Text), vEstilo)
                    lblnf3.Text = lblnf3.Text
                    btnfonte3.Text = fonteBotao.Name
                End If
                btnfonte3.Font = fonteBotao
            Case 4
                btnfonte4.Text = "Fonte 4"
                If lblnf4.Text <> "" And IsNumeric(msktf4.Text) Then
                    If chkbf4.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If
                    fonteBotao = New Font(lblnf4.Text, CSng(msktf4.Text), vEstilo)
                    lblnf4.Text = lblnf4.Text
                    btnfonte4.Text = fonteBotao.Name
                End If
                btnfonte4.Font = fonteBotao
            Case 5
                btnfonte5.Text = "Fonte 5"
                If lblnf5.Text <> "" And IsNumeric(msktf5.Text) Then

                    If chkbf5.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If

                    fonteBotao = New Font(lblnf5.Text, CSng(msktf5.Text), vEstilo)
                    lblnf5.Text = lblnf5.Text
                    btnfonte5.Text = fonteBotao.Name
                End If
                btnfonte5.Font = fonteBotao
            Case 6
                btnfonte6.Text = "Fonte 6"
                If lblnf6.Text <> "" And IsNumeric(msktf6.Text) Then
                    If chkbf6.Checked = True Then
                        vEstilo = FontStyle.Bold
                    End If
                    fonteBotao = New Font(lblnf6.Text, CSng(msktf6.Text), vEstilo)
                    lblnf6.Text = lblnf6.Text
                    btnfonte6.Text = fonteBotao.Name
                End If
                btnfonte6.Font = fonteBotao
        End Select

    End Sub


    ''' <summary>
    ''' This follows the same flow as btnfonte1_Click. It also writes the family name into the
    ''' caption right away, but configBotao(2) then resets the caption to "Fonte 2" or to the
    ''' resolved font name.
    ''' </summary>
    Private Sub btnfonte2_Click(sender As Object, e As EventArgs) Handles btnfonte2.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            btnfonte2.Text = FontDialogX.Font.Name.ToString
            lblnf2.Text = FontDialogX.Font.Name.ToString
            ' This size text is the only size source configBotao reads for this slot. A value the
            ' mask of msktf2 cannot hold fails the IsNumeric test and leads to the fallback font.
            msktf2.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(2)
    End Sub

    ''' <summary>
    ''' Slot 3 uses the same dialog-then-configBotao order. The dialog must update lblnf3 and msktf3
    ''' first, or the preview is built from the old values.
    ''' </summary>
    Private Sub btnfonte3_Click(sender As Object, e As EventArgs) Handles btnfonte3.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            btnfonte3.Text = FontDialogX.Font.Name.ToString
            lblnf3.Text = FontDialogX.Font.Name.ToString
            msktf3.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(3)
    End Sub


    ''' <summary>
    ''' Slot 4 is handled the same way. FontDialogX is shared by all slots, so it opens with the
    ''' font last chosen for any slot, not this slot's stored font.
    ''' </summary>
    Private Sub btnfonte4_Click(sender As Object, e As EventArgs) Handles btnfonte4.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            btnfonte4.Text = FontDialogX.Font.Name.ToString
            lblnf4.Text = FontDialogX.Font.Name.ToString
            msktf4.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(4)
    End Sub

    ''' <summary>
    ''' Slot 5 is handled the same way. The bold state comes only from chkbf5 when configBotao runs,
    ''' not from the dialog.
    ''' </summary>
    Private Sub btnfonte5_Click(sender As Object, e As EventArgs) Handles btnfonte5.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            btnfonte5.Text = FontDialogX.Font.Name.ToString
            lblnf5.Text = FontDialogX.Font.Name.ToString
            msktf5.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(5)
    End Sub

    ''' <summary>
    ''' Slot 6 is handled the same way. Cancelling keeps lblnf6 and msktf6 and only refreshes the
    ''' preview.
    ''' </summary>
    Private Sub btnfonte6_Click(sender As Object, e As EventArgs) Handles btnfonte6.Click
        Dim result As DialogResult
        result = FontDialogX.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            btnfonte6.Text = FontDialogX.Font.Name.ToString
            lblnf6.Text = FontDialogX.Font.Name.ToString
            msktf6.Text = FontDialogX.Font.Size
        End If
        result = Windows.Forms.DialogResult.None
        configBotao(6)
    End Sub

    Private Sub txtdescricao_TextChanged(sender As Object, e As EventArgs) Handles txtdescricao.TextChanged

    End Sub

    ''' <summary>
    ''' Any change to strConexao made while this form was open is undone whenever the form closes,
    ''' whether by the user or by code. Other code that reads strConexao afterwards sees the value
    ''' held in strConexaoOriginal.
    ''' </summary>
    Private Sub frmEtiquetas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        strConexao = strConexaoOriginal
    End Sub

End Class
