<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpPedidos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImpressora As System.Windows.Forms.CheckBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents lstRelatorio As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskdata2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents mskdata1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents lblidconvenio As System.Windows.Forms.Label
    Friend WithEvents cboidconvenio As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbEntregue As System.Windows.Forms.RadioButton
    Friend WithEvents rbColetar As System.Windows.Forms.RadioButton
    Friend WithEvents rbDigitar As System.Windows.Forms.RadioButton
    Friend WithEvents rbLiberar As System.Windows.Forms.RadioButton
    Friend WithEvents rbImprimir As System.Windows.Forms.RadioButton
    Friend WithEvents rbEntregar As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chktodos As System.Windows.Forms.CheckBox
    Friend WithEvents mskMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaltarPagina As System.Windows.Forms.CheckBox
    Friend WithEvents cboidrequisitante As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboidinstituicao As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblidinstituicao As System.Windows.Forms.Label
    Friend WithEvents lblidrequisitante As System.Windows.Forms.Label
End Class
