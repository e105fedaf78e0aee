''' <summary>
''' Windows form that exports orders and their exam reports to an indented UTF-8 XML file, filtered
''' by date range, status, convênio, requisitante and institution. The combo handlers turn each
''' chosen name into an id kept in a label, using fixed values for the "all" entries. The status
''' combo picks the date column the query filters on and stores it in vCampoParametro. The generate
''' button checks the dates and calls geraXMLResultado, which writes a laboratory header and then,
''' for each order, its patient data and the printable result properties of each exam with unit and
''' reference value. Failure is reported through the shared vErroXML flag, which the button reads to
''' decide whether to show the completion message.
''' </summary>
Public Class frmGeraXML
    Inherits System.Windows.Forms.Form
    Dim dsPrint As DataSet
    Dim qtdRegistros As Integer
    ''' <summary>
    ''' Status text chosen in cboStatus; only the title string built in gerarArquivoXML reads it.
    ''' </summary>
    Dim vEscolha As String = "Entregues"
    ''' <summary>
    ''' Column name handed to PesquisarPedidoCompleto as the date field to filter on;
    ''' CboStatus_SelectedIndexChanged sets it and leaves it empty for statuses with no mapped
    ''' column.
    ''' </summary>
    Dim vCampoParametro As String = ""
    Dim vRelatorio As String = ""
    Dim vTitulo As String = ""
    Dim vTodos As String = ""
    Dim vreg As Integer = 0 'utilizado para definir página atual
    Dim registroAtualTabela As Integer = 0 ' leitura das tabelas para composição do laudo
    Dim registroAtualLaudo As Integer = 0 ' registro atual de montagem de laudo
    Dim fonteNormal As System.Drawing.Font
    Dim vidatual As Integer
    Dim vconvenio As String = ""
    Dim vplano As String = ""
    Dim vtabelapreco As String = ""
    Dim vNomeCliente As String = ""
    Dim vNomePosto As String = ""
    Dim vPedido As String = ""
    Dim vMesAno As String = ""
    Dim vSecao As String = "" 'utilizado nos exames de secção congelada
    ''' <summary>
    ''' Set by geraXMLResultado when writing fails and read by CmdGerar_Click right after that call,
    ''' so the completion message is skipped on error; geraXMLResultado clears it at its start.
    ''' </summary>
    Dim vErroXML As Boolean = False

    ''' <summary>
    ''' Each lookup combo is filled from its table and then gets an extra "all" entry. For the
    ''' convênio, the id label is preset to 9999, the same value checaConvenio uses for that entry.
    ''' The date range defaults to day 1 of the current month through today.
    ''' </summary>
    Private Sub FrmGeraXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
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
        ' The string is built as day/month/year, so CDate reads it as intended only under a
        ' culture whose short date puts the day first.
        mskdata1.Text = CDate("01/" & DateAndTime.Month(Today) & "/" & DateAndTime.Year(Today))
        mskdata2.Text = Today.ToShortDateString
    End Sub

    Private Sub BtnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        '********************************************************************************************
        'Finaliza o processo, fechando o formulário
        '********************************************************************************************

        Me.Close()
    End Sub

    ''' <summary>
    ''' Both dates must parse and be in order before exporting. After geraXMLResultado, vErroXML
    ''' decides whether the success box appears, because that method has already shown its own error
    ''' message.
    ''' </summary>
    Private Sub CmdGerar_Click(sender As Object, e As EventArgs) Handles cmdGerar.Click
        If Not IsDate(mskdata1.Text) Or Not IsDate(mskdata2.Text) Then
            MsgBox("Informe um intervalo válido entre as datas", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        If CDate(mskdata1.Text) > CDate(mskdata2.Text) Then
            MsgBox("A data final não pode ser inverior que a data inicial", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        geraXMLResultado()
        If vErroXML Then Exit Sub

        MsgBox("Processo concluído!", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub cboidpostodecoleta_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then
            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""
            Exit Sub
        End If

        If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same rule as the selection handler, but resolved through BuscaDescricao. An unknown name
    ''' clears both the combo and the label and returns focus, so the user has to fix it before
    ''' moving on.
    ''' </summary>
    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then
            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""
            Exit Sub
        End If

        If BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") = False Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            lblidpostodecoleta.Text = ""
            cboidpostodecoleta.Focus()
        Else

        End If
    End Sub

    Private Sub cboidconvenio_LostFocus(sender As Object, e As EventArgs) Handles cboidconvenio.LostFocus
        If cboidconvenio.Text.Trim = "" Then
            Exit Sub
        End If

        checaConvenio()
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenio.SelectedIndexChanged
        If cboidconvenio.Text.Trim = "" Then
            Exit Sub
        End If

        checaConvenio()
    End Sub

    ''' <summary>
    ''' Shared by the convênio LostFocus and SelectedIndexChanged handlers. The "all" entry maps to
    ''' id 9999; any other text is looked up by name in clnConvenios and its id is copied to
    ''' lblidconvenio. When no record matches, the combo is cleared but the label keeps its previous
    ''' id.
    ''' </summary>
    Private Sub checaConvenio()
        If cboidconvenio.Text = "" Then
            Exit Sub
        End If

        If cboidconvenio.Text = "TODOS OS CONVÊNIOS" Then
            lblidconvenio.Text = "9999"
            Exit Sub
        End If

        Dim cn As New clnConvenios
        cn.Buscar("nome", cboidconvenio.Text)
        If cn.NumRegistros = 0 Then
            MsgBox("Convênio não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidconvenio.Text = ""
        Else
            lblidconvenio.Text = cn.idconvenio
        End If
    End Sub

    Private Sub cboidrequisitante_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidrequisitante.SelectedIndexChanged
        If Trim(cboidrequisitante.Text) = "" Or cboidrequisitante.Text = "TODOS" Then
            cboidrequisitante.Text = "TODOS"
            Exit Sub
        End If

        If Not BuscaCodigoLabel(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante", 0) Then
            MsgBox("Médico não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidrequisitante.Text = ""
        Else

        End If
    End Sub

    Private Sub cboidrequisitante_LostFocus(sender As Object, e As EventArgs) Handles cboidrequisitante.LostFocus
        cboidrequisitante.BackColor = vCorPadraoCampo
        If cboidrequisitante.Text.Trim = "" Or cboidrequisitante.Text = "TODOS" Then
            lblidrequisitante.Text = "0"
            Exit Sub
        End If

        Dim vresposta As MsgBoxResult

        If Not BuscaDescricao(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante") Then
            vresposta = MsgBox("Médico não cadastrado" & Chr(13) & "Deseja cadastrá-lo agora?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text)
            If vresposta = MsgBoxResult.No Then
                cboidrequisitante.Text = ""
                lblidrequisitante.Text = ""
                cboidrequisitante.Focus()
                Exit Sub
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the requisitante selection handler for institutions, with TODAS as the no-filter
    ''' entry.
    ''' </summary>
    Private Sub cboidinstituicao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidinstituicao.SelectedIndexChanged
        If Trim(cboidinstituicao.Text) = "" Or cboidinstituicao.Text = "TODAS" Then
            cboidinstituicao.Text = "TODAS"
            Exit Sub
        End If

        If Not BuscaCodigoLabel(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao", 0) Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidinstituicao.Text = ""
        Else

        End If
    End Sub

    ''' <summary>
    ''' Empty or TODAS stores 0 in lblidinstituicao for the query; an unknown name clears the combo
    ''' and the label and keeps focus on the combo.
    ''' </summary>
    Private Sub cboidinstituicao_LostFocus(sender As Object, e As EventArgs) Handles cboidinstituicao.LostFocus
        cboidinstituicao.BackColor = vCorPadraoCampo
        If cboidinstituicao.Text.Trim = "" Or cboidinstituicao.Text = "TODAS" Then
            lblidinstituicao.Text = "0"
            Exit Sub
        End If

        If Not BuscaDescricao(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao") Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Exclamation, Me.Text)
            cboidinstituicao.Text = ""
            lblidinstituicao.Text = ""
            cboidinstituicao.Focus()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab keystroke, so the user moves to the next field instead of the key
    ''' reaching the combo.
    ''' </summary>
    Private Sub cboidinstituicao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboidinstituicao.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' When both dates parse, fall after 1900 and share month and year, mskMesAno receives
    ''' characters 4-5 and 7-10 of the start date. Under a dd/MM/yyyy layout these give the month
    ''' followed by the four-digit year (MMyyyy). A range that spans months leaves mskMesAno
    ''' unchanged.
    ''' </summary>
    Private Sub mskdata1_ValueChanged(sender As Object, e As EventArgs) Handles mskdata1.ValueChanged
        If IsDate(mskdata1.Text) And IsDate(mskdata2.Text) Then
            If DateAndTime.Year(CDate(mskdata1.Text)) > 1900 And DateAndTime.Year(CDate(mskdata2.Text)) > 1900 Then
                If DateAndTime.Month(CDate(mskdata1.Text)) = DateAndTime.Month(CDate(mskdata2.Text)) And DateAndTime.Year(CDate(mskdata1.Text)) = DateAndTime.Year(CDate(mskdata2.Text)) Then
                    mskMesAno.Text = Mid(mskdata1.Text, 4, 2) & Mid(mskdata1.Text, 7, 4)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as mskdata1_ValueChanged, so editing either end of the range refreshes mskMesAno.
    ''' </summary>
    Private Sub mskdata2_ValueChanged(sender As Object, e As EventArgs) Handles mskdata2.ValueChanged
        If IsDate(mskdata1.Text) And IsDate(mskdata2.Text) Then
            If DateAndTime.Year(CDate(mskdata1.Text)) > 1900 And DateAndTime.Year(CDate(mskdata2.Text)) > 1900 Then
                If DateAndTime.Month(CDate(mskdata1.Text)) = DateAndTime.Month(CDate(mskdata2.Text)) And DateAndTime.Year(CDate(mskdata1.Text)) = DateAndTime.Year(CDate(mskdata2.Text)) Then
                    mskMesAno.Text = Mid(mskdata1.Text, 4, 2) & Mid(mskdata1.Text, 7, 4)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Visibility is first reset to the default layout, so switching status undoes the previous
    ''' choice. Items starting with 02 or 03 swap the convênio combo for the month/year field. An
    ''' item starting with 07 is renamed to Digitar, moves the start date to today and hides the
    ''' institution and requisitante filters.
    ''' </summary>
    Private Sub CboStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStatus.SelectedIndexChanged
        Label7.Visible = True
        cboidconvenio.Visible = True
        Label4.Visible = False
        mskMesAno.Visible = False
        cboidinstituicao.Visible = True
        cboidrequisitante.Visible = True
        Label6.Visible = True
        Label9.Visible = True

        If Strings.Mid(cboStatus.Text, 1, 2) = "02" Or Strings.Mid(cboStatus.Text, 1, 2) = "03" Then 'pedidos Entregues e entregar
            Label7.Visible = False
            cboidconvenio.Visible = False
            Label4.Visible = True
            mskMesAno.Visible = True
        ElseIf Strings.Mid(cboStatus.Text, 1, 2) = "07" Then 'pedidos a Digitar
            cboStatus.Text = "Digitar"
            mskdata1.Text = Today.ToShortDateString
            cboidinstituicao.Visible = False
            cboidrequisitante.Visible = False
            Label6.Visible = False
            Label9.Visible = False
        End If

        vEscolha = cboStatus.Text
        vCampoParametro = ""
        Select Case cboStatus.Text
            Case "Entregue"
                vCampoParametro = ""
            Case "Entregar" : vCampoParametro = "tbpedidosexameslaudos.dataentrega"
            Case "Imprimir" : vCampoParametro = "tbpedidosexameslaudos.dataimpressao"
            Case "Digitar" : vCampoParametro = "tbpedidosexameslaudos.datadigitacao"
            Case "Coletar" : vCampoParametro = "tbpedidosexames.datacoleta"
            Case "Liberar" : vCampoParametro = "tbpedidosexameslaudos.dataliberacao"
        End Select
    End Sub

    ''' <summary>
    ''' Resets the shared laudo counters and name fields, requires a numeric convênio id, builds a
    ''' filter title and loads the same order query that geraXMLResultado uses.
    ''' </summary>
    Private Sub gerarArquivoXML()
        Dim conta As Integer = 0
        Dim vBusca As String = ""
        Dim vtitulobusca As String = ""
        Dim registroatual As Integer = 0
        Dim vAbas As String = ""
        registroAtualLaudo = 0
        vreg = 0
        vNomeCliente = ""
        vNomePosto = ""
        vMesAno = ""
        vSecao = ""
        vPedido = ""
        Dim DtAux As DataSet

        ' lblidconvenio holds 9999 for all convênios or the looked-up id; a cleared or non-numeric
        ' label stops here.
        If Not IsNumeric(lblidconvenio.Text) Then
            MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim vOpcaoTodos As Boolean = cboStatus.Text.ToUpper = "TODOS"
        Dim oCliente As New clnPedidos

        ' The requisitante and institution parts are added only when a filter is set, each cut to
        ' its first 20 characters.
        vtitulobusca = "Posto: " & cboidpostodecoleta.Text & " Convênio: " & cboidconvenio.Text & " Status: " & vEscolha & " Período: " & mskdata1.Text & " à " & mskdata2.Text & " " & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")

        registroAtualLaudo = 0
        vreg = 0
        vNomeCliente = ""
        vNomePosto = ""
        vMesAno = ""
        vSecao = ""
        vPedido = ""
        Dim DtPedidos As DataSet

        DtPedidos = (New clnPedidos).PesquisarPedidoCompleto(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, vOpcaoTodos, lblidrequisitante.Text, lblidinstituicao.Text, "", "")
        ' qtdRegistros keeps the number of order rows the query returned.
        qtdRegistros = DtPedidos.Tables(0).Rows.Count

        'montagem do laudo

        Dim vLaudoLiberado As Boolean = False

        Do While registroatual <= DtPedidos.Tables(0).Rows.Count - 1
            registroAtualLaudo += 1
            If registroAtualLaudo <= qtdRegistros - 1 Then

            End If
        Loop
    End Sub

    ''' <summary>
    ''' Writes c:\temp\resultado_.xml in one pass. The file holds the pedidos root and one
    ''' ID_Laboratorio block taken from parameter record 1. Then, for each order, a pedido element
    ''' follows, with Dados_Pedido and an Exames list in which each report carries its Resultados.
    ''' Any exception while handling a row shows a message, closes the writer, sets vErroXML and
    ''' abandons the remaining rows.
    ''' </summary>
    Public Sub geraXMLResultado()
        Dim DtAux As DataSet
        Dim DtResultados As DataSet
        Dim vtipoleiaute As String = ""
        Dim vqtdpropriedades As Integer = 0
        Dim vnumeropedido As String = ""
        Dim vrequisitante As String = ""
        Dim vnomepaciente As String = ""
        Dim vdata As String = ""
        Dim vidade As Integer = 0
        Dim vidadestr As String = ""
        Dim vnascimento As String = ""
        ' These locals shadow the form fields with the same names, so the fields are not changed
        ' here.
        Dim vconvenio As String = ""
        Dim vplano As String = ""
        Dim vsexostr As String = ""
        Dim videtaxa As Integer = 2 'indeterminado
        Dim vcpf As String = ""
        Dim vmatriculaconvenio As String = ""
        Dim vnomeexame As String = ""
        Dim vmaterial As String = ""
        Dim vunidade As String = ""
        Dim vresultado As String = ""
        Dim vMetodologia As String = ""
        Dim vdatacoleta As String = ""
        Dim vobs As String = ""
        Dim videxamelaudopropriedade As Integer = 0
        Dim vidpedidoexamelaudo As Integer = 0
        Dim vBD As New System.Text.StringBuilder
        vBD.Append("")
        Dim conta, linhaini, linhafim As Integer
        Dim vunid As Integer
        Dim vDOC_gerado As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim iniValorReferencia As Integer
        Dim vHorarioLiberacao As String = ""
        Dim vResponsávelLiberacao As String = ""
        Dim vRegistroLiberacao As String = ""
        Dim vCNES As String = ""
        Dim vUfCONSELHO As String = ""
        Dim vNumeroCONSELHO As String = ""
        Dim vEndereço As String = ""
        Dim vTelefone As String = ""
        Dim vSitewebResp As String = ""
        Dim vCNAE As String = ""
        Dim vNomeRazao As String = ""
        Dim vNomeFantasia As String = ""
        Dim vNomeRT As String = ""
        Dim vRegistroRT As String = ""
        Dim vConselho As String = ""

        Dim vagruparendereco As Boolean = True 'se permite que os endereços com o mesmo nome sejam agrupados
        Dim vEnd1, vEnd2, vEnd3, vEnd4 As String
        Dim vEmailLab As String = ""

        vErroXML = False
        Dim vNomeArquivo As String = "c:\temp\resultado_.xml"
        ' Opening the writer on this fixed path creates or truncates the file, so each run
        ' replaces the previous export.
        Dim xmlWriter As New System.Xml.XmlTextWriter(vNomeArquivo, System.Text.Encoding.UTF8)
        xmlWriter.Formatting = System.Xml.Formatting.Indented
        xmlWriter.WriteStartDocument()
        xmlWriter.WriteComment("Jalnenex v" & vVersao)

        xmlWriter.WriteStartElement("pedidos")

        Dim ootros As New clnParametros
        ootros.Buscar("idparametro", 1)
        vCNES = ootros.cnes
        vUfCONSELHO = ootros.ufconselho
        vEndereço = ootros.endereco
        vTelefone = ""
        ' When unset, telefone and celular come back as the empty input-mask text, so only filled
        ' numbers are kept. When both are present they are joined with a slash, giving
        ' phone/mobile.
        If ootros.telefone <> "(  )     -" Then
            vTelefone = ootros.telefone
        End If

        If ootros.celular <> "(  )      -" Then
            If vTelefone <> "" Then
                vTelefone = vTelefone & "/" & ootros.celular
            Else
                vTelefone = ootros.celular
            End If
        End If

        vNumeroCONSELHO = ootros.numeroconselho
        vSitewebResp = ootros.siteweb

        vCNAE = ootros.cnae
        vNomeRazao = ootros.nomerazao
        vNomeFantasia = ootros.nomefantasia
        vagruparendereco = ootros.agruparendereco  'se true agrupar os endereços iguais
        vEnd1 = ootros.logradouro & ", " & ootros.numero
        vEnd2 = ootros.bairro & " - " & ootros.municipio & "/" & ootros.uf
        vEnd3 = "CEP: " & ootros.cep
        vEnd4 = ootros.pontoreferencia
        vEmailLab = ootros.emailprincipal
        Dim vCNPJ_Empresa As String = ""
        ' The CNPJ is masked only when present; otherwise the CNPJ element is written empty.
        If ootros.cnpj <> "" Then
            vCNPJ_Empresa = MascaraCpfCnpj(ootros.cnpj, "J")
        End If

        If Not IsDBNull(ootros.idfuncionariort) Then
            Dim oFunc As New clnFuncionarios
            oFunc.Buscar("idfuncionario", ootros.idfuncionariort)
            If oFunc.NumRegistros = 1 Then
                vNomeRT = oFunc.nome
                vRegistroRT = oFunc.registrocompleto
            End If
            oFunc = Nothing
        End If

        Dim oConselho As New clnConselhos
        oConselho.Buscar("idconselho", ootros.idconselho)
        If oConselho.NumRegistros = 1 Then vConselho = oConselho.sigla

        ' The laboratory identity is written once, before any order, as the first child of
        ' pedidos.
        xmlWriter.WriteStartElement("ID_Laboratorio")
        xmlWriter.WriteElementString("Nome_razao", vNomeRazao)
        xmlWriter.WriteElementString("Nome_fantasia", vNomeFantasia)
        xmlWriter.WriteElementString("CNPJ", vCNPJ_Empresa)
        xmlWriter.WriteElementString("CNES", vCNES)
        xmlWriter.WriteElementString("Telefone", vTelefone)
        xmlWriter.WriteElementString("Endereco", vEndereço)
        xmlWriter.WriteEndElement()

        Dim oPedido As clnPedidos = New clnPedidos
        Dim vOpcaoTodos As Boolean = cboStatus.Text.ToUpper = "TODOS"
        ' The filters come from the form: the date range, the convênio id label (9999 for all),
        ' vCampoParametro, and the requisitante and institution labels (0 for all).
        Dim DtPedidos As DataSet = oPedido.PesquisarPedidoCompleto(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, vOpcaoTodos, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

        Dim linha As Integer = 0
        Dim vidpedido As Integer = 0
        ' Rows are visited in query order, and a new pedido element opens whenever idpedido
        ' differs from the previous row's. Orders are therefore grouped only if the query returns
        ' each order's rows together; a non-adjacent repeat opens a second pedido. A row whose
        ' idpedido equals the starting 0 never opens an order.
        While linha <= DtPedidos.Tables(0).Rows.Count - 1
            '------------cabeçalho de pedido

            Try

                If DtPedidos.Tables(0).Rows(linha)("idpedido") <> vidpedido Then
                    ' Closing the previous pedido here, and the last one after the loop, keeps a
                    ' single pedido open at a time; the first row has nothing to close.
                    If linha > 0 Then
                        xmlWriter.WriteEndElement()
                    End If
                    xmlWriter.WriteStartElement("pedido")
                    vidpedido = DtPedidos.Tables(0).Rows(linha)("idpedido")
                    oPedido.Buscar("idpedido", vidpedido)
                    vidadestr = ""
                    If oPedido.NumRegistros = 1 Then
                        ' The order number is zero-padded to six digits, so 123 becomes 000123. A
                        ' missing order is written as NÃO ENC. with an empty date.
                        vnumeropedido = oPedido.idpedido.ToString("000000")
                        vdata = oPedido.data
                        ' The age text saved with the order takes precedence; the client's current
                        ' age is used only when it is empty.
                        If Not IsDBNull(oPedido.idadestr) Then vidadestr = oPedido.idadestr
                    Else
                        vnumeropedido = "NÃO ENC."
                        vdata = ""
                    End If

                    Dim oCliente As New clnClientes
                    oCliente.Buscar("idcliente", oPedido.idcliente)
                    vmatriculaconvenio = ""
                    vnascimento = ""
                    vcpf = ""
                    ' vmatriculaconvenio, vnascimento and vcpf are cleared for each order. When
                    ' the client is not found, vidade, videtaxa and vsexostr keep the previous
                    ' order's values (0, 2 and empty before the first). vidade and videtaxa drive
                    ' the reference-value lookup below.
                    If oCliente.NumRegistros = 1 Then
                        vnomepaciente = oCliente.nome

                        If vidadestr = "" Then 'caso a idade não tenha sido gravada anteriormente, coloca agora atualizda
                            vidadestr = oCliente.idadestr
                        End If

                        vsexostr = oCliente.sexostr
                        vidade = oCliente.idadeint
                        ' videtaxa takes the client's sexo code, which BuscarValorDeReferencia
                        ' uses together with vidade to pick the reference range.
                        videtaxa = oCliente.sexo
                        If Not IsDBNull(oCliente.cpf) Then
                            vcpf = MascaraCpfCnpj(oCliente.cpf, "F")
                        End If
                        If Not IsDBNull(oCliente.matriculaconvenio) Then
                            vmatriculaconvenio = oCliente.matriculaconvenio
                        End If
                        If Not IsDBNull(oCliente.datanascimento) Then
                            vnascimento = FormatDateTime(oCliente.datanascimento, DateFormat.ShortDate)
                        End If
                    Else
                        vnomepaciente = "NÃO ENCONTRADO"
                    End If

                    Dim oRequisitante As New clnRequisitantes
                    oRequisitante.Buscar("idrequisitante", oPedido.idrequisitante)
                    ' The requisitante text is the name, then the council number and, when set,
                    ' /UF; a council number of 0 is left out. For example, a name with number
                    ' 12345 and UF SP gives the name followed by 12345/SP.
                    If oRequisitante.NumRegistros = 1 Then
                        vrequisitante = oRequisitante.nome
                        If Not IsDBNull(oRequisitante.numeronoconselho) Then
                            If oRequisitante.numeronoconselho <> "0" Then
                                vrequisitante = vrequisitante & " " & oRequisitante.numeronoconselho & IIf(Not IsDBNull(oRequisitante.ufconselhodeclasse), "/" & oRequisitante.ufconselhodeclasse, "")
                            End If
                        End If
                    Else
                        vrequisitante = "NÃO ENCONTRADO"
                    End If

                    ' An institution id of 0 means none; otherwise the institution's razaosocial
                    ' is appended after a dash.
                    If oPedido.idinstituicao <> 0 Then
                        Dim oInstituicao As New clnInstituicoes
                        oInstituicao.Buscar("idinstituicao", oPedido.idinstituicao)
                        If oInstituicao.NumRegistros = 1 Then
                            vrequisitante = vrequisitante & " - " & oInstituicao.razaosocial
                        End If
                        oInstituicao = Nothing
                    End If

                    Dim oConvenio As New clnConvenios
                    oConvenio.Buscar("idconvenio", oPedido.idconvenio)
                    If oConvenio.NumRegistros = 1 Then
                        vconvenio = oConvenio.nome
                    Else
                        vconvenio = "NÃO ENCONTRADO"
                    End If

                    Dim oPlano As New clnConvenioplanos
                    oPlano.Buscar("idconvenioplano", oPedido.idconvenioplano)
                    If oPlano.NumRegistros = 1 Then
                        vplano = oPlano.descricao
                    Else
                        vplano = "NÃO ENCONTRADO"
                    End If

                    ' Dados_Pedido is written once per order, directly inside pedido.
                    xmlWriter.WriteStartElement("Dados_Pedido")
                    xmlWriter.WriteElementString("Numero_pedido", vnumeropedido)
                    xmlWriter.WriteElementString("Data_pedido", vdata)
                    xmlWriter.WriteElementString("Convenio", vconvenio)
                    xmlWriter.WriteElementString("Plano", vplano)
                    xmlWriter.WriteElementString("Nome_paciente", vnomepaciente)
                    xmlWriter.WriteElementString("CPF_paciente", vcpf)
                    xmlWriter.WriteElementString("Matricula_cartao_convenio", vmatriculaconvenio)
                    xmlWriter.WriteElementString("Idade_paciente", vidadestr)
                    xmlWriter.WriteElementString("Nascimento_paciente", vnascimento)
                    xmlWriter.WriteElementString("Sexo_paciente", vsexostr)
                    xmlWriter.WriteElementString("Requisitante", vrequisitante)
                    xmlWriter.WriteEndElement()

                    xmlWriter.WriteWhitespace(vbLf)

                ' This runs once per order, on its first row, and queries every report
                ' of vidpedido. An order spread over several rows of DtPedidos therefore gets one
                ' Exames block.
                xmlWriter.WriteStartElement("Exames")

                Dim oExameLaudo As clnPedidosexameslaudos = New clnPedidosexameslaudos
                ' Fetches the report rows of this order. The columns read below (dataliberacao,
                ' horarioliberacao, usuarioliberacao, idexamelaudo, exame, material, datacoleta,
                ' idpedidoexamelaudo) must all be present in its result.
                DtAux = oExameLaudo.PesquisarLaudosLiberadosImpressao("tbpedidosexames.idpedido", "=", CStr(vidpedido), "System.Integer", 99, vidpedido, False, False)
                For laudo As Integer = 0 To DtAux.Tables(0).Rows.Count - 1
                    ' vBD and the responsible fields are reset for each report, so a report
                    ' without release data gets empty elements rather than the previous report's
                    ' values.
                    vBD.Clear()
                    vResponsávelLiberacao = ""
                    vRegistroLiberacao = ""

                    If Not IsDBNull(DtAux.Tables(0).Rows(laudo)("dataliberacao")) Then
                        ' Only release dates after 1900 count, so placeholder dates yield an empty
                        ' Liberacao_data. Otherwise the value is the short date, plus a space and
                        ' horarioliberacao when that is set.
                        If DateAndTime.Year(CDate(DtAux.Tables(0).Rows(laudo)("dataliberacao"))) > 1900 Then
                            vBD.Append(FormatDateTime(CDate(DtAux.Tables(0).Rows(laudo)("dataliberacao")), DateFormat.ShortDate))
                            If Not IsDBNull(DtAux.Tables(0).Rows(laudo)("horarioliberacao")) Then
                                vBD.Append(" " & DtAux.Tables(0).Rows(laudo)("horarioliberacao"))
                            End If

                            ' The responsible starts as the releasing user's name. If the employee
                            ' linked to that user has a signature file, the employee's name and
                            ' full registration replace it. A user id with no match gives a single
                            ' space.
                            If Not IsDBNull(DtAux.Tables(0).Rows(laudo)("usuarioliberacao")) Then
                                Dim oUser As New clnUsuarios
                                oUser.Buscar("idusuario", DtAux.Tables(0).Rows(laudo)("usuarioliberacao"))
                                If oUser.NumRegistros = 1 Then
                                    vResponsávelLiberacao = oUser.nome
                                    Dim oFuncionarioAutor As New clnFuncionarios
                                    oFuncionarioAutor.Buscar("idusuario", oUser.idusuario)

                                    If oFuncionarioAutor.NumRegistros = 1 Then
                                        If oFuncionarioAutor.arquivoassinatura <> "" Then
                                            vResponsávelLiberacao = oFuncionarioAutor.nome
                                            vRegistroLiberacao = oFuncionarioAutor.registrocompleto
                                        End If
                                    End If
                                Else
                                    vResponsávelLiberacao = " "
                                End If
                            End If
                        End If
                    End If

                    Dim oExame As clnExameslaudos = New clnExameslaudos
                    oExame.Buscar("idexamelaudo", DtAux.Tables(0).Rows(laudo)("idexamelaudo"))
                    vMetodologia = ""
                    vtipoleiaute = ""
                    If oExame.NumRegistros = 1 Then
                        vobs = oExame.notaderodape
                        ' Layout codes 0, 1 and 2 map to Genérico, Folha and Específico; any other
                        ' code leaves vtipoleiaute empty. The resulting string is passed to the
                        ' property query.
                        If oExame.tipoleiaute = 0 Then vtipoleiaute = "Genérico" Else If oExame.tipoleiaute = 1 Then vtipoleiaute = "Folha" Else If oExame.tipoleiaute = 2 Then vtipoleiaute = "Específico"

                        Dim oMetodologia As New clnMetodologias
                        oMetodologia.Buscar("idmetodologia", oExame.idmetodologia)
                        If oMetodologia.NumRegistros = 1 Then vMetodologia = oMetodologia.descricao
                        oMetodologia = Nothing
                    End If

                    Dim oCodigoAuxiliar As New clnExames
                    oCodigoAuxiliar.Buscar("idexame", oExame.idexame, "", "", False)
                    oExame = Nothing
                    oCodigoAuxiliar = Nothing

                    Dim oPropriedade As New clnExameslaudospropriedades
                    ' One row per property of the exam layout. The columns imprimir, tipo,
                    ' tipodado, tamanho, descricao and idunidade are read below.
                    DtResultados = oPropriedade.Pesquisar("idexamelaudo", "=", CStr(DtAux.Tables(0).Rows(laudo)("idexamelaudo")), "System.String", vtipoleiaute)
                    vqtdpropriedades = DtResultados.Tables(0).Rows.Count

                    vnomeexame = DtAux.Tables(0).Rows(laudo)("exame")
                    vmaterial = DtAux.Tables(0).Rows(laudo)("material")
                    ' These columns are assigned straight to strings, so a null exame, material or
                    ' datacoleta raises an exception and ends the export through the Catch.
                    vdatacoleta = DtAux.Tables(0).Rows(laudo)("datacoleta")

                    xmlWriter.WriteWhitespace(vbLf)
                    ' Each report becomes one Exame element holding its descriptive fields and
                    ' then a Resultados list; both are closed after the property loop.
                    xmlWriter.WriteStartElement("Exame")
                    xmlWriter.WriteElementString("Descricao", vnomeexame)
                    xmlWriter.WriteElementString("Metodologia", vMetodologia)
                    xmlWriter.WriteElementString("Material", vmaterial)
                    xmlWriter.WriteElementString("Data_coleta", vdatacoleta)
                    xmlWriter.WriteElementString("Liberacao_data", vBD.ToString)
                    ' Name and registration are joined with a space; when neither is set, the
                    ' element holds just a space.
                    xmlWriter.WriteElementString("Liberacao_responsavel", vResponsávelLiberacao & " " & vRegistroLiberacao)

                    Dim vlinhaauxiliar As Integer = 0
                    Dim xlinha As Integer = 0

                    xmlWriter.WriteStartElement("Resultados")
                    conta = 0
                    ' Only properties flagged imprimir and of tipo 1 produce a Resultado entry;
                    ' all others are skipped, while the counter still advances.
                    Do While conta <= vqtdpropriedades - 1
                        videxamelaudopropriedade = DtResultados.Tables(0).Rows(conta)("idexamelaudopropriedade")
                        vidpedidoexamelaudo = DtAux.Tables(0).Rows(laudo)("idpedidoexamelaudo")
                        If DtResultados.Tables(0).Rows(conta)("imprimir") Then
                            Select Case DtResultados.Tables(0).Rows(conta)("tipo").ToString
                                Case "1"
                                    Dim oResult As New clnPedidosexameslaudosresultados
                                    oResult.Buscar2("idpedidoexamelaudo", vidpedidoexamelaudo, "idexamelaudopropriedade", videxamelaudopropriedade)
                                    vresultado = ""
                                    If oResult.NumRegistros = 1 Then
                                        'caso seja dado numérico
                                        If DtResultados.Tables(0).Rows(conta)("tipodado") = 0 Then
                                            If Not IsDBNull(oResult.resultadonumerico) Then
                                                Dim vpontosfixados As Decimal = New Decimal(2)
                                                ' The number of decimal places comes from the
                                                ' fractional digit of tamanho. For 8.3, (8.3 - 8) *
                                                ' 10 = 3, so a value of 12.5 is formatted with three
                                                ' decimals; a whole tamanho gives none.
                                                vpontosfixados = (DtResultados.Tables(0).Rows(conta)("tamanho") - Int(DtResultados.Tables(0).Rows(conta)("tamanho"))) * 10
                                                vresultado = FormatNumber(oResult.resultadonumerico, vpontosfixados)
                                            End If

                                            'caso seja dado alfanumericao breve
                                        ElseIf DtResultados.Tables(0).Rows(conta)("tipodado") = 1 Then
                                            If Not IsDBNull(oResult.resultadotextopequeno) Then
                                                vresultado = oResult.resultadotextopequeno.ToString
                                                ' A text result of 0 on a property whose description
                                                ' starts with OBS is shown as a single space.
                                                If Mid(DtResultados.Tables(0).Rows(conta)("descricao"), 1, 3).ToUpper = "OBS" And vresultado = "0" Then vresultado = " "
                                            End If

                                            'caso seja dado do tipo data
                                        ElseIf DtResultados.Tables(0).Rows(conta)("tipodado") = 2 Then
                                            If Not IsDBNull(oResult.resultadodata) Then
                                                vresultado = oResult.resultadodata.ToString
                                            End If
                                        End If
                                    End If
                                    ' When the text holds no "< " yet, every "<" gets a space
                                    ' after it, so <0.5 becomes < 0.5; if a "< " already exists,
                                    ' nothing changes.
                                    If InStr(vresultado, "<") > 0 Then 'se tem o simbolo menor na frente, desloca uma posição para mais
                                        If InStr(vresultado, "< ") = 0 Then 'se já não estiver nesta condição
                                            vresultado = vresultado.Replace("<", "< ")
                                        End If
                                    End If

                                    ' The element name is Resultado_ plus the property description
                                    ' after textosemsujeira, with spaces turned into underscores,
                                    ' so each printed property gets its own element name.
                                    xmlWriter.WriteStartElement("Resultado_" & textosemsujeira(DtResultados.Tables(0).Rows(conta)("descricao")).Replace(" ", "_"))
                                    xmlWriter.WriteElementString("resultado", vresultado)

                                    Dim oUnid As New clnUnidades
                                    vunidade = ""
                                    ' vunidade stays empty unless exactly one unit matches the
                                    ' property's idunidade.
                                    oUnid.Buscar("idunidade", DtResultados.Tables(0).Rows(conta)("idunidade").ToString)
                                    If oUnid.NumRegistros = 1 Then
                                        vunidade = oUnid.sigla
                                    End If

                                    xmlWriter.WriteElementString("unidade", vunidade)

                                    Dim oRefer As New clnExameslaudospropriedadesvlref
                                    Dim vvalorreferencia As String = ""

                                    ' The lookup uses the property id together with the patient's
                                    ' age and sexo code. The matched textocomplementar has # and |
                                    ' turned into spaces, so a#b|c becomes a b c. Without a match
                                    ' the element is empty.
                                    oRefer.BuscarValorDeReferencia(DtResultados.Tables(0).Rows(conta)("idexamelaudopropriedade"), vidade, videtaxa, 0)
                                    If oRefer.NumRegistros >= 1 Then
                                        vvalorreferencia = oRefer.textocomplementar.Replace("#", " ").Replace("|", " ")
                                    End If

                                    If InStr(vvalorreferencia, "<") > 0 Then 'se tem o simbolo menor na frente, desloca uma posição para mais
                                        If InStr(vvalorreferencia, "< ") = 0 Then 'se já não estiver nesta condição
                                            vvalorreferencia = vvalorreferencia.Replace("<", "< ")
                                        End If
                                    End If

                                    xmlWriter.WriteElementString("valor_referencia", vvalorreferencia)
                                    xmlWriter.WriteEndElement()

                            End Select

                        End If
                        conta = conta + 1
                    Loop
                    ' Closes Resultados here and Exame on the next call; the close after the
                    ' report loop ends Exames.
                    xmlWriter.WriteEndElement()

                    xmlWriter.WriteEndElement()
                Next
                xmlWriter.WriteEndElement()
                End If


            Catch ex As Exception
                ' The writer is closed so the file is released, keeping whatever was written
                ' before the failure. vErroXML tells CmdGerar_Click not to report success.
                MsgBox("Erro gerando arquivo XML" & vbCr & ex.Message, MsgBoxStyle.Critical, "Geração de arquivo XML")
                xmlWriter.Close()
                vErroXML = True
                Exit Sub
            End Try

            linha = linha + 1
        End While
        ' WriteFullEndElement closes the innermost open element: the last pedido when any order
        ' was written, or pedidos when none was. The writer is then flushed and closed.
        xmlWriter.WriteFullEndElement()
        xmlWriter.Flush()
        xmlWriter.Close()

    End Sub
End Class
