<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormularios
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
        Me.txtnomeform = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdescricaoform = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtsistema = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbotipo = New System.Windows.Forms.ComboBox()
        Me.chkinclusao = New System.Windows.Forms.CheckBox()
        Me.chkalteracao = New System.Windows.Forms.CheckBox()
        Me.chkexclusao = New System.Windows.Forms.CheckBox()
        Me.chkimpressao = New System.Windows.Forms.CheckBox()
        Me.chkoutro = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdescricaooutro = New System.Windows.Forms.TextBox()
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
        Me.Label2.Text = "Nome interno:"
        Me.Label2.AutoSize = False
        Me.txtnomeform.Name = "txtnomeform"
        Me.txtnomeform.Location = New System.Drawing.Point(150, 40)
        Me.txtnomeform.Size = New System.Drawing.Size(250, 20)
        Me.txtnomeform.Text = ""
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Descrição:"
        Me.Label3.AutoSize = False
        Me.txtdescricaoform.Name = "txtdescricaoform"
        Me.txtdescricaoform.Location = New System.Drawing.Point(150, 68)
        Me.txtdescricaoform.Size = New System.Drawing.Size(300, 20)
        Me.txtdescricaoform.Text = ""
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Size = New System.Drawing.Size(132, 17)
        Me.Label4.Text = "Sistema:"
        Me.Label4.AutoSize = False
        Me.txtsistema.Name = "txtsistema"
        Me.txtsistema.Location = New System.Drawing.Point(150, 96)
        Me.txtsistema.Size = New System.Drawing.Size(150, 20)
        Me.txtsistema.Text = ""
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Size = New System.Drawing.Size(132, 17)
        Me.Label5.Text = "Tipo:"
        Me.Label5.AutoSize = False
        Me.cbotipo.Name = "cbotipo"
        Me.cbotipo.Location = New System.Drawing.Point(150, 124)
        Me.cbotipo.Size = New System.Drawing.Size(150, 20)
        Me.cbotipo.Text = ""
        Me.chkinclusao.Name = "chkinclusao"
        Me.chkinclusao.Location = New System.Drawing.Point(150, 152)
        Me.chkinclusao.Size = New System.Drawing.Size(100, 20)
        Me.chkinclusao.Text = "Inclusão"
        Me.chkalteracao.Name = "chkalteracao"
        Me.chkalteracao.Location = New System.Drawing.Point(255, 152)
        Me.chkalteracao.Size = New System.Drawing.Size(100, 20)
        Me.chkalteracao.Text = "Alteração"
        Me.chkexclusao.Name = "chkexclusao"
        Me.chkexclusao.Location = New System.Drawing.Point(360, 152)
        Me.chkexclusao.Size = New System.Drawing.Size(100, 20)
        Me.chkexclusao.Text = "Exclusão"
        Me.chkimpressao.Name = "chkimpressao"
        Me.chkimpressao.Location = New System.Drawing.Point(150, 176)
        Me.chkimpressao.Size = New System.Drawing.Size(100, 20)
        Me.chkimpressao.Text = "Impressão"
        Me.chkoutro.Name = "chkoutro"
        Me.chkoutro.Location = New System.Drawing.Point(255, 176)
        Me.chkoutro.Size = New System.Drawing.Size(100, 20)
        Me.chkoutro.Text = "Outro"
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(12, 207)
        Me.Label6.Size = New System.Drawing.Size(132, 17)
        Me.Label6.Text = "Descrição de outro:"
        Me.Label6.AutoSize = False
        Me.txtdescricaooutro.Name = "txtdescricaooutro"
        Me.txtdescricaooutro.Location = New System.Drawing.Point(150, 204)
        Me.txtdescricaooutro.Size = New System.Drawing.Size(300, 20)
        Me.txtdescricaooutro.Text = ""
        Me.dgvPesquisa.Name = "dgvPesquisa"
        Me.dgvPesquisa.Location = New System.Drawing.Point(12, 235)
        Me.dgvPesquisa.Size = New System.Drawing.Size(560, 200)
        Me.dgvPesquisa.AllowUserToAddRows = False
        Me.dgvPesquisa.AllowUserToDeleteRows = False
        Me.dgvPesquisa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPesquisa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPesquisa.ReadOnly = True
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Location = New System.Drawing.Point(12, 445)
        Me.cmdIncluir.Size = New System.Drawing.Size(86, 28)
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Location = New System.Drawing.Point(104, 445)
        Me.cmdAlterar.Size = New System.Drawing.Size(86, 28)
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Location = New System.Drawing.Point(196, 445)
        Me.cmdExcluir.Size = New System.Drawing.Size(86, 28)
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Location = New System.Drawing.Point(288, 445)
        Me.cmdPesquisar.Size = New System.Drawing.Size(86, 28)
        Me.cmdPesquisar.Text = "&Pesquisar"
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Location = New System.Drawing.Point(380, 445)
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 28)
        Me.cmdCancelar.Text = "&Voltar"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(472, 445)
        Me.btnSair.Size = New System.Drawing.Size(86, 28)
        Me.btnSair.Text = "&Sair"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnomeform)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdescricaoform)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtsistema)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbotipo)
        Me.Controls.Add(Me.chkinclusao)
        Me.Controls.Add(Me.chkalteracao)
        Me.Controls.Add(Me.chkexclusao)
        Me.Controls.Add(Me.chkimpressao)
        Me.Controls.Add(Me.chkoutro)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtdescricaooutro)
        Me.Controls.Add(Me.dgvPesquisa)
        Me.Controls.Add(Me.cmdIncluir)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.cmdExcluir)
        Me.Controls.Add(Me.cmdPesquisar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(584, 485)
        Me.Name = "frmFormularios"
        Me.Text = "Telas do sistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnomeform As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescricaoform As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtsistema As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbotipo As System.Windows.Forms.ComboBox
    Friend WithEvents chkinclusao As System.Windows.Forms.CheckBox
    Friend WithEvents chkalteracao As System.Windows.Forms.CheckBox
    Friend WithEvents chkexclusao As System.Windows.Forms.CheckBox
    Friend WithEvents chkimpressao As System.Windows.Forms.CheckBox
    Friend WithEvents chkoutro As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdescricaooutro As System.Windows.Forms.TextBox
    Friend WithEvents dgvPesquisa As System.Windows.Forms.DataGridView
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
