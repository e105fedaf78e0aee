' Event handlers for a parameters form. The access button reads the index chosen in cboAcesso and
' brings forward the matching page of TabControl1, plus pages in TabControl2 to TabControl5.
' Paired numeric masked fields are handled in three steps: apagaValorZero and a select-all when
' focus arrives, FormataNum on each key release, and geraValorZero plus two-decimal formatting
' when focus leaves. Other handlers enable protocol fields, show the company-id field for one
' storage method, and save the veterinary default to user settings.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient
Imports Npgsql

Partial Public Class frmParametros
    Inherits System.Windows.Forms.Form

    Private Sub btnAcesso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcesso.Click
        ' Indices 0 to 10 each map to one destination. Any other index, including -1 when nothing
        ' is selected, leaves the tabs unchanged. Each case sets the TabControl1 page first and
        ' then the inner tab controls.
        Select Case cboAcesso.SelectedIndex
            Case 0
                Me.TabControl1.SelectedTab = Me.TabPage1

            Case 1
                Me.TabControl1.SelectedTab = Me.TabPage2
                ' Only index 1 also moves keyboard focus, to mskmultapadrao.
                Me.mskmultapadrao.Focus()

            Case 2
                Me.TabControl1.SelectedTab = Me.TabPage2
                Me.TabControl2.SelectedTab = Me.TabPage5

            Case 3
                Me.TabControl1.SelectedTab = Me.TabPage2
                Me.TabControl2.SelectedTab = Me.TabPage8

            Case 4
                Me.TabControl1.SelectedTab = Me.TabPage3
                Me.TabControl3.SelectedTab = Me.TabPage7

            Case 5
                Me.TabControl1.SelectedTab = Me.TabPage3
                Me.TabControl3.SelectedTab = Me.TabPage7
                Me.TabControl4.SelectedTab = Me.TabPage10

            Case 6
                Me.TabControl1.SelectedTab = Me.TabPage3
                Me.TabControl3.SelectedTab = Me.TabPage7
                Me.TabControl4.SelectedTab = Me.TabPage11

            Case 7
                Me.TabControl1.SelectedTab = Me.TabPage3
                Me.TabControl3.SelectedTab = Me.TabPage7
                Me.TabControl4.SelectedTab = Me.TabPage12

            Case 8
                Me.TabControl1.SelectedTab = Me.TabPage6
                Me.TabControl5.SelectedTab = Me.TabPage13

            Case 9
                Me.TabControl1.SelectedTab = Me.TabPage6
                Me.TabControl5.SelectedTab = Me.TabPage14

            Case 10
                Me.TabControl1.SelectedTab = Me.TabPage15
        End Select
    End Sub

    Private Sub txtpastaexportacao_TextChanged(sender As Object, e As EventArgs) Handles txtpastaexportacao.TextChanged

    End Sub

    Private Sub msklinhalocalizacaopaciente_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msklinhalocalizacaopaciente.MaskInputRejected

    End Sub


    Private Sub msklinhanumeroquarto_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msklinhanumeroquarto.MaskInputRejected

    End Sub

    Private Sub msklinhanumeroquarto_GotFocus(sender As Object, e As EventArgs) Handles msklinhanumeroquarto.GotFocus
        Call apagaValorZero(msklinhanumeroquarto)
        msklinhanumeroquarto.SelectAll()
        ' The highlight color is set by the GotFocus handler and replaced with vCorPadraoCampo in
        ' the LostFocus handler.
        msklinhanumeroquarto.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub msklinhanumeroquarto_LostFocus(sender As Object, e As EventArgs) Handles msklinhanumeroquarto.LostFocus
        Call geraValorZero(msklinhanumeroquarto)
        ' geraValorZero runs before FormatNumber, which turns the text into a number with two
        ' decimals. For example, "5" becomes "5.00", or "5,00" under a culture that uses a comma
        ' for decimals.
        msklinhanumeroquarto.Text = FormatNumber(msklinhanumeroquarto.Text, 2)
        msklinhanumeroquarto.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskcolunanumeroquarto_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskcolunanumeroquarto.MaskInputRejected

    End Sub

    Private Sub mskcolunanumeroquarto_GotFocus(sender As Object, e As EventArgs) Handles mskcolunanumeroquarto.GotFocus
        Call apagaValorZero(mskcolunanumeroquarto)
        mskcolunanumeroquarto.SelectAll()
        mskcolunanumeroquarto.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskcolunanumeroquarto_LostFocus(sender As Object, e As EventArgs) Handles mskcolunanumeroquarto.LostFocus
        Call geraValorZero(mskcolunanumeroquarto)
        mskcolunanumeroquarto.Text = FormatNumber(mskcolunanumeroquarto.Text, 2)
        mskcolunanumeroquarto.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskcolunanumeroquarto_KeyUp(sender As Object, e As KeyEventArgs) Handles mskcolunanumeroquarto.KeyUp
        ' Tab is ignored, so moving focus into the field does not rewrite its text.
        If e.KeyCode = Keys.Tab Then Return
        mskcolunanumeroquarto.Text = FormataNum(mskcolunanumeroquarto, 12, e, 2).ToString
        ' Rewriting Text resets the caret. Moving it to the end lets typing continue after the
        ' reformatted value.
        mskcolunanumeroquarto.SelectionStart = Len(mskcolunanumeroquarto.Text)
    End Sub

    Private Sub mskcolunadata_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskcolunadata.MaskInputRejected

    End Sub

    Private Sub mskcolunalocalizacaopaciente_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskcolunalocalizacaopaciente.MaskInputRejected

    End Sub

    Private Sub msklinhanumeroquarto_KeyUp(sender As Object, e As KeyEventArgs) Handles msklinhanumeroquarto.KeyUp
        ' Same as the column field: Tab is skipped, then FormataNum's result replaces the text,
        ' with the same arguments 12 and 2.
        If e.KeyCode = Keys.Tab Then Return
        msklinhanumeroquarto.Text = FormataNum(msklinhanumeroquarto, 12, e, 2).ToString
        msklinhanumeroquarto.SelectionStart = Len(msklinhanumeroquarto.Text)
    End Sub

    Private Sub chkusarprotocolo_CheckedChanged(sender As Object, e As EventArgs) Handles chkusarprotocolo.CheckedChanged
        Me.msklinhaprotocolo.Enabled = chkusarprotocolo.Checked
        Me.mskcolunaprotocolo.Enabled = chkusarprotocolo.Checked
    End Sub

    Private Sub cboMetodoarmazenamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMetodoarmazenamento.SelectedIndexChanged
        ' Only storage method index 2 shows the company-id label and field.
        Label180.Visible = (cboMetodoarmazenamento.SelectedIndex = 2)
        txtIdempresa.Visible = (cboMetodoarmazenamento.SelectedIndex = 2)

        ' The default caption is restored first, so moving away from index 2 undoes the
        ' "(importação)" caption.
        Label85.Text = "Servidor FTP:"
        If cboMetodoarmazenamento.SelectedIndex = 2 Then
            Label85.Text = "Servidor FTP (importação):"
        End If
    End Sub

    Private Sub txtIdempresa_TextChanged(sender As Object, e As EventArgs) Handles txtIdempresa.TextChanged

    End Sub

    Private Sub txtIdempresa_LostFocus(sender As Object, e As EventArgs) Handles txtIdempresa.LostFocus
        ' Any text IsNumeric rejects, including an empty field, becomes "0" when focus leaves.
        If Not IsNumeric(txtIdempresa.Text) Then
            txtIdempresa.Text = "0"
        End If
    End Sub

    Private Sub chkvet_CheckedChanged(sender As Object, e As EventArgs) Handles chkvet.CheckedChanged
        Try
            ' Settings are written and saved only when the checkbox differs from the stored
            ' padraovet. Setting the box to its current value therefore does no disk write.
            If chkvet.Checked <> My.MySettings.Default.padraovet Then
                My.MySettings.Default.padraovet = chkvet.Checked
                My.Settings.Save()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
