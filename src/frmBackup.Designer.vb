<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtpasta = New System.Windows.Forms.TextBox()
        Me.btnPasta = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dgvBackups = New System.Windows.Forms.DataGridView()
        Me.cmdBackup = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.Text = "Pasta do backup:"
        Me.Label1.AutoSize = False
        Me.txtpasta.Name = "txtpasta"
        Me.txtpasta.Location = New System.Drawing.Point(150, 15)
        Me.txtpasta.Size = New System.Drawing.Size(300, 20)
        Me.txtpasta.Text = ""
        Me.btnPasta.Name = "btnPasta"
        Me.btnPasta.Location = New System.Drawing.Point(456, 13)
        Me.btnPasta.Size = New System.Drawing.Size(30, 24)
        Me.btnPasta.Text = "..."
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Location = New System.Drawing.Point(12, 45)
        Me.lblStatus.Size = New System.Drawing.Size(474, 34)
        Me.lblStatus.Text = ""
        Me.lblStatus.AutoSize = False
        Me.dgvBackups.Name = "dgvBackups"
        Me.dgvBackups.Location = New System.Drawing.Point(12, 85)
        Me.dgvBackups.Size = New System.Drawing.Size(474, 150)
        Me.dgvBackups.AllowUserToAddRows = False
        Me.dgvBackups.AllowUserToDeleteRows = False
        Me.dgvBackups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBackups.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvBackups.ReadOnly = True
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Location = New System.Drawing.Point(300, 243)
        Me.cmdBackup.Size = New System.Drawing.Size(94, 28)
        Me.cmdBackup.Text = "&Copiar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(400, 243)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtpasta)
        Me.Controls.Add(Me.btnPasta)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.dgvBackups)
        Me.Controls.Add(Me.cmdBackup)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(500, 283)
        Me.Name = "frmBackup"
        Me.Text = "Cópia de segurança"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpasta As System.Windows.Forms.TextBox
    Friend WithEvents btnPasta As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents dgvBackups As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBackup As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
