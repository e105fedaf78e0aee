<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaLog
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.dgvLog = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvLogRegistro = New System.Windows.Forms.DataGridView()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Location = New System.Drawing.Point(12, 10)
        Me.lblTitulo.Size = New System.Drawing.Size(760, 17)
        Me.lblTitulo.Text = "Auditoria"
        Me.lblTitulo.AutoSize = False
        Me.dgvLog.Name = "dgvLog"
        Me.dgvLog.Location = New System.Drawing.Point(12, 32)
        Me.dgvLog.Size = New System.Drawing.Size(760, 260)
        Me.dgvLog.AllowUserToAddRows = False
        Me.dgvLog.AllowUserToDeleteRows = False
        Me.dgvLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLog.ReadOnly = True
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 298)
        Me.Label1.Size = New System.Drawing.Size(300, 17)
        Me.Label1.Text = "Dados alterados no registro selecionado:"
        Me.Label1.AutoSize = False
        Me.dgvLogRegistro.Name = "dgvLogRegistro"
        Me.dgvLogRegistro.Location = New System.Drawing.Point(12, 318)
        Me.dgvLogRegistro.Size = New System.Drawing.Size(760, 150)
        Me.dgvLogRegistro.AllowUserToAddRows = False
        Me.dgvLogRegistro.AllowUserToDeleteRows = False
        Me.dgvLogRegistro.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLogRegistro.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLogRegistro.ReadOnly = True
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(686, 476)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.dgvLog)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvLogRegistro)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(784, 514)
        Me.Name = "frmConsultaLog"
        Me.Text = "Consulta de auditoria (log)"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents dgvLog As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvLogRegistro As System.Windows.Forms.DataGridView
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
