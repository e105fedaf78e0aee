<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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
        Me.lblProduto = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblProduto.Name = "lblProduto"
        Me.lblProduto.Location = New System.Drawing.Point(12, 15)
        Me.lblProduto.Size = New System.Drawing.Size(400, 20)
        Me.lblProduto.Text = "Jalnenex"
        Me.lblProduto.AutoSize = False
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Location = New System.Drawing.Point(12, 40)
        Me.lblVersao.Size = New System.Drawing.Size(400, 20)
        Me.lblVersao.Text = ""
        Me.lblVersao.AutoSize = False
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Location = New System.Drawing.Point(12, 65)
        Me.lblCopyright.Size = New System.Drawing.Size(400, 20)
        Me.lblCopyright.Text = ""
        Me.lblCopyright.AutoSize = False
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Location = New System.Drawing.Point(12, 90)
        Me.lblEmpresa.Size = New System.Drawing.Size(400, 20)
        Me.lblEmpresa.Text = ""
        Me.lblEmpresa.AutoSize = False
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Location = New System.Drawing.Point(12, 118)
        Me.txtDescricao.Size = New System.Drawing.Size(400, 90)
        Me.txtDescricao.Text = ""
        Me.txtDescricao.Multiline = True
        Me.txtDescricao.ReadOnly = True
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Location = New System.Drawing.Point(326, 216)
        Me.cmdOk.Size = New System.Drawing.Size(86, 28)
        Me.cmdOk.Text = "&OK"
        Me.Controls.Add(Me.lblProduto)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.cmdOk)
        Me.ClientSize = New System.Drawing.Size(424, 256)
        Me.Name = "AboutBox"
        Me.Text = "Sobre o sistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblProduto As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
