''' <summary>
''' Offers port names COM0 to COM25, preselects the port stored in parameter record 1, and on
''' connect copies the chosen text into vPortaModemSMS before closing.
''' </summary>
Public Class frmPortaModem
    Private Sub FrmPortaModem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        txtPorta.Items.Clear()
        ' The upper bound is inclusive, so 26 entries are added.
        For i As Integer = 0 To 25
            txtPorta.Items.Add("COM" & i.ToString)
        Next
        Dim clnParam As New clnParametros
        clnParam.Buscar("idparametro", 1)

        ' The match is exact text, so if no entry equals the stored port, nothing is preselected.
        For i As Integer = 0 To txtPorta.Items.Count - 1
            If txtPorta.Items(i).ToString = clnParam.portasms Then txtPorta.SelectedIndex = i : Exit For
        Next
    End Sub

    Private Sub BtnConectar_Click(sender As Object, e As EventArgs) Handles btnConectar.Click
        vPortaModemSMS = txtPorta.Text
        Me.Close()
    End Sub
End Class
