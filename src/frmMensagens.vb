''' <summary>
''' Form whose Button1 click handler closes the form itself.
''' </summary>
Public Class frmMensagens

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
