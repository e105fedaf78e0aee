<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformaPgto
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
        Me.txtnomerazao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbllicenca = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblvalidade = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboformapagamento = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mskdatapagamento = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskvalor = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtobservacao = New System.Windows.Forms.TextBox()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.Text = "Nome/razão social:"
        Me.Label1.AutoSize = False
        Me.txtnomerazao.Name = "txtnomerazao"
        Me.txtnomerazao.Location = New System.Drawing.Point(150, 15)
        Me.txtnomerazao.Size = New System.Drawing.Size(360, 20)
        Me.txtnomerazao.Text = ""
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Size = New System.Drawing.Size(132, 17)
        Me.Label2.Text = "Chave atual:"
        Me.Label2.AutoSize = False
        Me.lbllicenca.Name = "lbllicenca"
        Me.lbllicenca.Location = New System.Drawing.Point(150, 43)
        Me.lbllicenca.Size = New System.Drawing.Size(360, 20)
        Me.lbllicenca.Text = ""
        Me.lbllicenca.AutoSize = False
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Validade:"
        Me.Label3.AutoSize = False
        Me.lblvalidade.Name = "lblvalidade"
        Me.lblvalidade.Location = New System.Drawing.Point(150, 71)
        Me.lblvalidade.Size = New System.Drawing.Size(150, 20)
        Me.lblvalidade.Text = ""
        Me.lblvalidade.AutoSize = False
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Size = New System.Drawing.Size(132, 17)
        Me.Label4.Text = "Forma de pagamento:"
        Me.Label4.AutoSize = False
        Me.cboformapagamento.Name = "cboformapagamento"
        Me.cboformapagamento.Location = New System.Drawing.Point(150, 99)
        Me.cboformapagamento.Size = New System.Drawing.Size(200, 20)
        Me.cboformapagamento.Text = ""
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 130)
        Me.Label5.Size = New System.Drawing.Size(132, 17)
        Me.Label5.Text = "Data do pagamento:"
        Me.Label5.AutoSize = False
        Me.mskdatapagamento.Name = "mskdatapagamento"
        Me.mskdatapagamento.Location = New System.Drawing.Point(150, 127)
        Me.mskdatapagamento.Size = New System.Drawing.Size(100, 20)
        Me.mskdatapagamento.Text = ""
        Me.mskdatapagamento.Mask = "00/00/0000"
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(12, 158)
        Me.Label6.Size = New System.Drawing.Size(132, 17)
        Me.Label6.Text = "Valor pago:"
        Me.Label6.AutoSize = False
        Me.mskvalor.Name = "mskvalor"
        Me.mskvalor.Location = New System.Drawing.Point(150, 155)
        Me.mskvalor.Size = New System.Drawing.Size(100, 20)
        Me.mskvalor.Text = ""
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(12, 186)
        Me.Label7.Size = New System.Drawing.Size(130, 17)
        Me.Label7.Text = "Observação:"
        Me.Label7.AutoSize = False
        Me.txtobservacao.Name = "txtobservacao"
        Me.txtobservacao.Location = New System.Drawing.Point(150, 183)
        Me.txtobservacao.Size = New System.Drawing.Size(360, 70)
        Me.txtobservacao.Text = ""
        Me.txtobservacao.Multiline = True
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Location = New System.Drawing.Point(330, 262)
        Me.cmdEnviar.Size = New System.Drawing.Size(86, 28)
        Me.cmdEnviar.Text = "&Enviar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(424, 262)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnomerazao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbllicenca)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblvalidade)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboformapagamento)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mskdatapagamento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.mskvalor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtobservacao)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(525, 302)
        Me.Name = "frmInformaPgto"
        Me.Text = "Informar pagamento da licença"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnomerazao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbllicenca As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblvalidade As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboformapagamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mskdatapagamento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mskvalor As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtobservacao As System.Windows.Forms.TextBox
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
