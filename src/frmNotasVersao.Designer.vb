<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotasVersao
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
        Me.rtbNotas = New System.Windows.Forms.RichTextBox()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.rtbNotas.Name = "rtbNotas"
        Me.rtbNotas.Location = New System.Drawing.Point(12, 12)
        Me.rtbNotas.Size = New System.Drawing.Size(560, 330)
        Me.rtbNotas.ReadOnly = True
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(486, 350)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.rtbNotas)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(584, 390)
        Me.Name = "frmNotasVersao"
        Me.Text = "Notas de versão"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rtbNotas As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
