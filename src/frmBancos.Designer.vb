<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBancos
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnumbanco = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
        Me.txtCodigo.Location = New System.Drawing.Point(130, 12)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Número do banco"
        Me.txtnumbanco.Location = New System.Drawing.Point(130, 40)
        Me.txtnumbanco.Name = "txtnumbanco"
        Me.txtnumbanco.Size = New System.Drawing.Size(60, 20)
        Me.txtnumbanco.TabIndex = 1
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Descrição"
        Me.txtdescricao.Location = New System.Drawing.Point(130, 68)
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(300, 20)
        Me.txtdescricao.TabIndex = 2
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.ReadOnly = True
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Location = New System.Drawing.Point(12, 100)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.Size = New System.Drawing.Size(470, 180)
        Me.Dgv1.TabStop = False
        Me.GroupBox2.Location = New System.Drawing.Point(12, 286)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(470, 48)
        Me.cmdAdd.Location = New System.Drawing.Point(6, 15)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(75, 25)
        Me.cmdAdd.Text = "&Novo"
        Me.cmdAdd.TabIndex = 20
        Me.GroupBox2.Controls.Add(Me.cmdAdd)
        Me.cmdIncluir.Location = New System.Drawing.Point(83, 15)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Size = New System.Drawing.Size(75, 25)
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdIncluir.TabIndex = 21
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.cmdAlterar.Location = New System.Drawing.Point(160, 15)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(75, 25)
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdAlterar.TabIndex = 22
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.cmdExcluir.Location = New System.Drawing.Point(237, 15)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.TabIndex = 23
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.cmdCancelar.Location = New System.Drawing.Point(314, 15)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TabIndex = 24
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.btnSair.Location = New System.Drawing.Point(391, 15)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(75, 25)
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TabIndex = 25
        Me.GroupBox2.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(494, 342)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtCodigo, Me.Label2, Me.txtnumbanco, Me.Label3, Me.txtdescricao, Me.Dgv1, Me.GroupBox2})
        Me.KeyPreview = True
        Me.Name = "frmBancos"
        Me.Text = "Bancos"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumbanco As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
