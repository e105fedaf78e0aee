' Loads an order's exam rows, fills the exam grid and the totals fields, and checks the exam, plan
' and material the user picks before they are used. carregaGridExames and calculaValores both
' fetch rows through clnPedidos.PesquisarGridExames. Both split each row's valoracobrar between
' patient and insurer by its percentualpagoconvenio. Both split the extra-charge and discount
' fields by the percentage left from the last row. calculaValores also writes the split extra and
' discount fields and the cash advance. cboidexame_LostFocus runs a chain of checks that clears
' the exam on the first failure, and checaEdicaovalores lets the extra and discount be edited only
' when the cash register for the date and collection post is open.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports Microsoft.Reporting.WinForms


Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Private Sub calculaValores()
        ' Both the insurer id and the plan id labels must hold numbers; otherwise nothing is
        ' recalculated and every totals field keeps its previous text.
        If Not IsNumeric(lblidconvenio.Text) Or Not IsNumeric(lblidconvenioplano.Text) Then
            Exit Sub
        End If


        Dim vlinha As Integer

        Dim vcusto As Decimal : vcusto = 0
        Dim vvalorreal As Decimal : vvalorreal = 0
        Dim vtotalreal As Decimal : vtotalreal = 0
        Dim vadicional As Decimal : vadicional = 0
        Dim vvaloracobrar As Decimal
        Dim valoraCobrarQuandoConvenio As Decimal
        Dim vqtdch As Decimal : vqtdch = 0
        Dim vtotalcliente As Decimal : vtotalcliente = 0
        Dim vtotalconvenio As Decimal : vtotalconvenio = 0

        Dim vadicionalclie As Double : vadicionalclie = 0
        Dim vadicionalconv As Double : vadicionalconv = 0
        Dim vdesconto As Double : vdesconto = 0
        Dim vdescontoclie As Double : vdescontoclie = 0
        Dim vdescontoconv As Double : vdescontoconv = 0


        ' Starts at 0 and is set per row inside the loop, so with no rows it stays 0 and the whole
        ' extra charge goes to the patient share below.
        Dim dscPercentualPgMedico As Decimal : dscPercentualPgMedico = 0
        Dim vchsmedicoDeducao As Decimal : vchsmedicoDeducao = 0
        Dim vchsclienteDeducao As Decimal : vchsclienteDeducao = 0
        Dim vadiantamento As Decimal : vadiantamento = 0


        ' The advance from lancadoCaixa is written to the field first and read back from it
        ' further down, so the field's text is what feeds vadiantamento.
        mskadiantamento.Text = FormatNumber(lancadoCaixa(), 2)

        Dim ds As New DataSet
        Dim dados As New clsDados
        Dim strWhere As New StringBuilder
        Dim n As New clnPedidos


        ' Without a numeric order code the query still runs, with a fixed id in place of the code,
        ' and the rest of the method works from whatever rows come back.
        If IsNumeric(txtCodigo.Text) Then
            ds = n.PesquisarGridExames("tbpedidosexames.idpedido", "=", txtCodigo.Text(), "System.Integer")
        Else
            ds = n.PesquisarGridExames("tbpedidosexames.idpedido", "=", "99999990", "System.Integer")
        End If
        mskqtdexames.Text = ds.Tables(0).Rows.Count

        If IsNumeric(mskadiantamento.Text) Then
            vadiantamento = CDbl(mskadiantamento.Text)
        End If
        If IsNumeric(msktotaladicional.Text) Then
            vadicional = CDbl(msktotaladicional.Text)
        End If
        If IsNumeric(msktotaldesconto.Text) Then
            vdesconto = CDbl(msktotaldesconto.Text)
        End If

        ' Totals are rebuilt from the queried rows on every call, not from the grid, so they
        ' follow the stored data even if Dgv2 shows something else.
        For vlinha = 0 To ds.Tables(0).Rows.Count - 1
            ' As in mostragridexames, a null in any of these four columns counts as 0, and a null
            ' percentage counts as 100.
            vvalorreal = 0
            vqtdch = 0
            vvaloracobrar = 0
            dscPercentualPgMedico = 100
            If Not IsDBNull(ds.Tables(0).Rows(vlinha).Item("valorReal")) Then
                vvalorreal = CDec(ds.Tables(0).Rows(vlinha).Item("valorReal"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(vlinha).Item("qtdCh")) Then
                vqtdch = CDec(ds.Tables(0).Rows(vlinha).Item("qtdCh"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(vlinha).Item("valoracobrar")) Then
                vvaloracobrar = CDec(ds.Tables(0).Rows(vlinha).Item("valoracobrar"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(vlinha).Item("percentualpagoconvenio")) Then
                dscPercentualPgMedico = CDec(ds.Tables(0).Rows(vlinha).Item("percentualpagoconvenio"))
            End If

            valoraCobrarQuandoConvenio = vvaloracobrar

            valoraCobrarQuandoConvenio = valoraCobrarQuandoConvenio

            ' vcusto sums qtdCh, not money, and ends up in msktotalchs.
            vcusto = vcusto + vqtdch
            vtotalreal = vtotalreal + vvalorreal

            ' With valoracobrar 50 and percentage 80, the patient part is 50 - 40 = 10. The
            ' insurer part on the next line is 50 - (50 - 40) = 40, so the two always add up to
            ' the row's valoracobrar.
            vtotalcliente = vtotalcliente + (valoraCobrarQuandoConvenio - (valoraCobrarQuandoConvenio * dscPercentualPgMedico / 100))
            vtotalconvenio = vtotalconvenio + (valoraCobrarQuandoConvenio - (valoraCobrarQuandoConvenio - (valoraCobrarQuandoConvenio * dscPercentualPgMedico / 100)))


            vvaloracobrar = valoraCobrarQuandoConvenio

        Next

        ' The extra charge is split with the percentage from the last row only. With an extra of
        ' 20 and a last-row percentage of 80, vadicionalclie = 20 - 16 = 4 and vadicionalconv =
        ' 16.
        vadicionalclie = CDec(vadicional - (vadicional * dscPercentualPgMedico / 100))
        vadicionalconv = vadicional - vadicionalclie
        ' vdescontoconv gets the same (100 - p)% share that vadicionalclie gets, and vdescontoclie
        ' gets the p% share. With a discount of 10 and p = 80, vdescontoconv = 2 and vdescontoclie
        ' = 8.
        vdescontoconv = vdesconto - (vdesconto * CDbl(dscPercentualPgMedico) / 100)
        vdescontoclie = vdesconto - vdescontoconv

        ' The (100 - p)% discount share held in vdescontoconv comes off the patient total, and the
        ' p% share in vdescontoclie comes off the insurer total.
        vtotalcliente = vtotalcliente + vadicionalclie - vdescontoconv


        vtotalconvenio = CDec(vtotalconvenio + vadicionalconv - vdescontoclie)


        msktotalchs.Text = FormatNumber(vcusto, 2)
        msktotalreal.Text = FormatNumber(vtotalreal, 2)
        msktotaladicional.Text = FormatNumber(vadicional, 2)
        msktotaldesconto.Text = FormatNumber(vdesconto, 2)

        msktotalconvenio.Text = FormatNumber(vtotalconvenio, 2)
        msktotalcliente.Text = FormatNumber(vtotalcliente, 2)

        mskadiantamento.Text = FormatNumber(vadiantamento, 2)

        msktotaladicionalclie.Text = FormatNumber(vadicionalclie, 2)
        msktotaladicionalconv.Text = FormatNumber(vadicionalconv, 2)

        ' The fields and variables cross here: msktotaldescontoclie shows vdescontoconv and
        ' msktotaldescontoconv shows vdescontoclie, matching which total each amount was taken
        ' from.
        msktotaldescontoclie.Text = FormatNumber(vdescontoconv, 2)
        msktotaldescontoconv.Text = FormatNumber(vdescontoclie, 2)



    End Sub

    ''' <summary>
    ''' Restores the normal color, then skips validation when the plan list is empty or nothing is
    ''' typed. When BuscaDescricao returns False for the typed text, both the text and
    ''' lblidconvenioplano are cleared and focus goes back to the combo.
    ''' </summary>
    Private Sub cboidconvenioplano_LostFocus(sender As Object, e As EventArgs) Handles cboidconvenioplano.LostFocus

        cboidconvenioplano.BackColor = vCorPadraoCampo
        If cboidconvenioplano.Items.Count = 0 Then
            Exit Sub
        End If

        If cboidconvenioplano.Text.Trim = "" Then Exit Sub
        If BuscaDescricao(lblidconvenioplano, "tbconvenioplanos", "descricao", cboidconvenioplano.Text, "idconvenioplano") = False Then
            MsgBox("Plano não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidconvenioplano.Text = ""
            lblidconvenioplano.Text = ""
            cboidconvenioplano.Focus()
        End If
    End Sub


    ''' <summary>
    ''' A new date can change which cash register applies, so editability of the values is
    ''' re-checked.
    ''' </summary>
    Private Sub mskdata_ValueChanged(sender As Object, e As EventArgs) Handles dtpdata.ValueChanged
        checaEdicaovalores()
    End Sub

    ''' <summary>
    ''' The local vCaixaAberto shadows the module flag, which is why the module one is written with
    ''' its module name. The local stays False, and the fields stay locked, unless the module flag
    ''' is True and cxAberto confirms the register for this date and post.
    ''' </summary>
    Private Sub checaEdicaovalores()
        Dim vCaixaAberto As Boolean : vCaixaAberto = False
        ' A non-numeric post id becomes "0" first, then the default post when one is configured,
        ' so the CInt below always gets a number.
        If Not IsNumeric(lblidpostodecoleta.Text) Then
            lblidpostodecoleta.Text = "0"
            If vidpostocoletapadrao > 0 Then
                'carrega o posto de coleta padrão
                lblidpostodecoleta.Text = vidpostocoletapadrao
                BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", vidpostocoletapadrao, "descricao")
            End If
        End If

        If modJalnenex.vCaixaAberto = True Then
            vCaixaAberto = cxAberto(dtpdata.Text, CInt(lblidpostodecoleta.Text), False)
        End If
        msktotaladicional.Enabled = vCaixaAberto
        msktotaldesconto.Enabled = vCaixaAberto
        ' The advance field is always disabled, open register or not, because its value comes from
        ' lancadoCaixa.
        mskadiantamento.Enabled = False
        If vCaixaAberto = False Then
            Label31.Text = "TOTAL [Caixa Fechado]"
            Label31.BackColor = System.Drawing.Color.Coral
            Exit Sub
        End If
        Label31.Text = "TOTAL [Caixa Aberto]"
        Label31.BackColor = System.Drawing.Color.LightGreen
    End Sub

    Private Sub cboidexame_GotFocus(sender As Object, e As EventArgs) Handles cboidexame.GotFocus
        cboidexame.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Looks the exam up by its description and stores the found idexame in lblidexame. The
    ''' LostFocus handler relies on that label for the stricter checks.
    ''' </summary>
    Private Sub cboidexame_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidexame.SelectedIndexChanged
        If Trim(cboidexame.Text) = "" Then
            Exit Sub
        End If
        Dim objExame As New clnExames
        objExame.Buscar("descricao", cboidexame.Text, "", "", vvet)
        If objExame.NumRegistros = 0 Then
            MsgBox("Exame não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
        Else
            lblidexame.Text = objExame.idexame

            objExame = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The typed text is treated as an id when numeric. Otherwise the id set by
    ''' SelectedIndexChanged is used. Checks run in order: exists, active, patient's sex, veterinary
    ''' use, SUS coverage, then materials. The first failure clears both the text and the id label
    ''' and returns focus to the combo.
    ''' </summary>
    Private Sub cboidexame_LostFocus(sender As Object, e As EventArgs) Handles cboidexame.LostFocus
        cboidexame.BackColor = vCorPadraoCampo
        Try
            If cboidexame.Text = "" Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        If IsNumeric(cboidexame.Text) Then
            lblidexame.Text = cboidexame.Text
        End If
        ' An empty id label means no exam was matched or typed, so the field is left as typed
        ' without any message.
        If lblidexame.Text = "" Then Exit Sub
        If Not IsNumeric(lblidexame.Text) Then
            MsgBox("Selecione um Exame válido!", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If

        Dim objExame As New clnExames
        objExame.Buscar("idexame", lblidexame.Text, "", "", vvet)
        If objExame.NumRegistros = 0 Then
            MsgBox("Exame não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If
        If Not objExame.ativo Then
            MsgBox("Esse exame não está Ativo!", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If

        ' The combo is normalized to the stored description once the exam is known to exist and be
        ' active.
        cboidexame.Text = objExame.descricao

        If checaSexoExame(objExame.sexoaqueseaplica) = False Then
            MsgBox("Este exame não se aplica ao sexo do paciente", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If

        ' Any nonzero vet flag needs vvet to be True, otherwise the exam is refused.
        If objExame.vet <> 0 Then
            If vvet = False Then
                MsgBox("Este exame é para uso veterinário! ", MsgBoxStyle.Information, Me.Text)
                cboidexame.Text = ""
                lblidexame.Text = ""
                cboidexame.Focus()
                Exit Sub
            End If
        End If

        If checaSeSusPaga(objExame.pgpelosus) = False Then
            MsgBox("Este exame não é coberto pelo SUS", MsgBoxStyle.Information, Me.Text)
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If

        ' Only a saved order can already contain this exam. If it does, the existing order-exam id
        ' is loaded through buscaPedido; if not, lblidpedidoexame is emptied so the exam is
        ' handled as new.
        If IsNumeric(txtCodigo.Text) Then
            Dim objPedidosExames As New clnPedidosexames
            objPedidosExames.BuscarExame(txtCodigo.Text, lblidexame.Text)
            If objPedidosExames.NumRegistros > 0 Then
                lblidpedidoexame.Text = objPedidosExames.idpedidoexame
                If IsNumeric(lblidpedidoexame.Text) Then
                    buscaPedido()
                End If
            Else
                lblidpedidoexame.Text = ""
            End If

            objPedidosExames = Nothing
        End If

        ' Materials are loaded last; if buscamateriaisexame fails, the exam choice is undone like
        ' any other failed check.
        If buscamateriaisexame() = False Then
            cboidexame.Text = ""
            lblidexame.Text = ""
            cboidexame.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when the exam's pgpelosus is 0 and the order's insurer is the one in
    ''' vidSUS. A nonzero pgpelosus or any other insurer passes.
    ''' </summary>
    Private Function checaSeSusPaga(pPagoPeloSus As Integer) As Boolean
        checaSeSusPaga = True
        If pPagoPeloSus <> 0 Then
            Exit Function
        End If
        'se chegou aqui não é pago pelo SUS
        If lblidconvenio.Text = vidSUS Then
            checaSeSusPaga = False
        End If
    End Function

    ''' <summary>
    ''' Code 0 accepts only a patient labelled "Masculino", 1 only "Feminino", and 2 any patient.
    ''' Any other code, or other label text with 0 or 1, gives False.
    ''' </summary>
    Private Function checaSexoExame(psexoaqueseaplica As Integer) As Boolean
        checaSexoExame = ((psexoaqueseaplica = 0) And lblSexo.Text = "Masculino") _
                        Or ((psexoaqueseaplica = 1) And lblSexo.Text = "Feminino") _
                        Or (psexoaqueseaplica = 2)
        If checaSexoExame = False Then
            Exit Function
        End If
        checaSexoExame = True
    End Function


    Private Sub cboidmaterial_GotFocus(sender As Object, e As EventArgs) Handles cboidmaterial.GotFocus
        cboidmaterial.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Checks the chosen material description through BuscaCodigoLabel and clears the text when it
    ''' is not found. An exception while reading the text is ignored and the lookup still runs.
    ''' </summary>
    Private Sub cboidmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmaterial.SelectedIndexChanged
        Try
            If Trim(cboidmaterial.Text) = "" Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If BuscaCodigoLabel(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial", 0) = False Then
            MsgBox("Material biológico não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidmaterial.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same check as the plan combo: skipped when the list is empty or the text blank, and on a
    ''' failed BuscaDescricao both the text and lblidmaterial are cleared and focus returns.
    ''' </summary>
    Private Sub cboidmaterial_LostFocus(sender As Object, e As EventArgs) Handles cboidmaterial.LostFocus
        cboidmaterial.BackColor = vCorPadraoCampo
        If cboidmaterial.Items.Count = 0 Then
            Exit Sub
        End If

        If cboidmaterial.Text = "" Then Exit Sub
        If BuscaDescricao(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial") = False Then
            MsgBox("Material biológico não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidmaterial.Text = ""
            lblidmaterial.Text = ""
            cboidmaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Queries the order's exams the same way calculaValores does, hands the DataSet to
    ''' mostragridexames, then calls checaQtdExamesConv after the grid is filled.
    ''' </summary>
    Private Sub carregaGridExames()

        Dim ds As New DataSet
        Dim dados As New clsDados
        Dim strWhere As New StringBuilder
        Dim n As New clnPedidos


        If IsNumeric(txtCodigo.Text) Then
            ds = n.PesquisarGridExames("tbpedidosexames.idpedido", "=", txtCodigo.Text(), "System.Integer")
        Else
            ds = n.PesquisarGridExames("tbpedidosexames.idpedido", "=", "99999990", "System.Integer")
        End If
        mostragridexames(ds)
        ds.Dispose()
        ds = Nothing
        checaQtdExamesConv()
    End Sub

    ''' <summary>
    ''' The grid is cleared and the group-exams button enabled before anything else. With no numeric
    ''' order code the method stops there, so the grid stays empty, the button stays enabled and the
    ''' totals fields are not touched.
    ''' </summary>
    Private Sub mostragridexames(pds As DataSet)

        Dim vlinha As Integer
        Dim vvalorreal As Double
        Dim vqtdch As Double
        Dim vvaloracobrar As Double


        Dim vdataautorizacao As String
        Dim vCodigoPaciente As String
        Dim vpercentualpago As Double


        Dim vtotalcliente As Double : vtotalcliente = 0
        Dim vtotalconvenio As Double : vtotalconvenio = 0


        Dim vtotalreal As Double : vtotalreal = 0
        Dim vtotalch As Double : vtotalch = 0



        Dim vdesconto As Double : vdesconto = 0
        Dim vadicional As Double : vadicional = 0

        Dim vadicionalclie As Double : vadicionalclie = 0
        Dim vadicionalconv As Double : vadicionalconv = 0
        Dim vdescontoclie As Double : vdescontoclie = 0
        Dim vdescontoconv As Double : vdescontoconv = 0

        Dim vidfuncionariocoletaint As Integer : vidfuncionariocoletaint = 0

        Dim videxame As String : videxame = ""

        chkHouveEntrega.Checked = False


        btmGrupoExames.Enabled = True
        Dgv2.Rows.Clear()


        If Not IsNumeric(txtCodigo.Text) Then
            Exit Sub
        End If
        mskqtdexames.Text = pds.Tables(0).Rows.Count
        For vlinha = 0 To pds.Tables(0).Rows.Count - 1

            vvalorreal = 0
            vqtdch = 0
            vvaloracobrar = 0

            vdataautorizacao = ""
            vCodigoPaciente = ""
            ' A null percentualpagoconvenio counts as 100, meaning the insurer covers the whole
            ' row and the patient part is 0.
            vpercentualpago = 100

            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("valorreal")) Then
                vvalorreal = CDbl(pds.Tables(0).Rows(vlinha).Item("valorreal"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("qtdCh")) Then
                vqtdch = CDbl(pds.Tables(0).Rows(vlinha).Item("qtdCh"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("percentualpagoconvenio")) Then
                vpercentualpago = CDbl(pds.Tables(0).Rows(vlinha).Item("percentualpagoconvenio"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("valoracobrar")) Then
                vvaloracobrar = CDbl(pds.Tables(0).Rows(vlinha).Item("valoracobrar"))
            End If

            videxame = ""
            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("descricaoleiaute")) Then
                videxame = CStr(pds.Tables(0).Rows(vlinha).Item("descricaoleiaute"))
            End If

            ' planoOk is checked once per row. When it fails the method returns at once, leaving
            ' the grid with only the rows added so far and the totals fields unchanged.
            If planoOk() = False Then
                MsgBox("O plano informado não faz parte do convênio selecionado", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            vidfuncionariocoletaint = 0
            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("idfuncionariocoleta")) Then
                vidfuncionariocoletaint = CInt(pds.Tables(0).Rows(vlinha).Item("idfuncionariocoleta"))
            End If

            vtotalch = vtotalch + vqtdch


            Dim vPercConvenio As Double

            ' vPercConvenio holds the row's valoracobrar, not a percentage; the split below is the
            ' same one calculaValores uses.
            vPercConvenio = vvaloracobrar

            vPercConvenio = vPercConvenio

            vtotalreal = vtotalreal + vvalorreal

            vtotalcliente = vtotalcliente + (vPercConvenio - (vPercConvenio * vpercentualpago / 100))
            vtotalconvenio = vtotalconvenio + (vPercConvenio - (vPercConvenio - (vPercConvenio * vpercentualpago / 100)))


            Dim vdataprevistaentrega As String : vdataprevistaentrega = ""
            Dim vdatacoleta As String : vdatacoleta = ""
            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("dataprevistaentreda")) Then
                vdataprevistaentrega = FormatDateTime(CDate(pds.Tables(0).Rows(vlinha).Item("dataprevistaentreda")), DateFormat.ShortDate)
            End If
            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("datacoleta")) Then
                vdatacoleta = FormatDateTime(CDate(pds.Tables(0).Rows(vlinha).Item("datacoleta")), DateFormat.ShortDate)
            End If


            If Not IsDBNull(pds.Tables(0).Rows(vlinha).Item("dataautorizacao")) Then
                vdataautorizacao = FormatDateTime(CDate(pds.Tables(0).Rows(vlinha).Item("dataautorizacao")), DateFormat.ShortDate)
            End If

            ' Values must keep the column order of Dgv2. The column before the collector id always
            ' gets an empty string here, and a null collector id shows as 0.
            Dgv2.Rows.Add(New Object() {pds.Tables(0).Rows(vlinha)("idpedidoexame").ToString,
                                          pds.Tables(0).Rows(vlinha)("idpedido").ToString,
                                          pds.Tables(0).Rows(vlinha)("idexame").ToString,
                                          pds.Tables(0).Rows(vlinha)("exame").ToString,
                                          pds.Tables(0).Rows(vlinha)("material").ToString,
                                          vdatacoleta,
                                          FormatNumber(vvalorreal, 2),
                                          FormatNumber(vqtdch, 2),
                                          FormatNumber(vvaloracobrar, 2),
                                          pds.Tables(0).Rows(vlinha)("senhaautorizacaoconvenio").ToString,
                                          vdataautorizacao,
                                          vdataprevistaentrega,
                                          pds.Tables(0).Rows(vlinha)("enviaremail"),
                                          pds.Tables(0).Rows(vlinha)("necessitaautorizacao"),
                                          vCodigoPaciente,
                                          vidfuncionariocoletaint,
                                          videxame})
        Next

        If IsNumeric(msktotaldesconto.Text) Then
            vdesconto = CDbl(msktotaldesconto.Text)
        End If
        If IsNumeric(msktotaladicional.Text) Then
            vadicional = CDbl(msktotaladicional.Text)
        End If
        ' As in calculaValores, the extra and discount are split using vpercentualpago from the
        ' last row. Unlike there, only the totals are written back, not the split extra and
        ' discount fields.
        vadicionalclie = vadicional - (vadicional * vpercentualpago / 100)
        vadicionalconv = vadicional - vadicionalclie
        vdescontoconv = vdesconto - (vdesconto * vpercentualpago / 100)
        vdescontoclie = vdesconto - vdescontoconv

        vtotalcliente = vtotalcliente + vadicionalclie - vdescontoconv

        vtotalconvenio = vtotalconvenio + vadicionalconv - vdescontoclie

        msktotalchs.Text = FormatNumber(vtotalch, 2)

        msktotalreal.Text = FormatNumber(vtotalreal, 2)
        msktotalconvenio.Text = FormatNumber(vtotalconvenio, 2)
        msktotalcliente.Text = FormatNumber(vtotalcliente, 2)
        ' The group-exams button is left enabled only when no exam rows were added.
        btmGrupoExames.Enabled = (Dgv2.RowCount = 0)

    End Sub

    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged

    End Sub
End Class
