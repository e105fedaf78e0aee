Partial Class frmOrcamento
    Inherits System.Windows.Forms.Form


    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtUrl As TextBox
    Friend WithEvents cboidcliente As ComboBox
    Friend WithEvents lblNomeCliente As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents lblSexo As Label
    Friend WithEvents lblidadestr As Label
    Friend WithEvents dtpdata As DateTimePicker
    Friend WithEvents lblidconvenioplano As Label
    Friend WithEvents cboidconvenioplano As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lblidconvenio As Label
    Friend WithEvents cboidconvenio As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents lblidcliente As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblidpostodecoleta As Label
    Friend WithEvents cboidpostodecoleta As ComboBox
    Friend WithEvents Label98 As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdAdd As Button
    Friend WithEvents cmdPesquisar As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents lblidpedidoexame As Label
    Friend WithEvents dgvtborcamentosexames As DataGridView
    Friend WithEvents btnRemovetborcamentosexames As Button
    Friend WithEvents btnSavetborcamentosexames As Button
    Friend WithEvents lblidmaterial As Label
    Friend WithEvents cboidmaterial As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents lblidexame As Label
    Friend WithEvents cboidexame As ComboBox
    Friend WithEvents Label35 As Label
    Friend WithEvents btnAddtborcamentosexames As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents dtpprevistaentrega As DateTimePicker
    Friend WithEvents mskhorarioentrega As MaskedTextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents chkImpressora As CheckBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents msktotalcliente As MaskedTextBox
    Friend WithEvents msktotalconvenio As MaskedTextBox
    Friend WithEvents msktotaldesconto As MaskedTextBox
End Class
