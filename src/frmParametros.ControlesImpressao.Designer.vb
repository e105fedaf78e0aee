Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button

    Friend WithEvents Button5 As System.Windows.Forms.Button

    Friend WithEvents Button6 As System.Windows.Forms.Button

    Friend WithEvents txtUltimoCodigo As System.Windows.Forms.TextBox

    Friend WithEvents Label78 As System.Windows.Forms.Label

    Friend WithEvents cboPdf As System.Windows.Forms.ComboBox

    Friend WithEvents Label82 As System.Windows.Forms.Label

    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl

    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage

    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage

    Friend WithEvents txtsenhaftp As System.Windows.Forms.TextBox

    Friend WithEvents Label87 As System.Windows.Forms.Label

    Friend WithEvents txtusuarioftp As System.Windows.Forms.TextBox

    Friend WithEvents Label88 As System.Windows.Forms.Label

    Friend WithEvents Label84 As System.Windows.Forms.Label

    Friend WithEvents Label85 As System.Windows.Forms.Label

    Friend WithEvents txtftpserver As System.Windows.Forms.TextBox

    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    Friend WithEvents Label86 As System.Windows.Forms.Label

    Friend WithEvents Label83 As System.Windows.Forms.Label

    Friend WithEvents Label89 As System.Windows.Forms.Label

    Friend WithEvents lblIdEtiquetaPadrao As System.Windows.Forms.Label

    Friend WithEvents cboIdetiquetapadrao As System.Windows.Forms.ComboBox

    Friend WithEvents Label90 As System.Windows.Forms.Label

    Friend WithEvents lblIdSus As System.Windows.Forms.Label

    Friend WithEvents cboIdSus As System.Windows.Forms.ComboBox

    Friend WithEvents Label91 As System.Windows.Forms.Label

    Friend WithEvents chkmostrafotocabecalho As System.Windows.Forms.CheckBox

    Friend WithEvents chkNascimento As System.Windows.Forms.CheckBox

    Friend WithEvents Label153 As System.Windows.Forms.Label

    Friend WithEvents cboImpCupom As System.Windows.Forms.ComboBox

    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl

    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage

    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage

    Friend WithEvents Label93 As System.Windows.Forms.Label

    Friend WithEvents Label92 As System.Windows.Forms.Label

    Friend WithEvents cboLarguraCupom As System.Windows.Forms.ComboBox

    Friend WithEvents Label96 As System.Windows.Forms.Label

    Friend WithEvents Label95 As System.Windows.Forms.Label

    Friend WithEvents cboSaidaPadrao As System.Windows.Forms.ComboBox

    Friend WithEvents cboMostrarCod As System.Windows.Forms.ComboBox

    Friend WithEvents Label94 As System.Windows.Forms.Label

    Friend WithEvents chkimpnomeabaixologo As System.Windows.Forms.CheckBox

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents Label97 As System.Windows.Forms.Label

    Friend WithEvents msklinhafantasia As System.Windows.Forms.MaskedTextBox

    Friend WithEvents mskcolunafantasia As System.Windows.Forms.MaskedTextBox

    Friend WithEvents chkImpFantasia As System.Windows.Forms.CheckBox

    Friend WithEvents Label99 As System.Windows.Forms.Label

    Friend WithEvents msktamfontassinatura As System.Windows.Forms.MaskedTextBox

    Friend WithEvents msktamfontfantasia As System.Windows.Forms.MaskedTextBox

    Friend WithEvents Label100 As System.Windows.Forms.Label

    Friend WithEvents msktamfontendereco As System.Windows.Forms.MaskedTextBox

    Friend WithEvents msktamfonttelefone As System.Windows.Forms.MaskedTextBox

    Friend WithEvents msktamfontrt As System.Windows.Forms.MaskedTextBox

    Friend WithEvents msktamfontnumreg As System.Windows.Forms.MaskedTextBox

    Friend WithEvents Label101 As System.Windows.Forms.Label

    Friend WithEvents msktamfontidentificacao As System.Windows.Forms.MaskedTextBox

    Friend WithEvents btnShowPsw As System.Windows.Forms.Button

    Friend WithEvents gbPsw As System.Windows.Forms.GroupBox

    Friend WithEvents Label135 As System.Windows.Forms.Label

    Friend WithEvents labelServidor As System.Windows.Forms.Label

    Friend WithEvents labelSenha As System.Windows.Forms.Label

    Friend WithEvents Label138 As System.Windows.Forms.Label

    Friend WithEvents lblpsw As System.Windows.Forms.Label

    Friend WithEvents Label137 As System.Windows.Forms.Label

    Friend WithEvents labelusuario As System.Windows.Forms.Label
End Class
