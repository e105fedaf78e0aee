' Designer-generated partial Windows Forms class that declares the form's labels, masked text
' boxes, combo boxes, text boxes, buttons and a group box, plus two class-level Array fields. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer's
' component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmContasAReceber
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes this field Private to the form; typed as Array, it accepts any
    ''' element type and rank.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' InitializeComponent has to run here, because the WithEvents control fields stay Nothing
    ''' until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check limits cleanup to explicit Dispose calls rather than finalization,
        ' and the Nothing check covers forms whose designer code never created a components
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not components existed, so the form's window handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets event handlers bind through Handles clauses, and Friend exposes each control
    ''' to other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents mskmulta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents mskdesconto As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskvalorpago As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboformapagamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtnumcheque As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtbanco As System.Windows.Forms.TextBox
    Friend WithEvents lblidorcamento As System.Windows.Forms.Label
    Friend WithEvents lblidos As System.Windows.Forms.Label
    Friend WithEvents cboespecie As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblMontante As System.Windows.Forms.Label
    Friend WithEvents lblNomeRazao As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtcodcliente As System.Windows.Forms.TextBox
    Friend WithEvents lblIdespecie As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdPgto As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents btnSoma As System.Windows.Forms.Button
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
End Class
