<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupousuarios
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
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtobservacoes = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvAlcadas = New System.Windows.Forms.DataGridView()
        Me.cmdIncluirTelas = New System.Windows.Forms.Button()
        Me.dgvPesquisa = New System.Windows.Forms.DataGridView()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.Text = "Código:"
        Me.Label1.AutoSize = False
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Location = New System.Drawing.Point(150, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(80, 20)
        Me.txtCodigo.Text = ""
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Size = New System.Drawing.Size(132, 17)
        Me.Label2.Text = "Descrição:"
        Me.Label2.AutoSize = False
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Location = New System.Drawing.Point(150, 40)
        Me.txtdescricao.Size = New System.Drawing.Size(300, 20)
        Me.txtdescricao.Text = ""
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Observações:"
        Me.Label3.AutoSize = False
        Me.txtobservacoes.Name = "txtobservacoes"
        Me.txtobservacoes.Location = New System.Drawing.Point(150, 68)
        Me.txtobservacoes.Size = New System.Drawing.Size(300, 60)
        Me.txtobservacoes.Text = ""
        Me.txtobservacoes.Multiline = True
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(470, 12)
        Me.Label4.Size = New System.Drawing.Size(300, 17)
        Me.Label4.Text = "Permissões do grupo (telas):"
        Me.Label4.AutoSize = False
        Me.dgvAlcadas.Name = "dgvAlcadas"
        Me.dgvAlcadas.Location = New System.Drawing.Point(470, 32)
        Me.dgvAlcadas.Size = New System.Drawing.Size(420, 230)
        Me.dgvAlcadas.AllowUserToAddRows = False
        Me.dgvAlcadas.AllowUserToDeleteRows = False
        Me.dgvAlcadas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAlcadas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.cmdIncluirTelas.Name = "cmdIncluirTelas"
        Me.cmdIncluirTelas.Location = New System.Drawing.Point(684, 268)
        Me.cmdIncluirTelas.Size = New System.Drawing.Size(206, 26)
        Me.cmdIncluirTelas.Text = "Incluir telas que faltam"
        Me.dgvPesquisa.Name = "dgvPesquisa"
        Me.dgvPesquisa.Location = New System.Drawing.Point(12, 305)
        Me.dgvPesquisa.Size = New System.Drawing.Size(878, 150)
        Me.dgvPesquisa.AllowUserToAddRows = False
        Me.dgvPesquisa.AllowUserToDeleteRows = False
        Me.dgvPesquisa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPesquisa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPesquisa.ReadOnly = True
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Location = New System.Drawing.Point(12, 465)
        Me.cmdIncluir.Size = New System.Drawing.Size(86, 28)
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Location = New System.Drawing.Point(104, 465)
        Me.cmdAlterar.Size = New System.Drawing.Size(86, 28)
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Location = New System.Drawing.Point(196, 465)
        Me.cmdExcluir.Size = New System.Drawing.Size(86, 28)
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Location = New System.Drawing.Point(288, 465)
        Me.cmdPesquisar.Size = New System.Drawing.Size(86, 28)
        Me.cmdPesquisar.Text = "&Pesquisar"
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Location = New System.Drawing.Point(380, 465)
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 28)
        Me.cmdCancelar.Text = "&Voltar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(472, 465)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdescricao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtobservacoes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvAlcadas)
        Me.Controls.Add(Me.cmdIncluirTelas)
        Me.Controls.Add(Me.dgvPesquisa)
        Me.Controls.Add(Me.cmdIncluir)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.cmdExcluir)
        Me.Controls.Add(Me.cmdPesquisar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(904, 505)
        Me.Name = "frmGrupousuarios"
        Me.Text = "Grupos de usuários"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtobservacoes As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvAlcadas As System.Windows.Forms.DataGridView
    Friend WithEvents cmdIncluirTelas As System.Windows.Forms.Button
    Friend WithEvents dgvPesquisa As System.Windows.Forms.DataGridView
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
