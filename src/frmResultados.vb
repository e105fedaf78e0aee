' Backs the results form: it declares the buttons, the checkbox and the columns of a grid that
' lists an order's exams and their reports, and handles closing the form. carregaGridExames reads
' the order code typed in txtCodigo and queries exam and report rows through
' clnPedidosexameslaudos.PesquisarGridExamesLaudos. It then passes the resulting DataSet to
' mostragridexames, so the textbox, the query and the display run in that order on each call.
Imports System.Text

Partial Public Class frmResultados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declaring these WithEvents lets handlers in any part of this partial class attach through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btnInternetParciais As System.Windows.Forms.Button
    Friend WithEvents chkSomenteParciais As System.Windows.Forms.CheckBox
    Friend WithEvents btnApoio As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid's columns include checkbox columns for row selection, e-mail sending and other
    ''' yes/no flags, and text columns for identifiers, dates and status.
    ''' </summary>
    Friend WithEvents selecao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idpedidoexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents material As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents senhaautorizacaoconvenio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataautorizacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataprevistaentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resultado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents enviaremail As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idpedidoexamelaudo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descexamelaudo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents apoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numeroapoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataenvioapoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horarioenvioapoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataretornoapoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horarioretornoapoio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datadigitacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataliberacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataimpressao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataenviointernet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents statusenviointernet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexamelaudo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idmaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents permiteliberacaoeletronica As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents deveguia As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents materialpendente As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PossuiParcial As System.Windows.Forms.DataGridViewCheckBoxColumn


    ''' <summary>
    ''' Close on a form opened with Show also disposes it, while a form opened with ShowDialog is
    ''' only hidden.
    ''' </summary>
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the exam grid for the order whose code is in txtCodigo, filtering
    ''' tbpedidosexames.idpedido by equality with an integer-typed value.
    ''' </summary>
    Private Sub carregaGridExames()

        ' The empty DataSet made here is always replaced by the query result in both branches
        ' below.
        Dim dsgridexames As New DataSet

        Dim dados As New clsDados
        Dim sql As New StringBuilder
        Dim clnExames As New clnPedidosexameslaudos

        ' IsNumeric also accepts text such as "12.5", which is passed on unchanged as the filter
        ' value.
        If IsNumeric(txtCodigo.Text) Then
            dsgridexames = clnExames.PesquisarGridExamesLaudos("tbpedidosexames.idpedido", "=", txtCodigo.Text, "System.Integer", 100, "", "", False)
        Else
            ' For empty or non-numeric input the query runs with this fixed literal id, so
            ' mostragridexames still receives a fresh query result.
            dsgridexames = clnExames.PesquisarGridExamesLaudos("tbpedidosexames.idpedido", "=", "99999990", "System.Integer", 100, "", "", False)
        End If

        'mostragridexames
        mostragridexames(dsgridexames)

    End Sub
End Class
