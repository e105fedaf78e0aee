' Declares the designer half of a Windows Forms form. The constructor builds its controls, and
' Dispose frees the components container before handing off to the base form. Labels, buttons, a
' combo box, a text box, a picture box and a PrintDocument are WithEvents fields, so Handles
' clauses can bind their events. Private fields hold print paging state, running money totals and
' two arrays, each with its starting value.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Environment
Imports System
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmcaixamovimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the designer's InitializeComponent; the control fields stay Nothing until this call has
    ''' run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, not during finalization, and is
        ' skipped when it was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblSaldoFinalOutros As System.Windows.Forms.Label
    Friend WithEvents lblSaldoFinalCheque As System.Windows.Forms.Label
    Friend WithEvents lblSaldoFinalDinheiro As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbltotalsaidas As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lbltotalentradas As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtIdcc As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents btnDetalhes As System.Windows.Forms.Button
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents lblIdespecie As System.Windows.Forms.Label
    Friend WithEvents lblidbanco As System.Windows.Forms.Label
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    ''' <summary>
    ''' Created by a field initializer, so the PrintDocument exists before the constructor body runs
    ''' InitializeComponent.
    ''' </summary>
    Private WithEvents pdoc As New System.Drawing.Printing.PrintDocument

    Private dsPrint As DataSet
    Private qtdRegistros As Integer
    ''' <summary>
    ''' Page numbering starts at 1, not 0.
    ''' </summary>
    Private paginaAtual As Integer = 1

    Private RelatorioTitulo As String
    Private vTabela As String
    Private vTitulo As String


    ''' <summary>
    ''' Both row counters start at 0.
    ''' </summary>
    Private registroAtualTabela As Integer = 0
    Private registroAtualLaudo As Integer = 0
    Dim fonteNormal As Font
    Dim vidatual As Integer
    Dim vdatamovimento As String = ""
    ''' <summary>
    ''' Totals and balances start at zero as Double.
    ''' </summary>
    Dim vTotalEntradas As Double = 0
    Dim vTotalSaidas As Double = 0
    Dim vSaldo As Double = 0
    Dim vSaldoAtual As Double = 0
    ''' <summary>
    ''' Declared as untyped Array with no initializer, so both remain Nothing until something
    ''' assigns them.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
End Class
