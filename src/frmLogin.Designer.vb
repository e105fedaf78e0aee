<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Location = New System.Drawing.Point(12, 23)
        Me.lblUsuario.Size = New System.Drawing.Size(72, 17)
        Me.lblUsuario.Text = "Usuário:"
        Me.lblUsuario.AutoSize = False
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Location = New System.Drawing.Point(90, 20)
        Me.txtUsuario.Size = New System.Drawing.Size(180, 20)
        Me.txtUsuario.Text = ""
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Location = New System.Drawing.Point(12, 53)
        Me.lblSenha.Size = New System.Drawing.Size(72, 17)
        Me.lblSenha.Text = "Senha:"
        Me.lblSenha.AutoSize = False
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.Location = New System.Drawing.Point(90, 50)
        Me.txtSenha.Size = New System.Drawing.Size(180, 20)
        Me.txtSenha.Text = ""
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Location = New System.Drawing.Point(90, 85)
        Me.cmdOk.Size = New System.Drawing.Size(86, 28)
        Me.cmdOk.Text = "&Entrar"
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Location = New System.Drawing.Point(184, 85)
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 28)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lblSenha)
        Me.Controls.Add(Me.txtSenha)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.ClientSize = New System.Drawing.Size(300, 125)
        Me.Name = "frmLogin"
        Me.Text = "Acesso ao sistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.cmdOk
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
