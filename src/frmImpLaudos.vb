' Declares a Windows Forms form's control references, and the form-level state that its methods
' share: printing flags, email fields, datasets, record and page counters, and output file names.
' The constructor builds the controls. Dispose releases the designer's component container before
' the base form cleans up.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports ClosedXML.Excel
Imports RichTextBoxPrintCtrl
Imports System.IO.StringReader
Imports System.Net.Mail
Imports System.Security
Imports System.Net.NetworkInformation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these control fields lets methods handle their events through Handles clauses,
    ''' and rebinds those handlers whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents lblusuarioliberacao As Label
    Friend WithEvents lblidpedidoexamelaudoresultado As Label
    Friend WithEvents lblidexamelaudo As Label
    Friend WithEvents lblidpedidoexamelaudo As Label
    Friend WithEvents btnSair As Button
    Friend WithEvents btnImprimir As Button
    Friend WithEvents chkInternet As CheckBox
    Friend WithEvents RichTextBoxPrintCtrl1 As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
    Friend WithEvents txtresultadofolha As RichTextBox
    Friend WithEvents myRichTextBoxEx As RichTextBoxEx.RichTextBoxEx
    Friend WithEvents chkEmail As CheckBox
    Friend WithEvents lblemail As Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chkSolicitaImpressora As CheckBox
    Friend WithEvents lblidclienteint As Label
    Friend WithEvents lblidadestr As Label
    Friend WithEvents lbldatapedido As Label
    Friend WithEvents chkNaoLiberados As CheckBox
    Friend WithEvents chkArquivar As CheckBox
    Friend WithEvents chkNaoMostrarMsg As CheckBox
    Friend WithEvents chkSomenteParciais As CheckBox

    ''' <summary>
    ''' Both flags start False, so nothing about printer choice is assumed until code sets them.
    ''' </summary>
    Dim vSolicitaImpressora As Boolean = False
    Dim vJaEscolheuImpressora As Boolean = False
    Dim vNomeArquivoPDFImpressao As String
    Dim vRtRodape As Boolean
    Dim vFrom As String
    Dim vTo As String
    Dim vSubject As String
    Dim vBody As String
    ''' <summary>
    ''' One MailMessage is created with each form instance and lives as long as the form.
    ''' </summary>
    Dim Mailmsg As New System.Net.Mail.MailMessage
    Dim vEmailCliente As String
    Dim vAssunto As String

    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
    Dim vcodcliente As Integer
    ''' <summary>
    ''' The page counter starts at 1, while the pedido and laudo record cursors below start at 0.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String
    ''' <summary>
    ''' The PrintDocument is created when the form is constructed, and WithEvents lets methods
    ''' handle its events through Handles clauses.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument
    Dim dsPrint As DataSet
    Dim dspedidosexames As DataSet
    Dim dslaudo As DataSet
    Dim qtdRegPedido As Integer
    Dim qtdRegLaudos As Integer
    Dim qtdRegPropriedades As Integer
    Dim vMaiorTamanhoUnd As Integer
    Dim registroAtualPedido As Integer = 0
    Dim registroAtualLaudo As Integer = 0
    Dim vexameatual As Integer
    Dim vModelo As Integer = 0
    ''' <summary>
    ''' The output extension defaults to ".pdf" until code assigns another value.
    ''' </summary>
    Dim vextensao As String = ".pdf"
    Dim qtdLinhasNecessarias As Integer
    Dim vTipoLeiaute As String
    Dim vNomeArquivoPDF As String
    Dim vCaminhoFPT As String
    Dim vimpnomeabaixologo As Boolean = False
    Dim vultimaLinhaGrafico As Integer
    Dim vPastaArquivoPDF As String
    Dim vhashStrG As String
    Dim vNomeArquivo1 As String = ""
    Dim vNomeArquivo2 As String = ""
    Dim vNomeArquivo3 As String = ""
    Dim vProtocoloLM As Integer


    Private m_nFirstCharOnPage As Integer
    Dim checkPrint As Integer

    ''' <summary>
    ''' InitializeComponent must run first, because until it does, the control fields above are
    ''' Nothing and any use of them would fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not when the
            ' call comes from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
