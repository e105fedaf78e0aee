Partial Class frmExames
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblidaparelho As System.Windows.Forms.Label
    Friend WithEvents cboidaparelho As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkpermiteliberacaoeletronica As System.Windows.Forms.CheckBox
    Friend WithEvents chkpermiteagrupar As System.Windows.Forms.CheckBox
    Friend WithEvents lblidsecao As System.Windows.Forms.Label
    Friend WithEvents cboidsecao As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents mskprazominentrega As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblidmetodologia As System.Windows.Forms.Label
    Friend WithEvents cboidmetodologia As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkpgpelosus As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblidmaterial As System.Windows.Forms.Label
    Friend WithEvents cboidmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcodamb As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbotipoprazoentrega As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cbosexoaqueseaplica As System.Windows.Forms.ComboBox
    Friend WithEvents txtcodsus As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblidexamepreco As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents mskqtdch As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnaddplano As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskvalorreal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskfinalvigencia As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
#End Region

End Class
