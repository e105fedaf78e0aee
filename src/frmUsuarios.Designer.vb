<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarios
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
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboperfilsistema = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboidgrupousuario = New System.Windows.Forms.ComboBox()
        Me.lblidgrupousuario = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtsenhausuario = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtconfirmasenha = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskdataexpiracaosenha = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskdataativacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskdatabloqueio = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtmotivobloqueio = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dgvAlcadas = New System.Windows.Forms.DataGridView()
        Me.cmdAtribuirGrupo = New System.Windows.Forms.Button()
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
        Me.Label2.Text = "Usuário (login):"
        Me.Label2.AutoSize = False
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Location = New System.Drawing.Point(150, 40)
        Me.txtusuario.Size = New System.Drawing.Size(150, 20)
        Me.txtusuario.Text = ""
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Size = New System.Drawing.Size(132, 17)
        Me.Label3.Text = "Nome:"
        Me.Label3.AutoSize = False
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Location = New System.Drawing.Point(150, 68)
        Me.txtnome.Size = New System.Drawing.Size(300, 20)
        Me.txtnome.Text = ""
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Size = New System.Drawing.Size(132, 17)
        Me.Label4.Text = "Perfil:"
        Me.Label4.AutoSize = False
        Me.cboperfilsistema.Name = "cboperfilsistema"
        Me.cboperfilsistema.Location = New System.Drawing.Point(150, 96)
        Me.cboperfilsistema.Size = New System.Drawing.Size(150, 20)
        Me.cboperfilsistema.Text = ""
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Size = New System.Drawing.Size(132, 17)
        Me.Label5.Text = "Grupo:"
        Me.Label5.AutoSize = False
        Me.cboidgrupousuario.Name = "cboidgrupousuario"
        Me.cboidgrupousuario.Location = New System.Drawing.Point(150, 124)
        Me.cboidgrupousuario.Size = New System.Drawing.Size(200, 20)
        Me.cboidgrupousuario.Text = ""
        Me.lblidgrupousuario.Name = "lblidgrupousuario"
        Me.lblidgrupousuario.Location = New System.Drawing.Point(356, 127)
        Me.lblidgrupousuario.Size = New System.Drawing.Size(40, 17)
        Me.lblidgrupousuario.Text = ""
        Me.lblidgrupousuario.AutoSize = False
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Size = New System.Drawing.Size(132, 17)
        Me.Label6.Text = "Senha:"
        Me.Label6.AutoSize = False
        Me.txtsenhausuario.Name = "txtsenhausuario"
        Me.txtsenhausuario.Location = New System.Drawing.Point(150, 152)
        Me.txtsenhausuario.Size = New System.Drawing.Size(150, 20)
        Me.txtsenhausuario.Text = ""
        Me.txtsenhausuario.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Size = New System.Drawing.Size(132, 17)
        Me.Label7.Text = "Confirmar senha:"
        Me.Label7.AutoSize = False
        Me.txtconfirmasenha.Name = "txtconfirmasenha"
        Me.txtconfirmasenha.Location = New System.Drawing.Point(150, 180)
        Me.txtconfirmasenha.Size = New System.Drawing.Size(150, 20)
        Me.txtconfirmasenha.Text = ""
        Me.txtconfirmasenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Size = New System.Drawing.Size(132, 17)
        Me.Label8.Text = "Senha expira em:"
        Me.Label8.AutoSize = False
        Me.mskdataexpiracaosenha.Name = "mskdataexpiracaosenha"
        Me.mskdataexpiracaosenha.Location = New System.Drawing.Point(150, 208)
        Me.mskdataexpiracaosenha.Size = New System.Drawing.Size(90, 20)
        Me.mskdataexpiracaosenha.Text = ""
        Me.mskdataexpiracaosenha.Mask = "00/00/0000"
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(12, 239)
        Me.Label9.Size = New System.Drawing.Size(132, 17)
        Me.Label9.Text = "Data de ativação:"
        Me.Label9.AutoSize = False
        Me.mskdataativacao.Name = "mskdataativacao"
        Me.mskdataativacao.Location = New System.Drawing.Point(150, 236)
        Me.mskdataativacao.Size = New System.Drawing.Size(90, 20)
        Me.mskdataativacao.Text = ""
        Me.mskdataativacao.Mask = "00/00/0000"
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(12, 267)
        Me.Label10.Size = New System.Drawing.Size(132, 17)
        Me.Label10.Text = "Data de bloqueio:"
        Me.Label10.AutoSize = False
        Me.mskdatabloqueio.Name = "mskdatabloqueio"
        Me.mskdatabloqueio.Location = New System.Drawing.Point(150, 264)
        Me.mskdatabloqueio.Size = New System.Drawing.Size(90, 20)
        Me.mskdatabloqueio.Text = ""
        Me.mskdatabloqueio.Mask = "00/00/0000"
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(12, 295)
        Me.Label11.Size = New System.Drawing.Size(132, 17)
        Me.Label11.Text = "Motivo do bloqueio:"
        Me.Label11.AutoSize = False
        Me.txtmotivobloqueio.Name = "txtmotivobloqueio"
        Me.txtmotivobloqueio.Location = New System.Drawing.Point(150, 292)
        Me.txtmotivobloqueio.Size = New System.Drawing.Size(300, 20)
        Me.txtmotivobloqueio.Text = ""
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(470, 12)
        Me.Label12.Size = New System.Drawing.Size(300, 17)
        Me.Label12.Text = "Permissões (telas):"
        Me.Label12.AutoSize = False
        Me.dgvAlcadas.Name = "dgvAlcadas"
        Me.dgvAlcadas.Location = New System.Drawing.Point(470, 32)
        Me.dgvAlcadas.Size = New System.Drawing.Size(420, 262)
        Me.dgvAlcadas.AllowUserToAddRows = False
        Me.dgvAlcadas.AllowUserToDeleteRows = False
        Me.dgvAlcadas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAlcadas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.cmdAtribuirGrupo.Name = "cmdAtribuirGrupo"
        Me.cmdAtribuirGrupo.Location = New System.Drawing.Point(470, 300)
        Me.cmdAtribuirGrupo.Size = New System.Drawing.Size(206, 26)
        Me.cmdAtribuirGrupo.Text = "Copiar permissões do grupo"
        Me.cmdIncluirTelas.Name = "cmdIncluirTelas"
        Me.cmdIncluirTelas.Location = New System.Drawing.Point(684, 300)
        Me.cmdIncluirTelas.Size = New System.Drawing.Size(206, 26)
        Me.cmdIncluirTelas.Text = "Incluir telas que faltam"
        Me.dgvPesquisa.Name = "dgvPesquisa"
        Me.dgvPesquisa.Location = New System.Drawing.Point(12, 335)
        Me.dgvPesquisa.Size = New System.Drawing.Size(878, 120)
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
        Me.Controls.Add(Me.txtusuario)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtnome)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboperfilsistema)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboidgrupousuario)
        Me.Controls.Add(Me.lblidgrupousuario)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtsenhausuario)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtconfirmasenha)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.mskdataexpiracaosenha)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.mskdataativacao)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.mskdatabloqueio)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtmotivobloqueio)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dgvAlcadas)
        Me.Controls.Add(Me.cmdAtribuirGrupo)
        Me.Controls.Add(Me.cmdIncluirTelas)
        Me.Controls.Add(Me.dgvPesquisa)
        Me.Controls.Add(Me.cmdIncluir)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.cmdExcluir)
        Me.Controls.Add(Me.cmdPesquisar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(904, 505)
        Me.Name = "frmUsuarios"
        Me.Text = "Usuários"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnome As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboperfilsistema As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboidgrupousuario As System.Windows.Forms.ComboBox
    Friend WithEvents lblidgrupousuario As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtsenhausuario As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtconfirmasenha As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mskdataexpiracaosenha As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mskdataativacao As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mskdatabloqueio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtmotivobloqueio As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dgvAlcadas As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAtribuirGrupo As System.Windows.Forms.Button
    Friend WithEvents cmdIncluirTelas As System.Windows.Forms.Button
    Friend WithEvents dgvPesquisa As System.Windows.Forms.DataGridView
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
