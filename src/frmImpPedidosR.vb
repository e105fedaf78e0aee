'  OBSERVACOES :
'
'06/01/10     - Inclusão de Exames isolados
'04/12/12     - Inclusão de Intervalo de datas  
'               Substituição de Alteração de convênio pelo Status em que o pedido está incluído na lista
'21/03/15     - Inclusão de cboStatus (Acesso direto ao campo das tabelas de dados dos pedidos)
'23/03/2015   - Renomeação do Formulário (impressão de relatórios)
'   
''' <summary>
''' This screen collects the report or chart filters and hands them to frmImp, which it shows
''' modally.
''' </summary>
Public Class frmImpPedidosR
    ''' <summary>
    ''' vEscolha holds the status text last chosen in cboStatus. Both print paths copy it into the
    ''' criteria line, and it reads "Entregues" until the user picks a status.
    ''' </summary>
    Dim vEscolha As String = "Entregues"
    Dim vCampoParametro As String = ""
    ''' <summary>
    ''' Two-character report or chart code cut from the start of the selected combo text, for
    ''' example "04" from an item reading "04 - ...".
    ''' </summary>
    Dim vRelatorio As String = ""
    ''' <summary>
    ''' Title sent to frmImp. It is taken from the combo text, and some report codes replace it with
    ''' a fixed title.
    ''' </summary>
    Dim vTitulo As String = ""
    ''' <summary>
    ''' Both print methods declare a local Boolean with this name. The value they send to
    ''' frmImp.lblStatus is that local, which becomes the text "True" or "False", and not this
    ''' field.
    ''' </summary>
    Dim vTodos As String = ""

    Private Sub FrmImpPedidosR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Applies the shared form setup before the combos are filled and the defaults are set.
        modJalnenex.ConfigForm(Me)

        'Preenche Combos
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
        ' The all-insurers entry is added after the database names, so it is the last item. Its id
        ' "9999" is the same value checaConvenio assigns for it.
        cboidconvenio.Items.Add("TODOS OS CONVÊNIOS")
        cboidconvenio.SelectedText = "TODOS OS CONVÊNIOS"
        lblidconvenio.Text = "9999"

        EncheComboDesc(cboidinstituicao, "tbinstituicoes", "razaosocial", "idinstituicao", "razaosocial")
        cboidinstituicao.Items.Add("TODAS")
        cboidinstituicao.SelectedText = "TODAS"

        EncheComboDesc(cboidrequisitante, "tbrequisitantes", "nome", "idrequisitante", "nome")
        cboidrequisitante.Items.Add("TODOS")
        cboidrequisitante.SelectedText = "TODOS"

        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        cboidpostodecoleta.Items.Add("TODOS")
        cboidpostodecoleta.Text = "TODOS"

        cboStatus.Text = "TODOS"

        ' Builds the first day of the current month as day/month/year text and parses it with
        ' CDate in the current culture, so the range defaults to month start through today.
        mskdata1.Text = CDate("01/" & Month(Today()) & "/" & Year(Today()))
        mskdata2.Text = Today.ToShortDateString
        ' Setting index 0 also raises cboRelatorio_SelectedIndexChanged, which fills and hides the
        ' statistics combo.
        cboRelatorio.SelectedIndex = 0
        cboGrafico.SelectedIndex = 0

        ' The exam grid is filled once at load. Rows are shown only when rbSelecionar widens the
        ' form.
        montaGridExames ' monta grid de exames
    End Sub

    ''' <summary>
    ''' LostFocus and SelectedIndexChanged both call checaConvenio, so a typed name and a picked
    ''' name both resolve to an id in lblidconvenio.
    ''' </summary>
    Private Sub cboidconvenio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidconvenio.LostFocus
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        checaConvenio()
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidconvenio.SelectedIndexChanged
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        checaConvenio()
    End Sub

    ''' <summary>
    ''' Keeps lblidconvenio in step with the combo text: "9999" for all insurers, the found id for a
    ''' known name, and empty for an unknown name. An empty label later fails the IsNumeric check in
    ''' both print methods and shows "Selecione um convênio".
    ''' </summary>
    Private Sub checaConvenio()
        If cboidconvenio.Text = "" Then Exit Sub

        If cboidconvenio.Text = "TODOS OS CONVÊNIOS" Then
            lblidconvenio.Text = "9999"
        Else
            Dim vConv As New clnConvenios

            ' The lookup matches on the exact name text. NumRegistros of zero means no insurer has
            ' that name.
            vConv.Buscar("nome", Me.cboidconvenio.Text)

            If vConv.NumRegistros = 0 Then
                MsgBox("Convênio não cadastrado", MsgBoxStyle.Information, Me.Text)
                Me.cboidconvenio.Text = ""
                lblidconvenio.Text = ""
            Else
                lblidconvenio.Text = vConv.idconvenio

            End If

        End If
    End Sub

    Private Sub cboidrequisitante_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboidrequisitante.SelectedIndexChanged
        If Trim(cboidrequisitante.Text) = "" Or cboidrequisitante.Text = "TODOS" Then cboidrequisitante.Text = "TODOS" : Exit Sub


        ' BuscaCodigoLabel writes the found id into lblidrequisitante. After a failed lookup only
        ' the combo text is cleared here.
        If Not BuscaCodigoLabel(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante", 0) Then
            MsgBox("Médico não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidrequisitante.Text = ""
        Else
        End If
    End Sub

    Private Sub cboidrequisitante_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidrequisitante.LostFocus
        cboidrequisitante.BackColor = vCorPadraoCampo

        ' "0" is the id sent to frmImp when every requester is wanted.
        If cboidrequisitante.Text.Trim = "" Or cboidrequisitante.Text = "TODOS" Then lblidrequisitante.Text = "0" : Exit Sub

        If Not BuscaDescricao(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante") Then
            ' Only the No answer clears the name and the id and puts focus back. A Yes answer
            ' leaves both as they are.
            If MsgBox("Médico não cadastrado" & vbCr & "Deseja cadastrá-lo agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                cboidrequisitante.Text = ""
                lblidrequisitante.Text = ""
                cboidrequisitante.Focus()
            Else
            End If
        Else
        End If
    End Sub

    Private Sub cboidinstituicao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboidinstituicao.SelectedIndexChanged
        ' This mirrors the requester handler. A blank entry becomes "TODAS", and the id label is
        ' left for LostFocus to set.
        If Trim(cboidinstituicao.Text) = "" Or cboidinstituicao.Text = "TODAS" Then cboidinstituicao.Text = "TODAS" : Exit Sub

        If Not BuscaCodigoLabel(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao", 0) Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidinstituicao.Text = ""
        Else
        End If
    End Sub

    Private Sub cboidinstituicao_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidinstituicao.LostFocus
        cboidinstituicao.BackColor = vCorPadraoCampo

        ' "0" is the institution id sent to frmImp for all institutions.
        If cboidinstituicao.Text.Trim = "" Or cboidinstituicao.Text = "TODAS" Then lblidinstituicao.Text = "0" : Exit Sub

        ' An unknown name clears both the text and the id and keeps focus on the combo until a
        ' valid name or "TODAS" is entered.
        If Not BuscaDescricao(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao") Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Exclamation, Me.Text)
            cboidinstituicao.Text = ""
            lblidinstituicao.Text = ""
            cboidinstituicao.Focus()
        Else
        End If
    End Sub

    Private Sub cboidinstituicao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboidinstituicao.KeyPress
        ' Enter acts as Tab. Setting Handled stops the combo from processing the Enter key itself.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub mskdata1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskdata1.ValueChanged
        ' mskMesAno is filled only when both dates parse, both years are after 1900, and both fall
        ' in the same month and year. Otherwise the earlier value stays.
        If Not (IsDate(Me.mskdata1.Text) And IsDate(Me.mskdata2.Text)) Then Exit Sub
        If Not (Year(CDate(mskdata1.Text)) > 1900 And Year(CDate(mskdata2.Text)) > 1900) Then Exit Sub
        If Not (Month(CDate(mskdata1.Text)) = Month(CDate(mskdata2.Text)) And Year(CDate(mskdata1.Text)) = Year(CDate(mskdata2.Text))) Then Exit Sub

        ' Reads fixed character positions, so it relies on dd/mm/yyyy text. For example,
        ' "15/08/YYYY" gives "08" followed by the four year digits.
        mskMesAno.Text = Mid(mskdata1.Text, 4, 2) + Mid(mskdata1.Text, 7, 4)
    End Sub

    ''' <summary>
    ''' Same rule as mskdata1_ValueChanged, so changing either end of the range keeps mskMesAno in
    ''' step.
    ''' </summary>
    Private Sub mskdata2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskdata2.ValueChanged
        If Not (IsDate(Me.mskdata1.Text) And IsDate(Me.mskdata2.Text)) Then Exit Sub
        If Not (Year(CDate(mskdata1.Text)) > 1900 And Year(CDate(mskdata2.Text)) > 1900) Then Exit Sub
        If Not (Month(CDate(mskdata1.Text)) = Month(CDate(mskdata2.Text)) And Year(CDate(mskdata1.Text)) = Year(CDate(mskdata2.Text))) Then Exit Sub

        mskMesAno.Text = Mid(mskdata1.Text, 4, 2) + Mid(mskdata1.Text, 7, 4)
    End Sub

    Private Sub CboStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStatus.SelectedIndexChanged
        ' Every control is first put back to its default visibility, so switching between statuses
        ' never leaves an earlier layout behind.
        Label7.Visible = True
        cboidconvenio.Visible = True
        Label4.Visible = False
        mskMesAno.Visible = False
        chkSaltarPagina.Visible = False

        cboidinstituicao.Visible = True
        cboidrequisitante.Visible = True
        Label6.Visible = True
        Label9.Visible = True
        ' Statuses whose text starts with "02" or "03" swap the insurer picker for the month/year
        ' field.
        If Mid(cboStatus.Text, 1, 2) = "02" Or Mid(cboStatus.Text, 1, 2) = "03" Then
            Label7.Visible = False
            cboidconvenio.Visible = False
            Label4.Visible = True
            mskMesAno.Visible = True
        ElseIf Mid(cboStatus.Text, 1, 2) = "07" Then
            ' A "07" status is rewritten to "Digitar" and the start date is moved to today. The
            ' lines below therefore read "Digitar", not the "07" text.
            cboStatus.Text = "Digitar"
            mskdata1.Text = Today.ToShortDateString
            cboidinstituicao.Visible = False
            cboidrequisitante.Visible = False
            Label6.Visible = False
            Label9.Visible = False
        End If
        ' Read after any rewrite above, so vEscolha and vCampoParametro match the final combo
        ' text.
        vEscolha = cboStatus.Text
        vCampoParametro = ""
        ' Exact text match. For example, "Imprimir" selects tbpedidosexameslaudos.dataimpressao,
        ' and an unlisted text keeps the empty value set just above.
        Select Case cboStatus.Text
            Case "Entregue"
                vCampoParametro = ""
            Case "Entregar"
                vCampoParametro = "tbpedidosexameslaudos.dataentrega"
            Case "Imprimir"
                vCampoParametro = "tbpedidosexameslaudos.dataimpressao"
            Case "Digitar"
                vCampoParametro = "tbpedidosexameslaudos.datadigitacao"
            Case "Coletar"
                vCampoParametro = "tbpedidosexames.datacoleta"
            Case "Liberar"
                vCampoParametro = "tbpedidosexameslaudos.dataliberacao"
        End Select

    End Sub


    Private Sub CmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        ' Both dates must parse before any report runs. The next line rejects a start date later
        ' than the end date.
        If Not (IsDate(Me.mskdata1.Text)) Or Not (IsDate(Me.mskdata2.Text)) Then MsgBox("Informe um intervalo válido entre as datas", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
        If CDate(mskdata1.Text) > CDate(mskdata2.Text) Then MsgBox("A data final não pode ser inverior que a data inicial", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
        ' The tab chosen decides between the report path and the chart path. Each path receives
        ' the first two characters of its combo text as the code.
        If TabControl1.SelectedTab.Name = "TabPage1" Then
            vRelatorio = Mid(cboRelatorio.Text, 1, 2)
            imprimePedidos(vRelatorio)
        Else
            vRelatorio = Mid(cboGrafico.Text, 1, 2)
            imprimePedidosGraficos(vRelatorio)
        End If
    End Sub

    Private Sub imprimePedidos(pRelatorio As String)
        Dim vTodos As Boolean = (cboStatus.Text.ToUpper = "TODOS")

        vTitulo = ""
        Dim vCriterioImp As String = ""
        ' Characters from position 6 onward form the title, which assumes a code prefix such as
        ' "04 - " in the item text.
        vTitulo = Mid(cboRelatorio.Text, 6, 50)
        ' Requester and institution appear in the criteria only when they are not their
        ' all-entries value. Each name is cut to 20 characters.
        vCriterioImp = "Posto: " & cboidpostodecoleta.Text & " Convênio: " & cboidconvenio.Text & " Status: " & vEscolha & " Período: " & mskdata1.Text & " à " & mskdata2.Text & " " & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")

        Dim vListaExames As String = ""
        Dim vQtdExames As Integer = 0

        'Exames isolados
        If rbSelecionar.Checked Then
            ' Builds a parenthesised id list from the checked grid rows. With ids 3 and 7 checked,
            ' the text goes "3, 7, " then "(3, 7,)" then "(3, 7)". With nothing checked, the list
            ' stays empty and the count is 0.
            For i As Integer = 0 To (dgvexames.RowCount - 1) Step 1
                If dgvexames.Rows(i).Cells("selecao").Value = True Then
                    vListaExames = vListaExames & dgvexames.Rows(i).Cells("idExame").Value & ", "
                    vQtdExames = vQtdExames + 1
                End If
            Next
            If Trim(vListaExames) > "" Then
                vListaExames = "(" & Trim(vListaExames) & ")"
            End If
            ' Trim removed the trailing space, so the last separator sits directly before ")" and
            ' is dropped here.
            vListaExames = vListaExames.Replace(",)", ")")
            vCriterioImp = vCriterioImp + " Exames Selecionados: " + vQtdExames.ToString
        End If

        ' Codes "01" to "14" each require a numeric insurer id. "9999" passes, but a label emptied
        ' by a failed lookup does not. Code "15" checks for a statistic instead, and an unlisted
        ' code goes straight to frmImp.
        Select Case pRelatorio.ToUpper
            Case "01"
                'Rel. de pedidos por período (vl_1 - Opção de escolher % ou Total)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "02"
                'Rel. de pedidos SUS (exames realizados - Mod. 01)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "03"
                'Rel. de pedidos SUS (Boletim de Produção Ambulatorial - BPA)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "04"
                'Rel. de Exames por período
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "05"
                'Rel. de pedidos por período - Mod. 02
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "06"
                'Rel. mensal de procedimentos por posto de coleta
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "07"
                'Mapa de Exames por Período
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "08"
                'Rel. de Exames por período (fatura)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "09"
                'Rel. de Pacientes com nº Autorização
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
                ' The FAA title applies only when the chosen insurer id equals modJalnenex.vidSUS.
                If lblidconvenio.Text = modJalnenex.vidSUS Then vTitulo = "RELAÇÃO DE PACIENTES COM Nº DE FICHA DE ATENDIMENTO AMBULATORIAL - FAA " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
            Case "10"
                'Rel. de Exames por período (fatura)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            Case "11"
                'Rel. de Exames agrupado por exame
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
                ' These fixed titles replace the title taken from the combo text.
                vTitulo = "RELAÇÃO DE EXAME AGRUPADOS POR EXAME"
            Case "12"
                'Rel. de Dados de Acesso à Internet
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
                vTitulo = "DADOS DE ACESSO À INTERNET"

            Case "13"
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
                'Rel. de Exames por período (fatura)
            Case "14"
                'Rel. de Exames por período (fatura) (inclui data de Coleta)
                If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
            ' Only this code skips the insurer check. It stops when no statistic is chosen.
            Case "15"
                'Relatório de Estatísticas
                If cboidestatistica.Text = "" Then MsgBox("Selecione uma estatística. Se não existir nenhuma, crie uma pelo menu Tabelas Auxiliares", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub
        End Select


        'carrega variáveis de impressão
        frmImp.Text = Me.Text
        ' frmImp receives all filters through its own labels and checkboxes, so every assignment
        ' must happen before ShowDialog.
        frmImp.lbltitulo.Text = vTitulo
        frmImp.lblCod1.Text = pRelatorio
        frmImp.lbldata1.Text = mskdata1.Text
        frmImp.lblcriterio.Text = vCriterioImp
        frmImp.lbldata2.Text = mskdata2.Text
        frmImp.lblidconvenio.Text = Me.lblidconvenio.Text
        frmImp.lblidinstituicao.Text = Me.lblidinstituicao.Text
        frmImp.lblidrequisitante.Text = Me.lblidrequisitante.Text
        frmImp.lblidpostodecoleta.Text = Me.lblidpostodecoleta.Text
        ' Sends the local Boolean, which becomes "True" or "False" as text.
        frmImp.lblStatus.Text = vTodos
        frmImp.lblparametro.Text = vCampoParametro
        frmImp.chkPDF.Checked = chkPDF.Checked
        frmImp.chkDiretoImpressora.Checked = chkImpressora.Checked
        frmImp.Owner = Nothing
        ' An empty list means no exam filter. A filled list has the form "(3, 7)".
        frmImp.lblListaExames.Text = vListaExames
        ' Owner is cleared and then set to this form before frmImp is shown.
        frmImp.Owner = Me
        'Exibe o resultado do relatório
        frmImp.ShowDialog()

    End Sub

    Private Sub imprimePedidosGraficos(pRelatorio As String)
        Dim vTodos As Boolean = (cboStatus.Text.ToUpper = "TODOS")
        vTitulo = ""
        Dim vCriterioImp As String = ""

        ' Every chart code requires a numeric insurer id, unlike the report path, where code "15"
        ' skips this check.
        If Not IsNumeric(lblidconvenio.Text) Then MsgBox("Selecione um convênio", vbExclamation + MsgBoxStyle.OkOnly, Me.Text) : Exit Sub

        vTitulo = Mid(cboGrafico.Text, 6, 50)
        vCriterioImp = "Posto de Coleta: " & cboidpostodecoleta.Text & " Convênio: " & cboidconvenio.Text & " Status: " & vEscolha & " Período: " & mskdata1.Text & " à " & mskdata2.Text & " " & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
        Select Case pRelatorio.ToUpper
            Case "01"
            Case "02"
                ' DateDiff by month counts month boundaries and ignores the day. For example,
                ' January 1 to January 31 of the next year counts 12 and is accepted.
                If DateDiff(DateInterval.Month, CDate(mskdata1.Text), CDate(mskdata2.Text)) > 12 Then
                    MsgBox("Selecione um intervalo máximo de 12 meses", vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If
            Case "03"
                ' Counts whole days. For example, the 1st to the 8th gives 7 and is accepted,
                ' while the 1st to the 9th gives 8 and is rejected.
                If DateDiff(DateInterval.Day, CDate(mskdata1.Text), CDate(mskdata2.Text)) > 7 Then
                    MsgBox("Selecione um intervalo máximo de 7 dias", vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If
        End Select

        'carrega variáveis de impressão
        frmImp.Text = "Impressão de Gráficos"
        frmImp.lbltitulo.Text = vTitulo
        frmImp.lblCod1.Text = pRelatorio
        frmImp.lblcriterio.Text = vCriterioImp
        frmImp.lbldata1.Text = mskdata1.Text
        frmImp.lbldata2.Text = mskdata2.Text
        frmImp.lblidconvenio.Text = Me.lblidconvenio.Text
        frmImp.lblidinstituicao.Text = Me.lblidinstituicao.Text
        frmImp.lblidrequisitante.Text = Me.lblidrequisitante.Text
        ' Like the report path, this sends the local Boolean as "True" or "False" text.
        frmImp.lblStatus.Text = vTodos
        frmImp.lblparametro.Text = vCampoParametro
        frmImp.lblidpostodecoleta.Text = Me.lblidpostodecoleta.Text
        frmImp.chkPDF.Checked = chkPDF.Checked
        frmImp.chkDiretoImpressora.Checked = chkImpressora.Checked
        frmImp.Owner = Nothing
        frmImp.Owner = Me
        'Exibe o resultado do relatório
        frmImp.ShowDialog()

    End Sub


    Private Sub BtnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Direct printing and PDF output exclude each other. Checking the printer box unchecks and
    ''' disables PDF, and unchecking it only re-enables PDF.
    ''' </summary>
    Private Sub ChkImpressora_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImpressora.CheckedChanged
        chkPDF.Enabled = True
        If chkImpressora.Checked Then
            chkPDF.Checked = False
            chkPDF.Enabled = False
        End If
    End Sub

    Private Sub mskdata1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskdata1.LostFocus
        ' Acts only on the chart tab. When the chart at index 2 is selected, the end date is
        ' copied from the start date, which gives a one-day range.
        If TabControl1.SelectedTab.Name <> "TabPage2" Then Exit Sub
        If Not IsDate(mskdata1.Text) Then Exit Sub
        If cboGrafico.SelectedIndex = 2 Then mskdata2.Text = mskdata1.Text
    End Sub

    Private Sub cboidpostodecoleta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.GotFocus
        ' The highlight colour set here is replaced by vCorPadraoCampo in the LostFocus handler.
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then cboidpostodecoleta.Text = "TODOS" : lblidpostodecoleta.Text = "" : Exit Sub

        If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
        Else
        End If
    End Sub

    Private Sub cboidpostodecoleta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo

        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then cboidpostodecoleta.Text = "TODOS" : lblidpostodecoleta.Text = "" : Exit Sub

        ' An unknown name clears both the text and the id and returns focus, so the id never stays
        ' out of step with the text.
        If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            lblidpostodecoleta.Text = ""
            cboidpostodecoleta.Focus()
        Else
        End If

    End Sub

    Private Sub RbTodosExames_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTodosExames.CheckedChanged
        ' The narrow width hides the exam grid. The wide width shows it, together with GroupBox4,
        ' when individual exams are to be selected.
        If rbTodosExames.Checked Then Me.Width = 559 Else Me.Width = 941
        GroupBox4.Visible = rbSelecionar.Checked
    End Sub

    Private Sub montaGridExames()
        'Exames da OS
        Dim ds As New DataSet
        Dim vExame As New clnExames
        Dim total As Integer

        ' Loads every exam whose idexame is not "0". Rows are added unchecked, in the column order
        ' selection, id, description.
        ds = vExame.Pesquisar("idexame", "<>", "0", "")

        ' Clearing first means a reload never duplicates rows.
        dgvexames.Rows.Clear()

        For total = 0 To ds.Tables(0).Rows.Count - 1
            dgvexames.Rows.Add(False, ds.Tables(0).Rows(total)("idexame"), ds.Tables(0).Rows(total)("descricao"))
        Next

        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the same list as imprimePedidos, padded with one space on each side. For example,
    ''' checked ids 3 and 7 give " (3, 7) ", and no selection gives two spaces.
    ''' </summary>
    Public Function PegaExame() As String
        'Exames da OS
        Dim vRet As String = ""

        For i As Integer = 0 To (dgvexames.RowCount - 1) Step 1
            If dgvexames.Rows(i).Cells("selecao").Value = True Then vRet = vRet & dgvexames.Rows(i).Cells("idExame").Value & ", "
        Next
        If Trim(vRet) > "" Then
            vRet = "(" & Trim(vRet) & ")"
        End If
        vRet = vRet.Replace(",)", ")")
        vRet = " " + vRet + " "
        Return vRet
    End Function

    Private Sub cboRelatorio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRelatorio.SelectedIndexChanged
        ' The statistics picker is shown only for the item at index 14. Its list is refilled every
        ' time the report selection changes.
        Label12.Visible = (cboRelatorio.SelectedIndex = 14)
        cboidestatistica.Visible = (cboRelatorio.SelectedIndex = 14)
        EncheCombo(cboidestatistica, "tbrestatisticas", "descricao", 0, 1)
    End Sub
End Class
