<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvisoNovoUsuario
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtbAviso = New System.Windows.Forms.RichTextBox()
        Me.chkLido = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.rtbAviso.Name = "rtbAviso"
        Me.rtbAviso.Location = New System.Drawing.Point(12, 12)
        Me.rtbAviso.Size = New System.Drawing.Size(496, 220)
        Me.rtbAviso.ReadOnly = True
        Me.chkLido.Name = "chkLido"
        Me.chkLido.Location = New System.Drawing.Point(12, 240)
        Me.chkLido.Size = New System.Drawing.Size(300, 20)
        Me.chkLido.Text = "Li e entendi as orientações"
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Location = New System.Drawing.Point(420, 236)
        Me.cmdOk.Size = New System.Drawing.Size(86, 28)
        Me.cmdOk.Text = "&OK"
        Me.Controls.Add(Me.rtbAviso)
        Me.Controls.Add(Me.chkLido)
        Me.Controls.Add(Me.cmdOk)
        Me.ClientSize = New System.Drawing.Size(520, 275)
        Me.Name = "frmAvisoNovoUsuario"
        Me.Text = "Bem-vindo ao sistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rtbAviso As System.Windows.Forms.RichTextBox
    Friend WithEvents chkLido As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
