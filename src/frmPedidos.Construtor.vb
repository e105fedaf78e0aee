Imports System.Data.OleDb
Imports BarCode
Imports MySql.Data.MySqlClient
Imports Npgsql

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region "Declaração de Variáveis"

    'Exigido pelo Windows Form Designer

    Private vAtualizarOCaixaDiario As Boolean = False

    Dim vatualizarCAR As Boolean = False

    Dim vAlterouPlano As Boolean = False
    Dim vPlanoAtual As String = ""

    Dim vdtcoleta As String = ""
    Dim vhrcoleta As String = ""

    ''' <summary>
    ''' Keeps the connection string as it was when the form opened, even if modJalnenex.strConexao
    ''' changes afterwards.
    ''' </summary>
    Dim strConexaoOriginal As String = modJalnenex.strConexao

    ''' <summary>
    ''' Built once when the form is created, so later changes to the modJalnenex web settings do not
    ''' reach this form.
    ''' </summary>
    Dim strConexaoResultadoWeb As String = "server=" + modJalnenex.vIPServerWeb +
                   ";User Id=" + modJalnenex.vUserBancoWeb +
                   ";password=" + modJalnenex.vPswBancoWeb +
                   ";Persist Security Info=True;database=" +
                   modJalnenex.vDataBaseNameWeb +
                   ";port=" + modJalnenex.vPortaBaseWeb

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is always disposed, even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
