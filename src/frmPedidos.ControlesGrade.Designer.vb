Partial Class frmPedidos
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbotipoatendimento As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboindicacaoacidente As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cbocaratersolicitacao As System.Windows.Forms.ComboBox
    Friend WithEvents txtcid10 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbotipodedoenca As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbotipodesaida As System.Windows.Forms.ComboBox
    Friend WithEvents txtundtempodoenca As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents msktempodedoenca As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtindicacaoclinica As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents msktotalchs As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotalcliente As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotalconvenio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotaldesconto As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotaladicional As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msktotalreal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mskqtdexames As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents chkmaterialpendente As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemover As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents mskhorariocoleta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblidmaterial As System.Windows.Forms.Label
    Friend WithEvents cboidmaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblidexame As System.Windows.Forms.Label
    Friend WithEvents cboidexame As System.Windows.Forms.ComboBox
End Class
