<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDadosSGBD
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
        Me.lblIPServer = New System.Windows.Forms.Label()
        Me.txtIPServer = New System.Windows.Forms.TextBox()
        Me.lblPortaBase = New System.Windows.Forms.Label()
        Me.txtPortaBase = New System.Windows.Forms.TextBox()
        Me.lblUserBanco = New System.Windows.Forms.Label()
        Me.txtUserBanco = New System.Windows.Forms.TextBox()
        Me.lblPswBanco = New System.Windows.Forms.Label()
        Me.txtPswBanco = New System.Windows.Forms.TextBox()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.txtDataBaseName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblIPServerWeb = New System.Windows.Forms.Label()
        Me.txtIPServerWeb = New System.Windows.Forms.TextBox()
        Me.lblPortaBaseWeb = New System.Windows.Forms.Label()
        Me.txtPortaBaseWeb = New System.Windows.Forms.TextBox()
        Me.lblUserBancoWeb = New System.Windows.Forms.Label()
        Me.txtUserBancoWeb = New System.Windows.Forms.TextBox()
        Me.lblPswBancoWeb = New System.Windows.Forms.Label()
        Me.txtPswBancoWeb = New System.Windows.Forms.TextBox()
        Me.lblDataBaseNameWeb = New System.Windows.Forms.Label()
        Me.txtDataBaseNameWeb = New System.Windows.Forms.TextBox()
        Me.cmdGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Size = New System.Drawing.Size(400, 17)
        Me.Label1.Text = "Servidor de dados do sistema:"
        Me.Label1.AutoSize = False
        Me.lblIPServer.Name = "lblIPServer"
        Me.lblIPServer.Location = New System.Drawing.Point(12, 38)
        Me.lblIPServer.Size = New System.Drawing.Size(132, 17)
        Me.lblIPServer.Text = "Servidor (IP/nome):"
        Me.lblIPServer.AutoSize = False
        Me.txtIPServer.Name = "txtIPServer"
        Me.txtIPServer.Location = New System.Drawing.Point(150, 35)
        Me.txtIPServer.Size = New System.Drawing.Size(220, 20)
        Me.txtIPServer.Text = ""
        Me.lblPortaBase.Name = "lblPortaBase"
        Me.lblPortaBase.Location = New System.Drawing.Point(12, 66)
        Me.lblPortaBase.Size = New System.Drawing.Size(132, 17)
        Me.lblPortaBase.Text = "Porta:"
        Me.lblPortaBase.AutoSize = False
        Me.txtPortaBase.Name = "txtPortaBase"
        Me.txtPortaBase.Location = New System.Drawing.Point(150, 63)
        Me.txtPortaBase.Size = New System.Drawing.Size(220, 20)
        Me.txtPortaBase.Text = ""
        Me.lblUserBanco.Name = "lblUserBanco"
        Me.lblUserBanco.Location = New System.Drawing.Point(12, 94)
        Me.lblUserBanco.Size = New System.Drawing.Size(132, 17)
        Me.lblUserBanco.Text = "Usuário:"
        Me.lblUserBanco.AutoSize = False
        Me.txtUserBanco.Name = "txtUserBanco"
        Me.txtUserBanco.Location = New System.Drawing.Point(150, 91)
        Me.txtUserBanco.Size = New System.Drawing.Size(220, 20)
        Me.txtUserBanco.Text = ""
        Me.lblPswBanco.Name = "lblPswBanco"
        Me.lblPswBanco.Location = New System.Drawing.Point(12, 122)
        Me.lblPswBanco.Size = New System.Drawing.Size(132, 17)
        Me.lblPswBanco.Text = "Senha:"
        Me.lblPswBanco.AutoSize = False
        Me.txtPswBanco.Name = "txtPswBanco"
        Me.txtPswBanco.Location = New System.Drawing.Point(150, 119)
        Me.txtPswBanco.Size = New System.Drawing.Size(220, 20)
        Me.txtPswBanco.Text = ""
        Me.txtPswBanco.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Location = New System.Drawing.Point(12, 150)
        Me.lblDataBaseName.Size = New System.Drawing.Size(132, 17)
        Me.lblDataBaseName.Text = "Banco de dados:"
        Me.lblDataBaseName.AutoSize = False
        Me.txtDataBaseName.Name = "txtDataBaseName"
        Me.txtDataBaseName.Location = New System.Drawing.Point(150, 147)
        Me.txtDataBaseName.Size = New System.Drawing.Size(220, 20)
        Me.txtDataBaseName.Text = ""
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 180)
        Me.Label2.Size = New System.Drawing.Size(400, 17)
        Me.Label2.Text = "Servidor de dados na internet (web):"
        Me.Label2.AutoSize = False
        Me.lblIPServerWeb.Name = "lblIPServerWeb"
        Me.lblIPServerWeb.Location = New System.Drawing.Point(12, 208)
        Me.lblIPServerWeb.Size = New System.Drawing.Size(132, 17)
        Me.lblIPServerWeb.Text = "Servidor (IP/nome):"
        Me.lblIPServerWeb.AutoSize = False
        Me.txtIPServerWeb.Name = "txtIPServerWeb"
        Me.txtIPServerWeb.Location = New System.Drawing.Point(150, 205)
        Me.txtIPServerWeb.Size = New System.Drawing.Size(220, 20)
        Me.txtIPServerWeb.Text = ""
        Me.lblPortaBaseWeb.Name = "lblPortaBaseWeb"
        Me.lblPortaBaseWeb.Location = New System.Drawing.Point(12, 236)
        Me.lblPortaBaseWeb.Size = New System.Drawing.Size(132, 17)
        Me.lblPortaBaseWeb.Text = "Porta:"
        Me.lblPortaBaseWeb.AutoSize = False
        Me.txtPortaBaseWeb.Name = "txtPortaBaseWeb"
        Me.txtPortaBaseWeb.Location = New System.Drawing.Point(150, 233)
        Me.txtPortaBaseWeb.Size = New System.Drawing.Size(220, 20)
        Me.txtPortaBaseWeb.Text = ""
        Me.lblUserBancoWeb.Name = "lblUserBancoWeb"
        Me.lblUserBancoWeb.Location = New System.Drawing.Point(12, 264)
        Me.lblUserBancoWeb.Size = New System.Drawing.Size(132, 17)
        Me.lblUserBancoWeb.Text = "Usuário:"
        Me.lblUserBancoWeb.AutoSize = False
        Me.txtUserBancoWeb.Name = "txtUserBancoWeb"
        Me.txtUserBancoWeb.Location = New System.Drawing.Point(150, 261)
        Me.txtUserBancoWeb.Size = New System.Drawing.Size(220, 20)
        Me.txtUserBancoWeb.Text = ""
        Me.lblPswBancoWeb.Name = "lblPswBancoWeb"
        Me.lblPswBancoWeb.Location = New System.Drawing.Point(12, 292)
        Me.lblPswBancoWeb.Size = New System.Drawing.Size(132, 17)
        Me.lblPswBancoWeb.Text = "Senha:"
        Me.lblPswBancoWeb.AutoSize = False
        Me.txtPswBancoWeb.Name = "txtPswBancoWeb"
        Me.txtPswBancoWeb.Location = New System.Drawing.Point(150, 289)
        Me.txtPswBancoWeb.Size = New System.Drawing.Size(220, 20)
        Me.txtPswBancoWeb.Text = ""
        Me.txtPswBancoWeb.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.lblDataBaseNameWeb.Name = "lblDataBaseNameWeb"
        Me.lblDataBaseNameWeb.Location = New System.Drawing.Point(12, 320)
        Me.lblDataBaseNameWeb.Size = New System.Drawing.Size(132, 17)
        Me.lblDataBaseNameWeb.Text = "Banco de dados:"
        Me.lblDataBaseNameWeb.AutoSize = False
        Me.txtDataBaseNameWeb.Name = "txtDataBaseNameWeb"
        Me.txtDataBaseNameWeb.Location = New System.Drawing.Point(150, 317)
        Me.txtDataBaseNameWeb.Size = New System.Drawing.Size(220, 20)
        Me.txtDataBaseNameWeb.Text = ""
        Me.cmdGravar.Name = "cmdGravar"
        Me.cmdGravar.Location = New System.Drawing.Point(150, 355)
        Me.cmdGravar.Size = New System.Drawing.Size(86, 28)
        Me.cmdGravar.Text = "&Gravar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(244, 355)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblIPServer)
        Me.Controls.Add(Me.txtIPServer)
        Me.Controls.Add(Me.lblPortaBase)
        Me.Controls.Add(Me.txtPortaBase)
        Me.Controls.Add(Me.lblUserBanco)
        Me.Controls.Add(Me.txtUserBanco)
        Me.Controls.Add(Me.lblPswBanco)
        Me.Controls.Add(Me.txtPswBanco)
        Me.Controls.Add(Me.lblDataBaseName)
        Me.Controls.Add(Me.txtDataBaseName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblIPServerWeb)
        Me.Controls.Add(Me.txtIPServerWeb)
        Me.Controls.Add(Me.lblPortaBaseWeb)
        Me.Controls.Add(Me.txtPortaBaseWeb)
        Me.Controls.Add(Me.lblUserBancoWeb)
        Me.Controls.Add(Me.txtUserBancoWeb)
        Me.Controls.Add(Me.lblPswBancoWeb)
        Me.Controls.Add(Me.txtPswBancoWeb)
        Me.Controls.Add(Me.lblDataBaseNameWeb)
        Me.Controls.Add(Me.txtDataBaseNameWeb)
        Me.Controls.Add(Me.cmdGravar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(400, 395)
        Me.Name = "frmDadosSGBD"
        Me.Text = "Dados de acesso ao servidor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIPServer As System.Windows.Forms.Label
    Friend WithEvents txtIPServer As System.Windows.Forms.TextBox
    Friend WithEvents lblPortaBase As System.Windows.Forms.Label
    Friend WithEvents txtPortaBase As System.Windows.Forms.TextBox
    Friend WithEvents lblUserBanco As System.Windows.Forms.Label
    Friend WithEvents txtUserBanco As System.Windows.Forms.TextBox
    Friend WithEvents lblPswBanco As System.Windows.Forms.Label
    Friend WithEvents txtPswBanco As System.Windows.Forms.TextBox
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents txtDataBaseName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblIPServerWeb As System.Windows.Forms.Label
    Friend WithEvents txtIPServerWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblPortaBaseWeb As System.Windows.Forms.Label
    Friend WithEvents txtPortaBaseWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblUserBancoWeb As System.Windows.Forms.Label
    Friend WithEvents txtUserBancoWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblPswBancoWeb As System.Windows.Forms.Label
    Friend WithEvents txtPswBancoWeb As System.Windows.Forms.TextBox
    Friend WithEvents lblDataBaseNameWeb As System.Windows.Forms.Label
    Friend WithEvents txtDataBaseNameWeb As System.Windows.Forms.TextBox
    Friend WithEvents cmdGravar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
