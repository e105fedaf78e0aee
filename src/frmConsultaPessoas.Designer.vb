<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConsultaPessoas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBusca = New System.Windows.Forms.TextBox()
        Me.Dgv1C = New System.Windows.Forms.DataGridView()
        Me.lblTabela = New System.Windows.Forms.Label()
        Me.lblTotRegistros = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        CType(Me.Dgv1C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nome"
        Me.TxtBusca.Location = New System.Drawing.Point(66, 12)
        Me.TxtBusca.Size = New System.Drawing.Size(440, 20)
        Me.TxtBusca.Name = "TxtBusca"
        Me.TxtBusca.TabIndex = 0
        Me.Dgv1C.Location = New System.Drawing.Point(12, 40)
        Me.Dgv1C.Size = New System.Drawing.Size(560, 320)
        Me.Dgv1C.Name = "Dgv1C"
        Me.Dgv1C.AllowUserToAddRows = False
        Me.Dgv1C.AllowUserToDeleteRows = False
        Me.Dgv1C.ReadOnly = True
        Me.Dgv1C.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1C.MultiSelect = False
        Me.Dgv1C.TabIndex = 1
        Me.lblTabela.Location = New System.Drawing.Point(512, 15)
        Me.lblTabela.Size = New System.Drawing.Size(60, 20)
        Me.lblTabela.Name = "lblTabela"
        Me.lblTabela.Visible = False
        Me.lblTotRegistros.Location = New System.Drawing.Point(12, 370)
        Me.lblTotRegistros.Size = New System.Drawing.Size(200, 20)
        Me.lblTotRegistros.Name = "lblTotRegistros"
        Me.cmdOk.Location = New System.Drawing.Point(416, 366)
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Text = "OK"
        Me.cmdOk.TabIndex = 2
        Me.btnSair.Location = New System.Drawing.Point(497, 366)
        Me.btnSair.Size = New System.Drawing.Size(75, 25)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.TabIndex = 3
        Me.ClientSize = New System.Drawing.Size(584, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtBusca)
        Me.Controls.Add(Me.Dgv1C)
        Me.Controls.Add(Me.lblTabela)
        Me.Controls.Add(Me.lblTotRegistros)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.btnSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsultaPessoas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pesquisa"
        CType(Me.Dgv1C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtBusca As System.Windows.Forms.TextBox
    Friend WithEvents Dgv1C As System.Windows.Forms.DataGridView
    Friend WithEvents lblTabela As System.Windows.Forms.Label
    Friend WithEvents lblTotRegistros As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
