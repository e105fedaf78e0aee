Partial Public Class frmLiberacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the layout to release (lblidpedidoexamelaudo) and shows its report in the preview:
    ''' a FOLHA layout prints with rptLaudoFolha, the others with rptLaudo.
    ''' </summary>
    Private Sub frmLiberacao_Load(sender As Object, e As EventArgs) Handles Me.Load
        ConfigForm(Me)
        ' Without a numeric id, nothing is queried and no PrintPage handler is attached to pdoc.
        If Not IsNumeric(lblidpedidoexamelaudo.Text) Then Exit Sub
        Dim l As New clnPedidosexameslaudos
        dslaudo = l.PesquisarLaudosLiberacao("tbpedidosexameslaudos.idpedidoexamelaudo", "=", lblidpedidoexamelaudo.Text, "System.Integer")
        qtdRegLaudos = dslaudo.Tables(0).Rows.Count
        ' registroAtualLaudo restarts at 0 so the report draws from the first row.
        registroAtualLaudo = 0
        ' With no rows, the release labels, the buttons and the print handler are left as they
        ' were.
        If qtdRegLaudos = 0 Then Exit Sub
        mostraLiberacao()

        Dim oLeiaute As New clnExameslaudos
        oLeiaute.Buscar("idexamelaudo", dslaudo.Tables(0).Rows(0)("idexamelaudo"))
        ' rptLaudoFolha is used only when exactly one layout record is found and its tipoleiaute
        ' is 1. Any other count or type falls back to rptLaudo.
        If oLeiaute.NumRegistros = 1 AndAlso oLeiaute.tipoleiaute = 1 Then
            ' rptLaudoFolha reads the order from the first row of dspedidosexames.
            dspedidosexames = New clnPedidosexames().Pesquisar("idpedido", "=", lblidpedido.Text, "System.Integer")
            ' pdoc is shared with btnImprimir_Click, so the preview and the printed copy are drawn
            ' by the same handler.
            AddHandler pdoc.PrintPage, AddressOf rptLaudoFolha
        Else
            dsPrint = New clnExameslaudospropriedades().Pesquisar("idexamelaudo", "=", dslaudo.Tables(0).Rows(0)("idexamelaudo"), "System.Integer", "ESPECÍFICO")
            AddHandler pdoc.PrintPage, AddressOf rptLaudo
        End If
        Try
            dlgVisualiza.Document = pdoc
        Catch ex As Exception
            MsgBox("Erro montando a visualização do laudo: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Shows who released the layout and when, and enables Liberar or Desfazer to match.
    ''' </summary>
    Private Sub mostraLiberacao()
        Dim l As New clnPedidosexameslaudos
        l.Buscar("idpedidoexamelaudo", CInt(lblidpedidoexamelaudo.Text))
        ' A release date in year 1900 or earlier counts as not released, so the date, time and
        ' user labels show blank.
        Dim vLiberado As Boolean = l.dataliberacao.Year > 1900
        ' IIf evaluates both branches before choosing, so each liberacao field is read even when
        ' the exam is not released.
        lbldataliberacao.Text = IIf(vLiberado, l.dataliberacao.ToShortDateString, "")
        lblhorarioliberacao.Text = IIf(vLiberado, l.horarioliberacao, "")
        lblusuarioliberacao.Text = IIf(vLiberado, l.usuarioliberacao, "")
        lblnomeusuarioliberacao.Text = ""
        If vLiberado Then
            Dim u As New clnUsuarios
            u.Buscar("idusuario", l.usuarioliberacao)
            ' If the user id is not found, the name label stays blank.
            If u.NumRegistros > 0 Then lblnomeusuarioliberacao.Text = u.nome
        End If
        ' Exactly one of the two buttons is enabled, matching the stored state.
        btnAssinar.Enabled = Not vLiberado
        btnRemoverAss.Enabled = vLiberado
    End Sub

    Private Sub gravaLiberacao(pLiberar As Boolean)
        Try
            ' If LiberarLaudo throws, the error is shown and neither the log entry nor the label
            ' refresh happens.
            LiberarLaudo(CInt(lblidpedidoexamelaudo.Text), pLiberar)
        Catch ex As Exception
            MsgBox("Erro gravando a liberação: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' Val turns a non-numeric order label into 0 for the log.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, IIf(pLiberar, "Liberação", "Desfez a liberação") & " do exame " & lblDescExame.Text & ". Pedido: " & lblidpedido.Text, Val(lblidpedido.Text), Nothing, Nothing, "tbpedidosexameslaudos", varCodUsuario)
        ' Labels and buttons are reloaded from the stored record rather than set from pLiberar.
        mostraLiberacao()
    End Sub

    Private Sub btnAssinar_Click(sender As Object, e As EventArgs) Handles btnAssinar.Click
        If Not IsNumeric(lblidpedidoexamelaudo.Text) Then Exit Sub
        gravaLiberacao(True)
    End Sub

    Private Sub btnRemoverAss_Click(sender As Object, e As EventArgs) Handles btnRemoverAss.Click
        If Not IsNumeric(lblidpedidoexamelaudo.Text) Then Exit Sub
        ' Only an explicit Yes undoes the release.
        If MsgBox("Desfazer a liberação deste exame?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        gravaLiberacao(False)
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' Printing requires dslaudo, which Load fills only when the id is numeric.
        If dslaudo Is Nothing Then Exit Sub
        pdoc.Print()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmLiberacao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
    End Sub

End Class
