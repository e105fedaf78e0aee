' Declares a Windows Forms screen with labels for record identifiers and for the release user,
' date and time, a print preview control, action buttons, rich text boxes and a chart, plus fields
' that hold printing state. A PrintDocument field is declared WithEvents so the form can handle
' its events. Datasets and counters sit at form level, where every method of the form can share
' them. The constructor calls InitializeComponent before any other work.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms.LocalReport
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Printing
Imports RichTextBoxPrintCtrl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLiberacao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing check keeps the finalizer path, where disposing is False, from
            ' touching managed components, and components can be Nothing when the form holds none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this call sits in Finally, the base Dispose still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets code in the same assembly reach each control, and WithEvents lets handler
    ''' methods bind to its events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIdPedidoExame As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblidrequisitante As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dlgVisualiza As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAssinar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnRemoverAss As System.Windows.Forms.Button
    Friend WithEvents lblidpedidoexamelaudoresultado As System.Windows.Forms.Label
    Friend WithEvents lblidexamelaudo As System.Windows.Forms.Label
    Friend WithEvents lblidpedidoexamelaudo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblnomeusuarioliberacao As System.Windows.Forms.Label
    Friend WithEvents lblusuarioliberacao As System.Windows.Forms.Label
    Friend WithEvents lblhorarioliberacao As System.Windows.Forms.Label
    Friend WithEvents lbldataliberacao As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
    ''' <summary>
    ''' Global makes the type resolve from the root namespace, not from inside Jalnenex, where the
    ''' same name could bind differently.
    ''' </summary>
    Friend WithEvents RichTextBoxPrintCtrl1 As Global.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents myRichTextBoxEx As Global.RichTextBoxEx.RichTextBoxEx
    Friend WithEvents txtresultadofolha As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart

    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String

    ''' <summary>
    ''' The document is created with the form, so pdoc exists before any handler runs, and
    ''' WithEvents lets Handles clauses catch its print events.
    ''' </summary>
    Dim WithEvents pdoc As New PrintDocument

    Dim dsPrint As DataSet

    Dim dslaudo As DataSet

    Private qtdRegistros As Integer

    Private vMaiorTamanhoUnd As Integer

    Dim vTipoLeiaute As String

    Dim dspedidosexames As DataSet
    Dim qtdRegPedido As Integer
    Dim qtdRegLaudos As Integer
    Dim qtdRegPropriedades As Integer
    ''' <summary>
    ''' Both record positions start at zero, while paginaAtual starts at one.
    ''' </summary>
    Dim registroAtualPedido As Integer = 0
    Dim registroAtualLaudo As Integer = 0
    Dim vexameatual As Integer
    Dim vModelo As Integer = 0
    Dim vimpnomeabaixologo As Boolean = False

    ''' <summary>
    ''' An Integer field with no initializer starts at zero in Visual Basic, so checkPrint and
    ''' m_nFirstCharOnPage begin at 0.
    ''' </summary>
    Dim checkPrint As Integer

    Dim m_nFirstCharOnPage As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
