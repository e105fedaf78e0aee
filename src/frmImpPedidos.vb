' Declares the state for a form that prints from a DataSet through a PrintDocument: layout flags,
' line, page and record counters, current name strings and several sets of running totals starting
' at zero. The constructor only builds the designer controls, so these fields hold their declared
' starting values until other members change them.
Imports System.Drawing.Printing


Partial Public Class frmImpPedidos
    Dim vEscolha As String = "Entregues"
    Dim vCampoParametro As String = ""
    Dim qtdExames As Integer
    Dim pLandscape As Boolean


    Private posicaoDaLinha As Integer = 0
    Private posicaoLinhaCab As Integer
    Private linhaAtual As Integer = 0
    Private vPrimeiro As Boolean = True
    Private linhasPorPagina As Integer = 1
    Private vPularPaginaSecao As Boolean = True
    Private vRepeteNome As Boolean = False

    Dim vTotalConvenio As Double = 0.00
    Dim vTotalGCliente As Double = 0.00
    Dim vTotalGDesconto As Double = 0.00
    Dim vTotalGConvenio As Double = 0.00

    Dim vTotalAdiantamento As Double = 0.00
    Dim vValorACobrar As Double = 0.00

    '/Variavel para guardar o total nota do cliente
    Dim vTotalCliente As Double = 0.00

    Dim vTotalGClienteFinal As Double = 0.00
    Dim vTotalGDescontoFinal As Double = 0.00
    Dim vTotalGConvenioFinal As Double = 0.00

    Dim vTotalDesconto As Decimal = 0


    ''' <summary>
    ''' WithEvents lets methods of this class handle the document's events through Handles clauses.
    ''' Each form instance creates and keeps its own document.
    ''' </summary>
    Private WithEvents pdoc As New Printing.PrintDocument
    Private dsPrint As DataSet
    Private qtdRegistros As Integer, paginaAtual As Integer = 1
    Private RelatorioTitulo As String
    Private vRelatorio As String
    Private vTitulo As String
    Private registroAtualTabela As Integer = 0
    Private registroAtualLaudo As Integer = 0
    Private fonteNormal As Font
    Private vidatual As Integer
    Private vconvenio As String = ""
    Private vplano As String = ""
    Private vtabelapreco As String = ""
    Private vreg As Integer = 0

    Private vNomeCliente As String = "", vNomePosto As String = "", vPedido As String = "", vMesAno As String = "", vSecao As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
