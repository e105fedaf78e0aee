Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    Friend WithEvents labelporta As Label
    Friend WithEvents Label103 As Label
    Friend WithEvents cboimpressoraetiqueta As ComboBox
    Friend WithEvents lblidetiqueta As Label
    Friend WithEvents cboidetiqueta As ComboBox
    Friend WithEvents Label104 As Label
    Friend WithEvents cboOrdemImpressaoExames As ComboBox
    Friend WithEvents Label105 As Label
    Friend WithEvents lblcodmunibge As Label
    Friend WithEvents chkdigitarprimeiroexame As CheckBox
    Friend WithEvents Label106 As Label
    Friend WithEvents txtcelular As MaskedTextBox
    Friend WithEvents TabControl4 As TabControl
    Friend WithEvents TabPage10 As TabPage
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents Label107 As Label
    Friend WithEvents Label109 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents chkagruparendereco As CheckBox
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents msktamfontemail As MaskedTextBox
    Friend WithEvents Label115 As Label
    Friend WithEvents msklinhaemail As MaskedTextBox
    Friend WithEvents mskcolunaemail As MaskedTextBox
    Friend WithEvents msktamfontsite As MaskedTextBox
    Friend WithEvents Label114 As Label
    Friend WithEvents msklinhasite As MaskedTextBox
    Friend WithEvents mskcolunasite As MaskedTextBox
    Friend WithEvents msktamfontpontoref As MaskedTextBox
    Friend WithEvents Label113 As Label
    Friend WithEvents msklinhapontoref As MaskedTextBox
    Friend WithEvents mskcolunapontoref As MaskedTextBox
    Friend WithEvents msktamfontcep As MaskedTextBox
    Friend WithEvents Label112 As Label
    Friend WithEvents msklinhacep As MaskedTextBox
    Friend WithEvents mskcolunacep As MaskedTextBox
    Friend WithEvents msktamfontbairrocidadeuf As MaskedTextBox
    Friend WithEvents Label111 As Label
    Friend WithEvents msklinhabairrocidadeuf As MaskedTextBox
    Friend WithEvents mskcolunabairrocidadeuf As MaskedTextBox
    Friend WithEvents msktamfontlogradouro As MaskedTextBox
    Friend WithEvents Label110 As Label
    Friend WithEvents msklinhalogradouro As MaskedTextBox
    Friend WithEvents mskcolunalogradouro As MaskedTextBox
    Friend WithEvents txtpontoreferencia As TextBox
    Friend WithEvents Label116 As Label
    Friend WithEvents chkImprimirLiberacao As CheckBox
    Friend WithEvents msktamfontecnpj As MaskedTextBox
    Friend WithEvents Label117 As Label
    Friend WithEvents msklinhacnpj As MaskedTextBox
    Friend WithEvents mskcolunacnpj As MaskedTextBox
    Friend WithEvents chkusarssl As CheckBox
    Friend WithEvents gbAPI_SMS As GroupBox

End Class
