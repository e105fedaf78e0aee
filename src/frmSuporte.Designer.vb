<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSuporte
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
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txttelefone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtassunto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmensagem = New System.Windows.Forms.TextBox()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.Text = "Nome:"
        Me.Label1.AutoSize = False
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Location = New System.Drawing.Point(150, 15)
        Me.txtnome.Size = New System.Drawing.Size(360, 20)
        Me.txtnome.Text = ""
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Size = New System.Drawing.Size(132, 17)
        Me.Label2.Text = "E-mail para retorno:"
        Me.Label2.AutoSize = False
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Location = New System.Drawing.Point(150, 43)
        Me.txtemail.Size = New System.Drawing.Size(360, 20)
        Me.txtemail.Text = ""
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Telefone:"
        Me.Label3.AutoSize = False
        Me.txttelefone.Name = "txttelefone"
        Me.txttelefone.Location = New System.Drawing.Point(150, 71)
        Me.txttelefone.Size = New System.Drawing.Size(200, 20)
        Me.txttelefone.Text = ""
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Size = New System.Drawing.Size(132, 17)
        Me.Label4.Text = "Assunto:"
        Me.Label4.AutoSize = False
        Me.txtassunto.Name = "txtassunto"
        Me.txtassunto.Location = New System.Drawing.Point(150, 99)
        Me.txtassunto.Size = New System.Drawing.Size(360, 20)
        Me.txtassunto.Text = ""
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 130)
        Me.Label5.Size = New System.Drawing.Size(130, 17)
        Me.Label5.Text = "Descrição:"
        Me.Label5.AutoSize = False
        Me.txtmensagem.Name = "txtmensagem"
        Me.txtmensagem.Location = New System.Drawing.Point(150, 127)
        Me.txtmensagem.Size = New System.Drawing.Size(360, 150)
        Me.txtmensagem.Text = ""
        Me.txtmensagem.Multiline = True
        Me.txtmensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Location = New System.Drawing.Point(330, 285)
        Me.cmdEnviar.Size = New System.Drawing.Size(86, 28)
        Me.cmdEnviar.Text = "&Enviar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(424, 285)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txttelefone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtassunto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtmensagem)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(525, 325)
        Me.Name = "frmSuporte"
        Me.Text = "Solicitação de suporte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnome As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txttelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtassunto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmensagem As System.Windows.Forms.TextBox
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
