<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistro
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
        Me.txtversaosistema = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbllicenca = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblvalidade = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblqtdsw = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtchaveproduto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdRegistrar = New System.Windows.Forms.Button()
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
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Size = New System.Drawing.Size(132, 17)
        Me.Label2.Text = "Versão do sistema:"
        Me.Label2.AutoSize = False
        Me.txtversaosistema.Name = "txtversaosistema"
        Me.txtversaosistema.Location = New System.Drawing.Point(150, 45)
        Me.txtversaosistema.Size = New System.Drawing.Size(120, 20)
        Me.txtversaosistema.Text = ""
        Me.txtversaosistema.ReadOnly = True
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Chave atual:"
        Me.Label3.AutoSize = False
        Me.lbllicenca.Name = "lbllicenca"
        Me.lbllicenca.Location = New System.Drawing.Point(150, 75)
        Me.lbllicenca.Size = New System.Drawing.Size(360, 20)
        Me.lbllicenca.Text = ""
        Me.lbllicenca.AutoSize = False
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 103)
        Me.Label4.Size = New System.Drawing.Size(132, 17)
        Me.Label4.Text = "Validade:"
        Me.Label4.AutoSize = False
        Me.lblvalidade.Name = "lblvalidade"
        Me.lblvalidade.Location = New System.Drawing.Point(150, 100)
        Me.lblvalidade.Size = New System.Drawing.Size(120, 20)
        Me.lblvalidade.Text = ""
        Me.lblvalidade.AutoSize = False
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 128)
        Me.Label5.Size = New System.Drawing.Size(132, 17)
        Me.Label5.Text = "Estações:"
        Me.Label5.AutoSize = False
        Me.lblqtdsw.Name = "lblqtdsw"
        Me.lblqtdsw.Location = New System.Drawing.Point(150, 125)
        Me.lblqtdsw.Size = New System.Drawing.Size(120, 20)
        Me.lblqtdsw.Text = ""
        Me.lblqtdsw.AutoSize = False
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(12, 158)
        Me.Label6.Size = New System.Drawing.Size(132, 17)
        Me.Label6.Text = "Nova chave:"
        Me.Label6.AutoSize = False
        Me.txtchaveproduto.Name = "txtchaveproduto"
        Me.txtchaveproduto.Location = New System.Drawing.Point(150, 155)
        Me.txtchaveproduto.Size = New System.Drawing.Size(360, 20)
        Me.txtchaveproduto.Text = ""
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(12, 185)
        Me.Label7.Size = New System.Drawing.Size(500, 34)
        Me.Label7.Text = "Para obter a chave de registro entre em contato com: contato@example.com"
        Me.Label7.AutoSize = False
        Me.cmdRegistrar.Name = "cmdRegistrar"
        Me.cmdRegistrar.Location = New System.Drawing.Point(150, 225)
        Me.cmdRegistrar.Size = New System.Drawing.Size(100, 28)
        Me.cmdRegistrar.Text = "&Registrar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(258, 225)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnomerazao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtversaosistema)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbllicenca)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblvalidade)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblqtdsw)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtchaveproduto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdRegistrar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(530, 265)
        Me.Name = "frmRegistro"
        Me.Text = "Registro do sistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnomerazao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtversaosistema As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbllicenca As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblvalidade As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblqtdsw As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtchaveproduto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdRegistrar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
