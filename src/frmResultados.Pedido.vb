' Loads one pedido record by the number typed in txtCodigo, fills the header labels from the
' related records, and drives a grid of exam rows in which the selected row's collection, typing
' and release dates decide which action buttons are enabled. mostraItem copies the selected row's
' ids into hidden labels, and the collection, typing, release and print buttons pass those labels
' and txtCodigo to modal child forms. After a child form closes, the action handlers reload the
' grid with carregaGridExames, and typing, release and printing also write a log entry. A record
' must be loaded through txtCodigo_LostFocus and a row must be shown by mostraItem before the
' action buttons have ids to pass on.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Management
Imports System.IO.File
Imports Excel = Microsoft.Office.Interop.Excel
Imports ClosedXML.Excel
Imports Jalnenex.clnContas


Partial Public Class frmResultados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the pedido by the numeric code and fills GroupBox1 from it and from five related
    ''' lookups, or reports that it was not found. On success the code field stays disabled until
    ''' cmdCancelar_Click runs.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        Dim cpedidos As New clnPedidos
        Dim cpostos As clnPostosdecoleta
        Dim cclientes As clnClientes
        Dim crequisitantes As clnRequisitantes
        Dim cconvenios As clnConvenios
        Dim cconvenioplanos As clnConvenioplanos


        txtCodigo.BackColor = vCorPadraoCampo
        ' Blank or non-numeric input leaves the form untouched and the field still enabled.
        If txtCodigo.Text.Trim = Nothing Or Not IsNumeric(txtCodigo.Text) Then Exit Sub

        ' The field is locked so the code cannot change while its record is on screen.
        txtCodigo.Enabled = False

        cpedidos.idpedido = txtCodigo.Text
        cpedidos.Buscar("idpedido", txtCodigo.Text)

        ' Clearing happens after the lookup and on both paths, so labels from the previous record
        ' never survive.
        LimparForm(GroupBox1)

        If cpedidos.NumRegistros > 0 Then
            txtCodigo.Text = cpedidos.idpedido

            ' A year of 1900 or earlier is treated as no date, and lbldata stays as LimparForm
            ' left it.
            If Year(cpedidos.data) > 1900 Then lbldata.Text = cpedidos.data

            lblidusuario.Text = cpedidos.idusuario

            mskqtdexames.Text = cpedidos.qtdexames
            lblhorario.Text = cpedidos.horario

            cpostos = New clnPostosdecoleta
            cpostos.Buscar("idpostodecoleta", cpedidos.idpostodecoleta)
            ' Each related lookup fills its label only when exactly one row matches. Zero or
            ' several matches leave the label blank.
            If cpostos.NumRegistros = 1 Then
                lblidpostodecoleta.Text = cpostos.descricao
            End If
            cpostos = Nothing

            cclientes = New clnClientes
            cclientes.Buscar("idcliente", cpedidos.idcliente)
            If cclientes.NumRegistros = 1 Then
                lblcliente.Text = cclientes.nome
                lblidcliente.Text = cclientes.idcliente

                lblemail.Text = cclientes.email
                ' Only the inner empty-string test triggers generation. The new value is built
                ' from today's short date, the first eight characters of the time of day (for
                ' 14:03:27.1234567 that is 14:03:27) and the client id, and is saved at once by
                ' EditarSenha.
                If IsDBNull(cclientes.senhaweb) Or IsNothing(cclientes.senhaweb) Or cclientes.senhaweb = "" Then
                    If cclientes.senhaweb = "" Then
                        cclientes.senhaweb = geraSenhaResultadoInternet(Date.Today.ToShortDateString, Mid(Date.Now.TimeOfDay.ToString, 1, 8), cclientes.idcliente)
                        cclientes.idcliente = cclientes.idcliente
                        cclientes.EditarSenha()
                    End If
                End If
            End If
            cclientes = Nothing

            crequisitantes = New clnRequisitantes
            crequisitantes.Buscar("idrequisitante", cpedidos.idrequisitante)
            If crequisitantes.NumRegistros = 1 Then lblidrequisitante.Text = crequisitantes.nome
            crequisitantes = Nothing


            cconvenios = New clnConvenios
            cconvenios.Buscar("idconvenio", cpedidos.idconvenio)
            If cconvenios.NumRegistros = 1 Then
                lblidconvenio.Text = cconvenios.nome
            End If
            cconvenios = Nothing

            cconvenioplanos = New clnConvenioplanos
            cconvenioplanos.Buscar("idconvenioplano", cpedidos.idconvenioplano)
            If cconvenioplanos.NumRegistros = 1 Then
                lblidconvenioplano.Text = cconvenioplanos.descricao
            End If
            cconvenioplanos = Nothing


            ' The exam area is enabled only after a record was found.
            GroupBox3.Enabled = True
            carregaGridExames()


        Else
            ' On a miss the code is cleared, the grid is reloaded for the blank code, and the
            ' field is unlocked and focused for another try.
            txtCodigo.Text = ""
            MsgBox("Pedido não cadastrado", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            carregaGridExames()
            txtCodigo.Enabled = True
            txtCodigo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Undoes what txtCodigo_LostFocus set up by clearing the header, reloading the grid and
    ''' unlocking the code field. cmdPesquisar_Click also calls it before each search.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click

        LimparForm(GroupBox1)
        carregaGridExames()

        txtCodigo.Enabled = True
        txtCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Clears only the selected exam id and leaves the other row labels as they are.
    ''' </summary>
    Private Sub limpaexames()

        lblidpedidoexame.Text = ""

    End Sub
    ''' <summary>
    ''' Routes clicks anywhere in a cell to the content-click handler, so a row is shown whether or
    ''' not the click lands on the cell's content.
    ''' </summary>
    Private Sub Dgv2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellClick

        Dgv2_CellContentClick(sender, e)


    End Sub
    Private Sub Dgv2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellContentClick
        ' Header clicks arrive with RowIndex -1 and must not reach mostraItem.
        If e.RowIndex < 0 Then Exit Sub

        mostraItem(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Copies the row's ids into labels that the child forms read later, then derives three stage
    ''' flags from its date columns. It enables buttons in a ladder: not collected allows only
    ''' collection, collected allows typing, typed allows release, and released allows print,
    ''' release and delivery.
    ''' </summary>
    Private Sub mostraItem(pLinha As Integer)
        Dim jaFoiColetado As Boolean = False
        Dim jaFoiDigitado As Boolean = False
        Dim jaFoiLiberado As Boolean = False
        Dim materialpendente As Boolean = False
        Dim jaFoiEntregue As Boolean = False

        chkSomenteParciais.Checked = CBool(Me.Dgv2.Rows(pLinha).Cells("PossuiParcial").Value)
        lblidpedidoexame.Text = Dgv2.Rows(pLinha).Cells("idpedidoexame").Value.ToString
        lblidpedidoexamelaudo.Text = Dgv2.Rows(pLinha).Cells("idpedidoexamelaudo").Value.ToString
        lblidexamelaudo.Text = Dgv2.Rows(pLinha).Cells("idexamelaudo").Value.ToString
        lblDescExame.Text = Dgv2.Rows(pLinha).Cells("exame").Value.ToString
        lblidexame.Text = Dgv2.Rows(pLinha).Cells("idexame").Value.ToString
        txtIdExame.Text = Dgv2.Rows(pLinha).Cells("idexame").Value.ToString
        lblidmaterial.Text = Dgv2.Rows(pLinha).Cells("idmaterial").Value.ToString
        lblDescMaterial.Text = Dgv2.Rows(pLinha).Cells("material").Value.ToString

        lblDataDigitacao.Text = Dgv2.Rows(pLinha).Cells("datadigitacao").Value.ToString

        ' Without a numeric laudo id all flags stay False, so the not-collected branch below
        ' replaces the settings made in this Else.
        If IsNumeric(lblidpedidoexamelaudo.Text) Then

            ' A date counts only if it is not DBNull, parses as a date and has a year after 1900.
            ' For example, 01/01/1900 leaves the row as not typed.
            If Not IsDBNull(Dgv2.Rows(pLinha).Cells("datadigitacao").Value) Then
                If IsDate(Dgv2.Rows(pLinha).Cells("datadigitacao").Value) Then
                    If Year(CDate(Dgv2.Rows(pLinha).Cells("datadigitacao").Value)) > 1900 Then jaFoiDigitado = True
                End If
            End If

            If Not IsDBNull(Dgv2.Rows(pLinha).Cells("dataliberacao").Value) Then
                If IsDate(Dgv2.Rows(pLinha).Cells("dataliberacao").Value) Then
                    If Year(CDate(Dgv2.Rows(pLinha).Cells("dataliberacao").Value)) > 1900 Then jaFoiLiberado = True
                End If
            End If

            If Not IsDBNull(Dgv2.Rows(pLinha).Cells("coleta").Value) Then 'Checa se foi coletado o resultado - nao precisa coletar, pois, acompanha a coleta
                If IsDate(Dgv2.Rows(pLinha).Cells("coleta").Value) Then
                    If Year(CDate(Dgv2.Rows(pLinha).Cells("coleta").Value)) > 1900 Then jaFoiColetado = True
                End If
            End If
            ' The comparison needs materialpendente to hold a Boolean-compatible value.
            If jaFoiColetado Then jaFoiColetado = Not Dgv2.Rows(pLinha).Cells("materialpendente").Value = True ' se for material pendente coloca como se nao tivesse coletados

        Else
            btnColeta.Enabled = True
            btDigitar.Enabled = True
            btnImprimir.Enabled = False
            btnLiberar.Enabled = False
            chkLiberarTodos.Enabled = False
        End If

        If Not jaFoiColetado Then
            'tela de coleta
            btnColeta.Enabled = True

            btDigitar.Enabled = False
            btnImprimir.Enabled = False
            btnLiberar.Enabled = False
            chkLiberarTodos.Enabled = False
            btnEntregar.Enabled = False
        Else

            If Not jaFoiDigitado Then
                btnColeta.Enabled = True
                btDigitar.Enabled = True
                btnImprimir.Enabled = False
                btnLiberar.Enabled = False
                chkLiberarTodos.Enabled = False
                btnEntregar.Enabled = False
            Else
                If Not jaFoiLiberado Then
                    btnColeta.Enabled = False
                    btDigitar.Enabled = True
                    btnImprimir.Enabled = False
                    btnLiberar.Enabled = True
                    chkLiberarTodos.Enabled = True

                    btnEntregar.Enabled = False

                Else
                    btnColeta.Enabled = False
                    btDigitar.Enabled = False
                    btnImprimir.Enabled = True
                    btnLiberar.Enabled = True
                    chkLiberarTodos.Enabled = True

                    btnEntregar.Enabled = True

                End If
            End If
        End If
        ' Simplified mode enables all six controls whatever stage the row is in.
        If vModoSimplificado Then
            btnColeta.Enabled = True
            btDigitar.Enabled = True
            btnImprimir.Enabled = True
            btnLiberar.Enabled = True
            chkLiberarTodos.Enabled = True

            btnEntregar.Enabled = True
        End If

        ' The partial-results button needs both a row with a partial result and storage method
        ' Versao2.
        btnInternetParciais.Visible = Dgv2.Rows(pLinha).Cells("PossuiParcial").Value And vMetodoArmazenamento = modJalnenex.EnmMetodosArmazenamento.Versao2

    End Sub

    ''' <summary>
    ''' Writes the grid's selection cell for one row to its laudo record, then copies the stored
    ''' value back into the cell.
    ''' </summary>
    Private Sub selecionaregistro(plinha As Integer)
        Dim cpedidoexameslaudos As clnPedidosexameslaudos
        cpedidoexameslaudos = New clnPedidosexameslaudos
        cpedidoexameslaudos.Buscar("idpedidoexamelaudo", Dgv2.Rows(plinha).Cells("idpedidoexamelaudo").Value)
        If cpedidoexameslaudos.NumRegistros = 0 Then Exit Sub
        ' A write happens only if the stored or the grid value is nonzero. For example, stored 1
        ' and grid 0 writes 0, while stored 0 and grid 0 skips the write.
        If cpedidoexameslaudos.selecionado <> 0 Or Dgv2.Rows(plinha).Cells("selecao").Value <> 0 Then
            cpedidoexameslaudos.selecionado = CInt(Dgv2.Rows(plinha).Cells("selecao").Value)
            Try
                cpedidoexameslaudos.MarcarSelecao("idpedidoexamelaudo", Dgv2.Rows(plinha).Cells("idpedidoexamelaudo").Value)
            Catch ex As Exception
                MsgBox("Erro selecionando o exame" & ControlChars.Cr & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Me.Text)
                ' On failure the cell keeps the user's value, because the copy-back below is
                ' skipped.
                Exit Sub
            End Try
        End If
        Dgv2.Rows(plinha).Cells("selecao").Value = cpedidoexameslaudos.selecionado

    End Sub
    ''' <summary>
    ''' Applies the same selection rule to every grid row and reuses one lookup object. Rows whose
    ''' lookup does not return exactly one record are skipped.
    ''' </summary>
    Private Sub selecionaregistroS()

        Dim cpedidoexameslaudos As clnPedidosexameslaudos

        cpedidoexameslaudos = New clnPedidosexameslaudos
        For i As Integer = 0 To Dgv2.Rows.Count - 1

            cpedidoexameslaudos.Buscar("idpedidoexamelaudo", Dgv2.Rows(i).Cells("idpedidoexamelaudo").Value)
            If cpedidoexameslaudos.NumRegistros = 1 Then
                If cpedidoexameslaudos.selecionado <> 0 Or Dgv2.Rows(i).Cells("selecao").Value <> 0 Then
                    cpedidoexameslaudos.selecionado = CInt(Dgv2.Rows(i).Cells("selecao").Value)
                    Try
                        cpedidoexameslaudos.MarcarSelecao("idpedidoexamelaudo", Dgv2.Rows(i).Cells("idpedidoexamelaudo").Value)
                    Catch ex As Exception
                        MsgBox("Erro selecionando o exame" & ControlChars.Cr & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Me.Text)
                        ' The first failure ends the loop, and the rows after it are not saved.
                        Exit Sub
                    End Try
                End If
                Dgv2.Rows(i).Cells("selecao").Value = cpedidoexameslaudos.selecionado
            End If

        Next

    End Sub

    ''' <summary>
    ''' The test reads the label set by the last mostraItem call, but the write uses the edited
    ''' row's index.
    ''' </summary>
    Private Sub Dgv2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellEndEdit
        If IsNumeric(lblidpedidoexamelaudo.Text) Then
            selecionaregistro(e.RowIndex)

        End If
    End Sub

    Private Sub Dgv2_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Dgv2.CellValidating

    End Sub

    ''' <summary>
    ''' Any exception is discarded, including the one raised when CurrentRow is Nothing, so moving
    ''' through an empty or reloading grid shows no error.
    ''' </summary>
    Private Sub Dgv2_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv2.CurrentCellChanged
        Try

            mostraItem(Me.Dgv2.CurrentRow.Index)

        Catch ex As Exception

        End Try
    End Sub


    Private Sub lblidpedidoexame_Click(sender As Object, e As EventArgs) Handles lblidpedidoexame.Click

    End Sub

    Private Sub lblidpedidoexame_TextChanged(sender As Object, e As EventArgs) Handles lblidpedidoexame.TextChanged
        If Not IsNumeric(lblidpedidoexame.Text) Or Not IsNumeric(lblidpedidoexamelaudo.Text) Then
        End If

    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged

    End Sub

    Private Sub lblidpedidoexamelaudo_Click(sender As Object, e As EventArgs) Handles lblidpedidoexamelaudo.Click

    End Sub

    Private Sub lblidpedidoexamelaudo_TextChanged(sender As Object, e As EventArgs) Handles lblidpedidoexamelaudo.TextChanged

    End Sub


    ''' <summary>
    ''' Opens result entry for the selected laudo after the license check, posto permission and
    ''' DIGITACAO access have been checked.
    ''' </summary>
    Private Sub btDigitar_Click(sender As Object, e As EventArgs) Handles btDigitar.Click

        While Not chechaestacao(False) 'verifica a quntidade de licensas e a liberacao do usuario
            ' Any answer other than Yes ends the whole application with End.
            If MsgBox("Quantidade de licenças atingida" & ControlChars.Cr & "Libere uma estação/terminal para continuar utilizando o sistema" &
                      ControlChars.Cr & "Tentar Novamente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> DialogResult.Yes Then
                End
                Exit Sub
            End If
        End While

        ' CInt in the log call below relies on this numeric check.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub

        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim soParcial As Boolean = False

        ' The prompt appears only for rows that mostraItem flagged with PossuiParcial.
        If chkSomenteParciais.Checked Then
            If MsgBox("Deseja digitar a PARCIAL do resultado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = vbYes Then soParcial = True
        End If

        If PodeAcessar("DIGITACAO") Then
            frmPedidoExamesLaudoResulados.Owner = Nothing
            frmPedidoExamesLaudoResulados.Owner = Me
            frmPedidoExamesLaudoResulados.lblidcliente.Text = lblcliente.Text
            frmPedidoExamesLaudoResulados.lblidrequisitante.Text = lblidrequisitante.Text
            frmPedidoExamesLaudoResulados.lblidpedidoexamelaudo.Text = lblidpedidoexamelaudo.Text
            frmPedidoExamesLaudoResulados.lblidexamelaudo.Text = lblidexamelaudo.Text
            frmPedidoExamesLaudoResulados.lblDescExame.Text = lblDescExame.Text
            frmPedidoExamesLaudoResulados.lblDescMaterial.Text = lblDescMaterial.Text
            frmPedidoExamesLaudoResulados.lblIdPedidoExame.Text = txtCodigo.Text
            frmPedidoExamesLaudoResulados.chkSomenteParciais.Checked = soParcial
            ' Tem que abrir o formulario para o usuario prencher o laudo
            frmPedidoExamesLaudoResulados.ShowDialog()
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End If


        ' The grid reload and the log entry also run when access was denied, because that branch
        ' does not exit.
        carregaGridExames()
        gravaLog(vUsuario,
                 vOperador,
                 Me.Name,
                 Me.Text,
                 6,
                 "Digitação de Resultado de Exame. Pedido: " & txtCodigo.Text,
                 CInt(txtCodigo.Text),
                 vdadosoriginais,
                 vdadosatuais,
                 "tbpedidosexameslaudos", varCodUsuario)
    End Sub

    ''' <summary>
    ''' Unlike typing and release, this path checks neither the license nor PodeAcessar. It needs
    ''' only posto permission and a selected exam.
    ''' </summary>
    Private Sub btnColeta_Click(sender As Object, e As EventArgs) Handles btnColeta.Click

        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' Both ids come from mostraItem, so they are non-numeric until a grid row has been shown.
        If Not IsNumeric(lblidpedidoexamelaudo.Text) Or Not IsNumeric(lblidexame.Text) Then
            MsgBox("Selecione um exame para informar a coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If


        frmColeta.Owner = Me
        frmColeta.lblidcliente.Text = lblcliente.Text
        frmColeta.cboidmaterial.Text = lblDescMaterial.Text
        frmColeta.lblDescExame.Text = lblDescExame.Text
        frmColeta.lblidpedidoexamelaudo.Text = lblidpedidoexamelaudo.Text
        frmColeta.lblidexame.Text = lblidexame.Text
        frmColeta.lblidexamelaudo.Text = lblidexamelaudo.Text
        frmColeta.lblidpedidoexame.Text = lblidpedidoexame.Text
        frmColeta.lblidmaterial.Text = lblidmaterial.Text
        frmColeta.lblidpedido.Text = txtCodigo.Text
        frmColeta.ShowDialog()

        carregaGridExames()

    End Sub

    Private Sub btnLiberar_Click(sender As Object, e As EventArgs) Handles btnLiberar.Click

        While Not chechaestacao(False) 'verifica a quntidade de licensas e a liberacao do usuario
            If MsgBox("Quantidade de licenças atingida" & ControlChars.Cr & "Libere uma estação/terminal para continuar utilizando o sistema" &
                      ControlChars.Cr & "Tentar Novamente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> DialogResult.Yes Then
                End
                Exit Sub
            End If
        End While


        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' Runs before the access check and receives the action name.
        criticaSelecao("Liberação")

        If PodeAcessar("LIBERACAO") Then
            ' When the checkbox is ticked, liberarExames replaces the single-exam dialog.
            If chkLiberarTodos.Checked Then

                liberarExames()

            Else

                frmLiberacao.Owner = Me

                frmLiberacao.lblidcliente.Text = lblcliente.Text
                frmLiberacao.lblidrequisitante.Text = lblidrequisitante.Text
                frmLiberacao.lblidpedidoexamelaudo.Text = lblidpedidoexamelaudo.Text
                frmLiberacao.lblidexamelaudo.Text = lblidexamelaudo.Text
                frmLiberacao.lblDescExame.Text = lblDescExame.Text
                frmLiberacao.lblDescMaterial.Text = lblDescMaterial.Text
                frmLiberacao.lblIdPedidoExame.Text = txtCodigo.Text
                frmLiberacao.lblidpedido.Text = txtCodigo.Text

                frmLiberacao.ShowDialog()

            End If
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            ' Here a denial exits before the reload and the log, unlike btDigitar_Click.
            Exit Sub
        End If
        carregaGridExames()
        gravaLog(vUsuario,
                 vOperador,
                 Me.Name,
                 Me.Text,
                 6,
                 "Liberação de exames. Pedido: " & txtCodigo.Text,
                 CInt(txtCodigo.Text),
                 vdadosoriginais,
                 vdadosatuais,
                 "tbpedidosexameslaudos", varCodUsuario)
        ' Clearing the box makes the next release fall back to the single-exam dialog.
        chkLiberarTodos.Checked = False

    End Sub

    ''' <summary>
    ''' Prints results. It can work without a typed code by falling back to vidpedidoatual.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click

        ' Leaves only when there is neither a typed code nor a current pedido id. A zero
        ' vidpedidoatual with a numeric code still proceeds.
        If Not IsNumeric(txtCodigo.Text) And vidpedidoatual = 0 Then Exit Sub


        ' The first call switches the form into print mode. A form already tagged IMPRESSAO or
        ' CONFERENCIA keeps its mode.
        If Me.Tag <> "IMPRESSAO" And Me.Tag <> "CONFERENCIA" Then
            Me.Tag = "IMPRESSAO"
            Me.Text = "Impressão de Resultados Exames"
            txtIdExame.Enabled = False

            If Not IsNumeric(txtCodigo.Text) Then
                txtCodigo.Text = vidpedidoatual
                ' Calling the LostFocus handler directly reuses its loading, including the
                ' clearing of txtCodigo when the record is missing.
                txtCodigo_LostFocus(sender, e)
            End If

            chkTodos.Checked = True

            vAcao = Me.Tag
            chkSolicitaImpressora.Visible = True
            chkSolicitaImpressora.Checked = False

        End If

        ' After the mode switch the code may have been cleared by a failed load, so the check is
        ' repeated.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' The wait cursor is restored on both exits: the access-denied branch and the end of the
        ' method.
        Me.Cursor = Cursors.WaitCursor
        criticaSelecao("Impressão")

        If PodeAcessar("IMPRESSAO") Then

            frmImpLaudos.Owner = Me

            frmImpLaudos.chkSolicitaImpressora.Checked = chkSolicitaImpressora.Checked
            ' Internet, archive, e-mail and partials-only options are cleared every time, so this
            ' path only prints the selected results.
            frmImpLaudos.chkInternet.Checked = False
            frmImpLaudos.chkArquivar.Checked = False
            frmImpLaudos.chkEmail.Checked = False
            frmImpLaudos.chkSomenteParciais.Checked = False

            frmImpLaudos.lblidcliente.Text = lblcliente.Text
            frmImpLaudos.lblidrequisitante.Text = lblidrequisitante.Text
            frmImpLaudos.lblidpedidoexamelaudo.Text = lblidpedidoexamelaudo.Text
            frmImpLaudos.lblidexamelaudo.Text = lblidexamelaudo.Text
            frmImpLaudos.lblIdPedidoExame.Text = txtCodigo.Text
            frmImpLaudos.lblidpedido.Text = txtCodigo.Text

            ' The child form receives the current pedido code as both the exam and the pedido id.
            frmImpLaudos.ShowDialog()
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        carregaGridExames()
        gravaLog(vUsuario,
                 vOperador,
                 Me.Name,
                 Me.Text,
                 5,
                 "Imprimiu Resultados de Exame. Pedido: " & txtCodigo.Text,
                 CInt(txtCodigo.Text),
                 vdadosoriginais,
                 vdadosatuais,
                 "tbpedidosexameslaudos", varCodUsuario)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the form, then opens the paged or the reduced search form as vpaginarconsultapedidos
    ''' selects.
    ''' </summary>
    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        ' The button stays disabled while the modal search is open, so a second click cannot start
        ' another search.
        cmdPesquisar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        cmdCancelar_Click(sender, e)

        'Faz a pesquisa
        If Not vpaginarconsultapedidos Then
            FrmConsulta.Owner = Nothing
            FrmConsulta.Owner = Me
            FrmConsulta.Text = "Pesquisa"
            ' The Tag tells the search form which mode to open in, and the two branches use
            ' different values.
            FrmConsulta.Tag = "MONITORAMENTOREDUZIDO"

            FrmConsulta.ShowDialog()
        Else
            frmConsultaPedidos.Owner = Nothing
            frmConsultaPedidos.Owner = Me
            frmConsultaPedidos.Text = "Pesquisa"
            frmConsultaPedidos.Tag = "MONITORAMENTO"

            frmConsultaPedidos.ShowDialog()
        End If

        ' Returning focus to the code field means txtCodigo_LostFocus loads whatever code is there
        ' once focus leaves it.
        txtCodigo.Focus()

        Me.Cursor = Cursors.Default
        Me.Refresh()
        cmdPesquisar.Enabled = True
    End Sub
End Class
