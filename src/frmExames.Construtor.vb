' Builds a MySQL connection string for the web results database and saves the current connection
' string before the designer creates the form's controls, then releases designer components when
' the form is disposed.
Imports MySql.Data.MySqlClient
Imports RichTextBoxPrintCtrl
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class frmExames
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Sub New()

        MyBase.New()
        ' The string is assembled from the web server globals, so they must already be set when
        ' the form is constructed.
        strConexaoResultadoWeb = "server=" + vIPServerWeb + ";User Id=" + vUserBancoWeb + ";password=" + vPswBancoWeb + ";Persist Security Info=True;database=" + vDataBaseNameWeb + ";port=" + vPortaBaseWeb + ""
        strConexaoOriginal = strConexao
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
            ' Placed in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
