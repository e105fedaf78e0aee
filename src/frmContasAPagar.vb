' Declares the designer half of a Windows Forms window. It holds fields for labels, text boxes,
' masked boxes, a combo box, buttons, group boxes and a tooltip, plus two untyped arrays. The
' constructor calls InitializeComponent before returning. Dispose releases the components
' container on an explicit dispose. Every control field is WithEvents, so handlers elsewhere in
' the partial class can bind to them with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmContasAPagar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects may be touched only on an explicit Dispose call, when disposing is True;
        ' the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form cleanup runs last and whatever the value of disposing, so the form's own
        ' resources are still released when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to any of these fields detaches Handles-bound
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mskjurosperc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskmultaperc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents mskdescontoperc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnossonumero As System.Windows.Forms.TextBox
    Friend WithEvents txtnumerodoc As System.Windows.Forms.TextBox
    Friend WithEvents txthistorico As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblMontante As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdPgto As System.Windows.Forms.Button
    Friend WithEvents lblIdespecie As System.Windows.Forms.Label
    Friend WithEvents btnSoma As System.Windows.Forms.Button
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnClonar As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes these private to the form. Both stay Nothing until assigned, and as
    ''' plain Array they give no element type, so any code reading them must check for Nothing and
    ''' cast.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

End Class
