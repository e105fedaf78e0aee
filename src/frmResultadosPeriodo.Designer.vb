<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmResultadosPeriodo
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpdata1 = New System.Windows.Forms.DateTimePicker()
        Me.dtpdata2 = New System.Windows.Forms.DateTimePicker()
        Me.chkOpcao = New System.Windows.Forms.CheckBox()
        Me.btnPesquisar = New System.Windows.Forms.Button()
        Me.dgvLaudos = New System.Windows.Forms.DataGridView()
        Me.btnAcao = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.lblidpedido = New System.Windows.Forms.Label()
        CType(Me.dgvLaudos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Liberados de"
        '
        'dtpdata1
        '
        Me.dtpdata1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdata1.Location = New System.Drawing.Point(90, 12)
        Me.dtpdata1.Name = "dtpdata1"
        Me.dtpdata1.Size = New System.Drawing.Size(100, 20)
        Me.dtpdata1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "até"
        '
        'dtpdata2
        '
        Me.dtpdata2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdata2.Location = New System.Drawing.Point(226, 12)
        Me.dtpdata2.Name = "dtpdata2"
        Me.dtpdata2.Size = New System.Drawing.Size(100, 20)
        Me.dtpdata2.TabIndex = 1
        '
        'chkOpcao
        '
        Me.chkOpcao.AutoSize = True
        Me.chkOpcao.Checked = True
        Me.chkOpcao.Location = New System.Drawing.Point(340, 14)
        Me.chkOpcao.Name = "chkOpcao"
        Me.chkOpcao.TabIndex = 2
        Me.chkOpcao.UseVisualStyleBackColor = True
        '
        'btnPesquisar
        '
        Me.btnPesquisar.Location = New System.Drawing.Point(600, 8)
        Me.btnPesquisar.Name = "btnPesquisar"
        Me.btnPesquisar.Size = New System.Drawing.Size(86, 28)
        Me.btnPesquisar.TabIndex = 3
        Me.btnPesquisar.Text = "&Pesquisar"
        Me.btnPesquisar.UseVisualStyleBackColor = True
        '
        'dgvLaudos
        '
        Me.dgvLaudos.AllowUserToAddRows = False
        Me.dgvLaudos.AllowUserToDeleteRows = False
        Me.dgvLaudos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLaudos.Location = New System.Drawing.Point(12, 44)
        Me.dgvLaudos.MultiSelect = False
        Me.dgvLaudos.Name = "dgvLaudos"
        Me.dgvLaudos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLaudos.Size = New System.Drawing.Size(766, 330)
        Me.dgvLaudos.TabIndex = 4
        '
        'btnAcao
        '
        Me.btnAcao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcao.Location = New System.Drawing.Point(598, 382)
        Me.btnAcao.Name = "btnAcao"
        Me.btnAcao.Size = New System.Drawing.Size(86, 30)
        Me.btnAcao.TabIndex = 5
        Me.btnAcao.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.Location = New System.Drawing.Point(692, 382)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(86, 30)
        Me.btnSair.TabIndex = 6
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'lblidexamelaudo
        '
        Me.lblidexamelaudo.AutoSize = True
        Me.lblidexamelaudo.Location = New System.Drawing.Point(12, 390)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.Visible = False
        '
        'lblidpedido
        '
        Me.lblidpedido.AutoSize = True
        Me.lblidpedido.Location = New System.Drawing.Point(80, 390)
        Me.lblidpedido.Name = "lblidpedido"
        Me.lblidpedido.Visible = False
        '
        'frmResultadosPeriodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 424)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpdata1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpdata2)
        Me.Controls.Add(Me.chkOpcao)
        Me.Controls.Add(Me.btnPesquisar)
        Me.Controls.Add(Me.dgvLaudos)
        Me.Controls.Add(Me.btnAcao)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.lblidexamelaudo)
        Me.Controls.Add(Me.lblidpedido)
        Me.Name = "frmResultadosPeriodo"
        CType(Me.dgvLaudos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpdata1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpdata2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkOpcao As System.Windows.Forms.CheckBox
    Friend WithEvents btnPesquisar As System.Windows.Forms.Button
    Friend WithEvents dgvLaudos As System.Windows.Forms.DataGridView
    Friend WithEvents btnAcao As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblidexamelaudo As System.Windows.Forms.Label
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
End Class
