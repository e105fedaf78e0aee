<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmColeta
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
        Me.lblDescExame = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboidmaterial = New System.Windows.Forms.ComboBox()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpdatacoleta = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mskhorariocoleta = New System.Windows.Forms.MaskedTextBox()
        Me.chkmaterialpendente = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboidfuncionariocoleta = New System.Windows.Forms.ComboBox()
        Me.lblidfuncionariocoleta = New System.Windows.Forms.Label()
        Me.lblidpedido = New System.Windows.Forms.Label()
        Me.lblidpedidoexame = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudo = New System.Windows.Forms.Label()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.cmdGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Exame"
        Me.lblDescExame.Location = New System.Drawing.Point(105, 12)
        Me.lblDescExame.Size = New System.Drawing.Size(400, 20)
        Me.lblDescExame.Name = "lblDescExame"
        Me.lblDescExame.TabIndex = 1
        Me.lblDescExame.Text = ""
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Material"
        Me.cboidmaterial.Location = New System.Drawing.Point(105, 40)
        Me.cboidmaterial.Size = New System.Drawing.Size(300, 21)
        Me.cboidmaterial.Name = "cboidmaterial"
        Me.cboidmaterial.TabIndex = 3
        Me.lblidmaterial.Location = New System.Drawing.Point(410, 42)
        Me.lblidmaterial.Size = New System.Drawing.Size(50, 20)
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.TabIndex = 4
        Me.lblidmaterial.Text = ""
        Me.lblidmaterial.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data da coleta"
        Me.dtpdatacoleta.Location = New System.Drawing.Point(105, 70)
        Me.dtpdatacoleta.Size = New System.Drawing.Size(110, 20)
        Me.dtpdatacoleta.Name = "dtpdatacoleta"
        Me.dtpdatacoleta.TabIndex = 6
        Me.dtpdatacoleta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Label4.Location = New System.Drawing.Point(225, 72)
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Horário"
        Me.mskhorariocoleta.Location = New System.Drawing.Point(280, 70)
        Me.mskhorariocoleta.Size = New System.Drawing.Size(60, 20)
        Me.mskhorariocoleta.Name = "mskhorariocoleta"
        Me.mskhorariocoleta.TabIndex = 8
        Me.mskhorariocoleta.Mask = "00:00"
        Me.chkmaterialpendente.Location = New System.Drawing.Point(350, 70)
        Me.chkmaterialpendente.Size = New System.Drawing.Size(150, 20)
        Me.chkmaterialpendente.Name = "chkmaterialpendente"
        Me.chkmaterialpendente.TabIndex = 9
        Me.chkmaterialpendente.Text = "Material pendente"
        Me.Label5.Location = New System.Drawing.Point(12, 102)
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Coletado por"
        Me.cboidfuncionariocoleta.Location = New System.Drawing.Point(105, 100)
        Me.cboidfuncionariocoleta.Size = New System.Drawing.Size(300, 21)
        Me.cboidfuncionariocoleta.Name = "cboidfuncionariocoleta"
        Me.cboidfuncionariocoleta.TabIndex = 11
        Me.lblidfuncionariocoleta.Location = New System.Drawing.Point(410, 102)
        Me.lblidfuncionariocoleta.Size = New System.Drawing.Size(50, 20)
        Me.lblidfuncionariocoleta.Name = "lblidfuncionariocoleta"
        Me.lblidfuncionariocoleta.TabIndex = 12
        Me.lblidfuncionariocoleta.Text = ""
        Me.lblidfuncionariocoleta.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedido.Location = New System.Drawing.Point(12, 140)
        Me.lblidpedido.Size = New System.Drawing.Size(50, 20)
        Me.lblidpedido.Name = "lblidpedido"
        Me.lblidpedido.TabIndex = 13
        Me.lblidpedido.Text = ""
        Me.lblidpedido.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedidoexame.Location = New System.Drawing.Point(65, 140)
        Me.lblidpedidoexame.Size = New System.Drawing.Size(50, 20)
        Me.lblidpedidoexame.Name = "lblidpedidoexame"
        Me.lblidpedidoexame.TabIndex = 14
        Me.lblidpedidoexame.Text = ""
        Me.lblidpedidoexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedidoexamelaudo.Location = New System.Drawing.Point(118, 140)
        Me.lblidpedidoexamelaudo.Size = New System.Drawing.Size(50, 20)
        Me.lblidpedidoexamelaudo.Name = "lblidpedidoexamelaudo"
        Me.lblidpedidoexamelaudo.TabIndex = 15
        Me.lblidpedidoexamelaudo.Text = ""
        Me.lblidpedidoexamelaudo.ForeColor = System.Drawing.Color.Gray
        Me.lblidexame.Location = New System.Drawing.Point(171, 140)
        Me.lblidexame.Size = New System.Drawing.Size(50, 20)
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.TabIndex = 16
        Me.lblidexame.Text = ""
        Me.lblidexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidexamelaudo.Location = New System.Drawing.Point(224, 140)
        Me.lblidexamelaudo.Size = New System.Drawing.Size(50, 20)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.TabIndex = 17
        Me.lblidexamelaudo.Text = ""
        Me.lblidexamelaudo.ForeColor = System.Drawing.Color.Gray
        Me.lblidcliente.Location = New System.Drawing.Point(277, 140)
        Me.lblidcliente.Size = New System.Drawing.Size(50, 20)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.TabIndex = 18
        Me.lblidcliente.Text = ""
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.cmdGravar.Location = New System.Drawing.Point(330, 190)
        Me.cmdGravar.Size = New System.Drawing.Size(85, 27)
        Me.cmdGravar.Name = "cmdGravar"
        Me.cmdGravar.TabIndex = 19
        Me.cmdGravar.Text = "Gravar"
        Me.btnSair.Location = New System.Drawing.Point(421, 190)
        Me.btnSair.Size = New System.Drawing.Size(85, 27)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.TabIndex = 20
        Me.btnSair.Text = "Sair"
        Me.ClientSize = New System.Drawing.Size(520, 230)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDescExame)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboidmaterial)
        Me.Controls.Add(Me.lblidmaterial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpdatacoleta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskhorariocoleta)
        Me.Controls.Add(Me.chkmaterialpendente)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboidfuncionariocoleta)
        Me.Controls.Add(Me.lblidfuncionariocoleta)
        Me.Controls.Add(Me.lblidpedido)
        Me.Controls.Add(Me.lblidpedidoexame)
        Me.Controls.Add(Me.lblidpedidoexamelaudo)
        Me.Controls.Add(Me.lblidexame)
        Me.Controls.Add(Me.lblidexamelaudo)
        Me.Controls.Add(Me.lblidcliente)
        Me.Controls.Add(Me.cmdGravar)
        Me.Controls.Add(Me.btnSair)
        Me.KeyPreview = True
        Me.Name = "frmColeta"
        Me.Text = "Coleta"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDescExame As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboidmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents lblidmaterial As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpdatacoleta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskhorariocoleta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkmaterialpendente As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboidfuncionariocoleta As System.Windows.Forms.ComboBox
    Friend WithEvents lblidfuncionariocoleta As System.Windows.Forms.Label
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
    Friend WithEvents lblidpedidoexame As System.Windows.Forms.Label
    Friend WithEvents lblidpedidoexamelaudo As System.Windows.Forms.Label
    Friend WithEvents lblidexame As System.Windows.Forms.Label
    Friend WithEvents lblidexamelaudo As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents cmdGravar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
