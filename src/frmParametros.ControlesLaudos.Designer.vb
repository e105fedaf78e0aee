Partial Class frmParametros
    Inherits System.Windows.Forms.Form


    Friend WithEvents txtcnes As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtcnae As System.Windows.Forms.TextBox
    Friend WithEvents lblidfuncionariort As System.Windows.Forms.Label
    Friend WithEvents cboidfuncionariort As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkLogarAcesso As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents mskPrazoVenctoAposEntrega As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblidcontabil As System.Windows.Forms.Label
    Friend WithEvents cboidcontabil As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents chktrabferiados As System.Windows.Forms.CheckBox
    Friend WithEvents chktrabdomingos As System.Windows.Forms.CheckBox
    Friend WithEvents chktrabsabados As System.Windows.Forms.CheckBox
    Friend WithEvents mskhorarioentrega As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtpastautilbackup As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkAtualizarCaixa As System.Windows.Forms.CheckBox
    Friend WithEvents txtPortaSmtp As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkagruparassinaturas As System.Windows.Forms.CheckBox
    Friend WithEvents chkModoSimplificado As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents mskInferior As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDireita As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskEsquerda As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskTopo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents mskcolunaregistro As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklinharegistro As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskcolunart As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklinhart As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskcolunatelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklinhatelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskcolunaendereco As System.Windows.Forms.MaskedTextBox
    Friend WithEvents msklinhaendereco As System.Windows.Forms.MaskedTextBox
End Class
