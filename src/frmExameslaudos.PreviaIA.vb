' Draws one page of an exam-report preview onto a print page, combining made-up patient values,
' lab header data read from parameter record 1 and the layout rows held in dsPrint.Tables(0). The
' form fields registroAtualPrint and paginaAtual carry the position between calls: each call
' resumes at the next undrawn row and sets HasMorePages so the print engine calls again. When the
' last row is drawn, both fields reset to 0 and 1 so the next preview starts from the beginning.
' Header and patient positions come from form-level coordinate fields, and each header or patient
' field is drawn only when its column plus row is above zero. History and chart items are handed
' to historicoResultados and resultadoGrafico, which draw them and return a row value.
Imports System.IO

Partial Public Class frmExameslaudos
    Inherits Form

    ''' <summary>
    ''' Each call draws the lab header, then the patient block, then layout rows from
    ''' registroAtualPrint onward until the rows run out or the next row does not fit in the rows
    ''' left on the page.
    ''' </summary>
    Private Sub rptExamesLaudo_IA(ByVal sender As Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        ' The configured margins are widened: the top moves up 60, the right out 50 and the bottom
        ' down 60. For example, a vMargemTopo of 100 gives a MargemTopo of 40, which is where
        ' linhaAtual starts.
        Dim MargemEsquerda As Single = vMargemEsquerda         'Posições da margem esquerda do Relatório a ser impresso
        Dim MargemTopo As Single = vMargemTopo - 60            'Posições da margem do topo do Relatório a ser impresso
        Dim MargemDireita As Single = vMargemDireita + 50      'Posições da margem lateral direita do Relatório a ser impresso
        Dim MargemInferior As Single = vMargemInferior + 60     'Posições da margem inferior do Relatório a ser impresso
        Dim fonteRotulo, FonteNomeExame, FonteRodape, fontedados, FonteMensagemRodape, fonteNegrito, fontePequena, FonteResultado, FonteValorReferencia As Font     'variáveis para determinar as fontes a serem utilizadas
        Dim CanetaGrossa As New Pen(Color.Black, 1)
        Dim CanetaFina As New Pen(Color.Gray, 1)
        ' The value 1 is replaced before the item loop with the number of rows one page holds.
        Dim inicialin As Integer = 1
        Dim inicialcol As Integer = 3
        ' Despite the name, this holds the vertical position of the current item: linhaAtual plus
        ' the item's row on the page times AlturaLinha.
        Dim Colunaajuste As Integer = 0
        Dim FonteRelatorio As String = "Verdana"    'Fonte base para o relatório
        Dim FonteRelatorio2 As String = "Arial"    'Fonte base para o relatório
        Dim NomeFantasia As String = ""
        Dim Rodape As String = ""
        ' This is set after the first chart item is drawn, so a page gets at most one chart. It is
        ' a local, so every page call starts it at False again.
        Dim vlitmenor As Boolean = False
        Dim FonteDescrição, FonteFormulaDado As Font      'variáveis para determinar as fontes dos campos customizáveis
        Dim vnovaaltura As Boolean = False

        ' Model index 0 keeps the proportional Verdana/Arial pair. Any other model uses Courier
        ' for both, so every report font built below follows that choice.
        If cbomodelo.SelectedIndex = 0 Then
            FonteRelatorio = "Verdana"
            FonteRelatorio2 = "Arial"
        Else
            FonteRelatorio = "Courier"
            FonteRelatorio2 = "Courier"
        End If

        fonteRotulo = New Font(FonteRelatorio2, 10.0F, FontStyle.Bold)
        FonteNomeExame = New Font(FonteRelatorio2, 12.0F, FontStyle.Bold)
        FonteRodape = New Font(FonteRelatorio, 8.0F)
        fontedados = New Font(FonteRelatorio, 10.0F)
        FonteMensagemRodape = New Font(FonteRelatorio, 8.0F)
        fontePequena = New Font(FonteRelatorio, 6.0F)
        fonteNegrito = New Font(FonteRelatorio, 10.0F, FontStyle.Bold)
        FonteValorReferencia = New Font(FonteRelatorio, 10.0F)
        FonteDescrição = New Font(FonteRelatorio, 10.0F)
        FonteFormulaDado = New Font(FonteRelatorio, 10.0F)

        ' This is the row pitch used to place layout items. It is an Object, so the arithmetic
        ' that uses it further down is late-bound.
        Dim AlturaLinha As Object = fontedados.GetHeight(Relatorio.Graphics)

        'Dados de exemplo para a pré-visualização do laudo
        Dim vpaciente As String = "NONNON NONNON NONNON NONONO "
        ' When the veterinary check on frmExames is set, the preview swaps in animal sample
        ' values: the breed takes the RG slot, the registration is blank and the sex term changes.
        Dim vidade As String = IIf(My.Forms.frmExames.chkvet.Checked, "2a0m0d", "29a2m4d")
        Dim vrg As String = IIf(My.Forms.frmExames.chkvet.Checked, "Lhasa Apso", "RG: 849.959.123")
        Dim vmatricula As String = IIf(My.Forms.frmExames.chkvet.Checked, "", "Matrícula: 987654321")
        Dim vcodigocliente As Integer = 0
        Dim vcodigo As String = "99999"
        Dim vsexo As String = IIf(My.Forms.frmExames.chkvet.Checked, "MACHO", "MASCULINO")
        Dim vtipoatendimento As Integer = 2
        Dim vmedico As String = "DR. NONON NONNNNONN NNNNON"
        ' Takes the first ten characters of today's date-time text in the current culture. With a
        ' dd/MM/yyyy format, that is exactly the date part.
        Dim vdata As String = Mid(DateTime.Today.ToString(), 1, 10)
        Dim vdescricaoexame As String = lbldescricaoexame.Text
        Dim vmaterial As String = cboidmaterial.Text
        Dim vconvenio As String = "PARTICULAR"
        Dim vplano As String = "NORMAL"
        ' DateTime.Today carries a midnight time, so the collection time shown is always midnight.
        Dim vhoracoleta As String = DateTime.Today.ToShortTimeString()
        Dim vdatacoleta As String = DateTime.Today.ToString()
        Dim vresponsavel As String = "DRA. NONONO NONNNN ONOOOO NONONOOO"
        Dim vregistroresponsavel As String = "CRF-TO 99999"
        Dim vobservacao As String = ""
        Dim vnumeropedido As Integer = 99999
        Dim vnumeroamostra As Integer = 0
        Dim vsetor As String = ""
        Dim vtextolaudo As New System.Text.StringBuilder
        vtextolaudo.Append("")
        Dim vnumeroquarto As String = "25A"
        Dim vlocalizacao As String = "AMBULATÓRIO"

        'Dados do laboratório
        Dim vnomerazao As String = ""
        ' These lab fields stay empty, and the header fonts keep their Verdana defaults, unless
        ' exactly one parameter record is found below.
        Dim vendereco As String = ""
        Dim vtelefone As String = ""
        Dim vsiteweb As String = ""
        Dim vcnes As String = ""
        Dim vsiglaconselho As String = ""
        Dim vnumeroconselho As String = ""
        Dim vufconselho As String = ""
        Dim vlogradouro As String = ""
        Dim vbairrocidade As String = ""
        Dim vcep As String = ""
        Dim vpontoref As String = ""
        Dim vemail As String = ""
        ' This defaults to the single grouped address block when no parameter record loads.
        Dim vAgruparEndereco As Boolean = True
        Dim vcnpj As String = ""
        Dim objParametros As New clnParametros
        ' Running vertical position in page units. It starts at the adjusted top margin and is
        ' later moved below the patient block.
        Dim linhaAtual As Integer = CInt(MargemTopo)
        Dim objDados As New clsDados
        Dim logo As MemoryStream = Nothing
        ' The header fonts are declared as Object with fixed Verdana sizes. They are replaced by
        ' the sizes configured in the parameter record when that record loads.
        Dim fonteFantasia As Object = New Font("Verdana", 10.0F)
        Dim fonteEndereco As Object = New Font("Verdana", 8.0F)
        Dim fonteTelefone As Object = New Font("Verdana", 8.0F)
        Dim fonteRT As Object = New Font("Verdana", 6.0F)
        Dim fonteNumReg As Object = New Font("Verdana", 6.0F)
        Dim fonteIdentificacao As Object = New Font("Verdana", 10.0F)
        Dim fonteLogradouro As Object = New Font("Verdana", 8.0F)
        Dim fonteBairroCidadeUF As Object = New Font("Verdana", 8.0F)
        Dim fonteCEP As Object = New Font("Verdana", 8.0F)
        Dim fontePontoRef As Object = New Font("Verdana", 8.0F)
        Dim fonteSite As Object = New Font("Verdana", 8.0F)
        Dim fonteEmail As Object = New Font("Verdana", 8.0F)
        Dim fonteCNPJ As Object = New Font("Verdana", 8.0F)
        Dim fonteDescricaoExame As New Font(FonteRelatorio, 10.0F)
        ' Every path leaves fonteDescricaoExame pointing at the 10-point FonteDescrição built
        ' above. The exam name (type 8) therefore keeps that font even after FonteDescrição is
        ' rebuilt for each row inside the loop.
        fonteDescricaoExame = FonteDescrição
        If vUsarfontepadraonomexame Then
            fonteDescricaoExame = FonteDescrição
        Else
            fonteDescricaoExame = FonteDescrição
        End If

        ' Only parameter record 1 is read. All lab data is copied only when exactly one record
        ' comes back.
        objParametros.Buscar("idparametro", 1)
        If objParametros.NumRegistros = 1 Then
            vcnes = objParametros.cnes
            vufconselho = objParametros.ufconselho
            vendereco = objParametros.endereco
            vtelefone = ""
            ' The phone and mobile numbers are each skipped while they still equal the unfilled
            ' mask text. When both are present they are joined as "phone/mobile"; when only one is
            ' present it stands alone.
            If objParametros.telefone <> "(  )     -" Then vtelefone = objParametros.telefone
            If objParametros.celular <> "(  )      -" Then
                If vtelefone <> "" Then
                    vtelefone = vtelefone & "/" & objParametros.celular
                Else
                    vtelefone = objParametros.celular
                End If
            End If
            vnumeroconselho = objParametros.numeroconselho
            vsiteweb = objParametros.siteweb
            ' Nonzero numeric flags in the record become True.
            vimpnomeabaixologo = objParametros.impnomeabaixologo <> 0
            NomeFantasia = objParametros.nomefantasia
            vnomerazao = objParametros.nomerazao
            ' The street is combined with its number as "street, number". The district is combined
            ' as "district - city/UF" and is used only when the address is not grouped.
            vlogradouro = objParametros.logradouro & ", " & objParametros.numero
            vbairrocidade = objParametros.bairro & " - " & objParametros.municipio & "/" & objParametros.uf
            vcep = objParametros.cep
            vpontoref = objParametros.pontoreferencia
            vemail = objParametros.emailprincipal
            vcnpj = ""
            ' An empty CNPJ leaves the line blank. Otherwise it is masked as a company number and
            ' prefixed with "CNPJ: ".
            If objParametros.cnpj <> "" Then vcnpj = "CNPJ: " & MascaraCpfCnpj(objParametros.cnpj, "J")
            ' The logo blob is fetched only when a photo file name is recorded. The resulting
            ' stream is disposed right after the header draws it.
            If objParametros.arquivofoto <> "" Then logo = objDados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            vAgruparEndereco = objParametros.agruparendereco <> 0
            Rodape = objParametros.msgrodapelaudos
            ' Each header font takes its size from the record. Only the CNPJ size has a fallback:
            ' 9 when the stored size is not positive.
            fonteFantasia = New Font("Verdana", CSng(objParametros.tamfontfantasia))
            fonteEndereco = New Font("Verdana", CSng(objParametros.tamfontendereco))
            fonteTelefone = New Font("Verdana", CSng(objParametros.tamfonttelefone))
            fonteRT = New Font("Verdana", CSng(objParametros.tamfontrt))
            fonteNumReg = New Font("Verdana", CSng(objParametros.tamfontnumreg))
            fonteIdentificacao = New Font("Verdana", CSng(objParametros.tamfontidentificacao))
            fonteLogradouro = New Font("Verdana", CSng(objParametros.tamfontlogradouro))
            fonteBairroCidadeUF = New Font("Verdana", CSng(objParametros.tamfontbairrocidadeuf))
            fonteCEP = New Font("Verdana", CSng(objParametros.tamfontcep))
            fontePontoRef = New Font("Verdana", CSng(objParametros.tamfontpontoref))
            fonteSite = New Font("Verdana", CSng(objParametros.tamfontsite))
            fonteEmail = New Font("Verdana", CSng(objParametros.tamfontemail))
            fonteCNPJ = New Font("Verdana", CSng(IIf(objParametros.tamfontecnpj > 0, objParametros.tamfontecnpj, 9)))
        End If

        Dim objExame As New clnExames
        ' The exam is looked up by the id shown in lblidexame. Its permiteagrupar flag decides
        ' whether a separator line is drawn under the patient block.
        objExame.Buscar("idexame", lblidexame.Text, "", "", False)
        Dim vpermiteagrupar As Boolean = objExame.permiteagrupar <> 0
        Dim objConselho As New clnConselhos
        ' The council lookup reads idconselho from objParametros before that object is released on
        ' the next lines. Its sigla feeds the lab registry line.
        objConselho.Buscar("idconselho", objParametros.idconselho)
        If objConselho.NumRegistros = 1 Then vsiglaconselho = objConselho.sigla
        objParametros = Nothing
        ' Tracks the lowest row used by any patient field, so the body can start below all of
        ' them.
        Dim maiorLinha As Integer = 0

        'Cabeçalho do laboratório
        If vusarcabelcalho Then
            ' Image.FromStream needs its stream open while the image is in use. For that reason
            ' the Using block disposes the image first and the stream is disposed only afterwards.
            If logo IsNot Nothing Then
                Using imagemLogo As Image = Image.FromStream(logo)
                    Relatorio.Graphics.DrawImage(imagemLogo, MargemEsquerda + CInt(vColunaLogo), CSng(CInt(vLinhaLogo)))
                End Using
                logo.Dispose()
            End If
            ' The legal name is placed at the logo's column, three rows below the registry line's
            ' configured row.
            If vimpnomeabaixologo Then Relatorio.Graphics.DrawString(vnomerazao, fontedados, Brushes.Black, MargemEsquerda + CInt(vColunaLogo), CSng(vLinhaRegistro + 3 * AlturaLinha), New StringFormat())
            If vImpFantasia Then Relatorio.Graphics.DrawString(NomeFantasia, fonteFantasia, Brushes.Black, MargemEsquerda + vColunaFantasia, vLinhaFantasia, New StringFormat())
            ' In grouped mode a single address string is drawn. Otherwise street, district/city/UF
            ' and CEP each have their own coordinates. A field whose column and row are both 0 is
            ' not drawn.
            If vAgruparEndereco Then
                If vColunaEndereco + vLinhaEndereco > 0 Then Relatorio.Graphics.DrawString(vendereco, fonteEndereco, Brushes.Black, MargemEsquerda + vColunaEndereco, vLinhaEndereco, New StringFormat())
            Else
                If vLinhalogradouro + vColunalogradouro > 0 Then Relatorio.Graphics.DrawString(vlogradouro, fonteLogradouro, Brushes.Black, MargemEsquerda + vColunalogradouro, vLinhalogradouro, New StringFormat())
                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then Relatorio.Graphics.DrawString(vbairrocidade, fonteBairroCidadeUF, Brushes.Black, MargemEsquerda + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat())
                If vLinhacep + vColunacep > 0 Then Relatorio.Graphics.DrawString(vcep, fonteCEP, Brushes.Black, MargemEsquerda + vColunacep, vLinhacep, New StringFormat())
            End If
            If vLinhapontoref + vColunapontoref > 0 Then Relatorio.Graphics.DrawString(vpontoref, fontePontoRef, Brushes.Black, MargemEsquerda + vColunapontoref, vLinhapontoref, New StringFormat())
            If vLinhasite + vColunasite > 0 Then Relatorio.Graphics.DrawString(vsiteweb, fonteSite, Brushes.Black, MargemEsquerda + vColunasite, vLinhasite, New StringFormat())
            If vLinhaemail + vColunaemail > 0 Then Relatorio.Graphics.DrawString(vemail, fonteEmail, Brushes.Black, MargemEsquerda + vColunaemail, vLinhaemail, New StringFormat())
            If vLinhacnpj + vColunacnpj > 0 Then Relatorio.Graphics.DrawString(vcnpj, fonteCNPJ, Brushes.Black, MargemEsquerda + vColunacnpj, vLinhacnpj, New StringFormat())
            ' In grouped mode, phone, RT and registry are drawn 1, 2 and 3 row heights below their
            ' configured rows. For example, with AlturaLinha 16 and vLinhaRt 20, RT lands at 52.
            ' Separate mode uses the configured rows directly.
            If vAgruparEndereco Then
                ' In grouped mode the phone line is gated on the address coordinates rather than
                ' on its own, so it shows whenever the grouped address does.
                If vColunaEndereco + vLinhaEndereco > 0 Then Relatorio.Graphics.DrawString("Telefone: " & vtelefone & " ", fonteTelefone, Brushes.Black, MargemEsquerda + vColunaTelefone, CSng(vLinhaTelefone + 1 * AlturaLinha), New StringFormat())
                If vColunaRt + vLinhaRt > 0 Then Relatorio.Graphics.DrawString("RT: XXXXXXX Registro: XXXXXXXX", fonteRT, Brushes.Black, MargemEsquerda + vColunaRt, CSng(vLinhaRt + 2 * AlturaLinha), New StringFormat())
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & vsiglaconselho & " " & vnumeroconselho & " CNES Nº " & vcnes & "   CNAE Nº XXXXX", fonteNumReg, Brushes.Black, MargemEsquerda + vColunaRegistro, CSng(vLinhaRegistro + 3 * AlturaLinha), New StringFormat())
            Else
                If vLinhaTelefone + vColunaTelefone > 0 Then Relatorio.Graphics.DrawString("Telefone: " & vtelefone & " ", fonteTelefone, Brushes.Black, MargemEsquerda + vColunaTelefone, vLinhaTelefone, New StringFormat())
                If vColunaRt + vLinhaRt > 0 Then Relatorio.Graphics.DrawString("RT: XXXXXXXX Registro: XXXXXXXX", fonteRT, Brushes.Black, MargemEsquerda + vColunaRt, vLinhaRt, New StringFormat())
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & vsiglaconselho & " " & vnumeroconselho & " CNES Nº " & vcnes & "   CNAE Nº XXXXX", fonteNumReg, Brushes.Black, MargemEsquerda + vColunaRegistro, vLinhaRegistro, New StringFormat())
            End If
            linhaAtual = linhaAtual + AlturaLinha
            linhaAtual = linhaAtual + 70
        End If

        'Identificação do paciente
        Dim rotuloPaciente As String = ""
        Dim rotuloCodigo As String = ""
        Dim rotuloMedico As String = ""
        Dim rotuloRG As String = ""
        Dim rotuloMatricula As String = ""
        Dim rotuloData As String = ""
        Dim rotuloIdade As String = ""
        Dim rotuloConvenio As String = ""
        Dim rotuloPlano As String = ""
        Dim rotuloSexo As String = ""
        Dim rotuloLocalizacao As String = ""
        Dim rotuloQuarto As String = ""
        ' Every label stays empty unless its form flag is set, in which case the field prints its
        ' bare value. The veterinary check also swaps the patient and RG labels.
        If vRotuloPaciente Then rotuloPaciente = IIf(My.Forms.frmExames.chkvet.Checked, "Animal: ", "Paciente: ")
        If vRotuloCodigo Then rotuloCodigo = "Código: "
        If vRotuloMedico Then rotuloMedico = "Dr.(a)  : "
        If vRotuloData Then rotuloData = "Data: "
        If vRotuloConvenio Then rotuloConvenio = "Convênio: "
        If vRotuloPlano Then rotuloPlano = "Plano: "
        If vRotuloRG Then rotuloRG = IIf(My.Forms.frmExames.chkvet.Checked, "Raça: ", "RG/Identidade: ")
        If vRotuloLocalizacaopaciente Then rotuloLocalizacao = "Localização paciente: "
        If vRotulonumeroquarto Then rotuloQuarto = "Nº Quarto/Enfermaria: "
        Dim recuoFoto As Integer = 0
        ' With the header photo on, the age, code, sex, date, plan and room fields are drawn 90
        ' units left of their configured column. Patient, doctor, RG, matrícula, convênio and
        ' localização are not shifted.
        If vMostraFotoCabecalho Then recuoFoto = 90

        ' The patient name is cut to 55 characters. Patient fields use absolute coordinates, with
        ' no left margin added as in the lab header.
        If vColunaPaciente + vLinhaPaciente > 0 Then Relatorio.Graphics.DrawString(rotuloPaciente & Mid(vpaciente, 1, 55), fonteIdentificacao, Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat())
        ' A field's row still counts toward maiorLinha even when the field was not drawn because
        ' its coordinates sum to zero.
        If vLinhaPaciente > maiorLinha Then maiorLinha = CInt(vLinhaPaciente)
        If vColunaIdade + vLinhaIdade > 0 Then Relatorio.Graphics.DrawString(vidade, fonteIdentificacao, Brushes.Black, vColunaIdade - recuoFoto, vLinhaIdade, New StringFormat())
        If vLinhaIdade > maiorLinha Then maiorLinha = CInt(vLinhaIdade)
        If vColunaCodigo + vLinhaCodigo > 0 Then Relatorio.Graphics.DrawString(rotuloCodigo & vcodigo, fonteIdentificacao, Brushes.Black, vColunaCodigo - recuoFoto, vLinhaCodigo, New StringFormat())
        If vLinhaCodigo > maiorLinha Then maiorLinha = CInt(vLinhaCodigo)
        inicialcol = inicialcol + 1
        If vColunaMedico + vLinhaMedico > 0 Then Relatorio.Graphics.DrawString(rotuloMedico & vmedico, fonteIdentificacao, Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat())
        If vLinhaMedico > maiorLinha Then maiorLinha = CInt(vLinhaMedico)
        If vColunaSexo + vLinhaSexo > 0 Then Relatorio.Graphics.DrawString(vsexo, fonteIdentificacao, Brushes.Black, vColunaSexo - recuoFoto, vLinhaSexo, New StringFormat())
        If vLinhaSexo > maiorLinha Then maiorLinha = CInt(vLinhaSexo)
        If vColunaData + vLinhaData > 0 Then Relatorio.Graphics.DrawString(rotuloData & vdata, fonteIdentificacao, Brushes.Black, vColunaData - recuoFoto, vLinhaData, New StringFormat())
        If vLinhaData > maiorLinha Then maiorLinha = CInt(vLinhaData)
        If vColunaRG + vLinhaRG > 0 Then Relatorio.Graphics.DrawString(rotuloRG & vrg, fonteIdentificacao, Brushes.Black, vColunaRG, vLinhaRG, New StringFormat())
        If vLinhaRG > maiorLinha Then maiorLinha = CInt(vLinhaRG)
        If vColunaMatricula + vLinhaMatricula > 0 Then Relatorio.Graphics.DrawString(rotuloMatricula & vmatricula, fonteIdentificacao, Brushes.Black, vColunaMatricula, vLinhaMatricula, New StringFormat())
        If vLinhaMatricula > maiorLinha Then maiorLinha = CInt(vLinhaMatricula)
        inicialcol = inicialcol + 1
        If vColunaConvenio + vLinhaConvenio > 0 Then Relatorio.Graphics.DrawString(rotuloConvenio & vconvenio, fonteIdentificacao, Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat())
        If vLinhaConvenio > maiorLinha Then maiorLinha = CInt(vLinhaConvenio)
        If vColunaPlano + vLinhaPlano > 0 Then Relatorio.Graphics.DrawString(rotuloPlano & vplano, fonteIdentificacao, Brushes.Black, vColunaPlano - recuoFoto, vLinhaPlano, New StringFormat())
        If vLinhaPlano > maiorLinha Then maiorLinha = CInt(vLinhaPlano)
        If vColunaLocalizacaopaciente + vLinhaLocalizacaopaciente > 0 Then Relatorio.Graphics.DrawString(rotuloLocalizacao & vlocalizacao, fonteIdentificacao, Brushes.Black, vColunaLocalizacaopaciente, vLinhaLocalizacaopaciente, New StringFormat())
        If vLinhaLocalizacaopaciente > maiorLinha Then maiorLinha = CInt(vLinhaLocalizacaopaciente)
        If vColunanumeroquarto + vLinhanumeroquarto > 0 Then Relatorio.Graphics.DrawString(rotuloQuarto & vnumeroquarto, fonteIdentificacao, Brushes.Black, vColunanumeroquarto - recuoFoto, vLinhanumeroquarto, New StringFormat())
        If vLinhanumeroquarto > maiorLinha Then maiorLinha = CInt(vLinhanumeroquarto)
        inicialcol = inicialcol + 1
        ' The body starts one row below the lowest patient field. For example, a lowest row of 180
        ' with AlturaLinha 16 gives 196.
        linhaAtual = maiorLinha
        linhaAtual = linhaAtual + AlturaLinha

        ' Any layout other than "Genérico", for an exam that does not allow grouping, gets a rule
        ' across the margins. The start of the body then drops by the exam-name font height.
        If cbotipoleiaute.Text <> "Genérico" Then
            If Not vpermiteagrupar Then
                Relatorio.Graphics.DrawLine(CanetaGrossa, MargemEsquerda, CSng(linhaAtual), MargemDireita, CSng(linhaAtual))
                linhaAtual = CInt(linhaAtual + FonteNomeExame.GetHeight(Relatorio.Graphics))
            End If
        End If

        ' Rows per page is the margin height divided by the data-font height, minus 10, then
        ' rounded by CInt. For example, a height of 900 with a 16-unit row gives 56.25 - 10 =
        ' 46.25, which becomes 46.
        inicialin = CInt(Relatorio.MarginBounds.Height / fontedados.GetHeight(Relatorio.Graphics) - 10.0F)
        ' These guards protect against out-of-range values left in the form-level counters.
        If registroAtualPrint < 0 Then registroAtualPrint = 0
        If paginaAtual < 1 Then paginaAtual = 1
        Dim totalRegistros As Integer = 0
        ' A missing dataset or a dataset with no tables counts as zero rows.
        If dsPrint IsNot Nothing AndAlso dsPrint.Tables.Count > 0 Then totalRegistros = dsPrint.Tables(0).Rows.Count

        ' With nothing to draw, no footer is printed, printing stops after this page and both
        ' counters reset.
        If totalRegistros = 0 Then
            Relatorio.HasMorePages = False
            registroAtualPrint = 0
            paginaAtual = 1
        Else
            ' Runs until every row is consumed or a row does not fit on this page. In the second
            ' case, registroAtualPrint still points at that row, so the next page call resumes
            ' there.
            Do Until registroAtualPrint > totalRegistros - 1
                Dim linhaItem As Integer = 3
                ' A null "linha" keeps the default 3, which maps to page row 0. A value that fails
                ' to parse makes TryParse set 0, which maps to row -3 and is then clamped to the
                ' first row below.
                If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint)("linha")) Then Integer.TryParse(dsPrint.Tables(0).Rows(registroAtualPrint)("linha").ToString(), linhaItem)
                linhaItem = linhaItem - 3
                ' Rows already covered by earlier pages are subtracted. For example, on page 2
                ' with 46 rows per page, a stored row of 50 becomes 47 - 46 = 1.
                Dim linhasAnteriores As Integer = (paginaAtual - 1) * inicialin
                Dim linhaNaPagina As Integer = linhaItem - linhasAnteriores

                ' The item belongs to an earlier row than this page covers, so it is placed on
                ' the first row of this page (row 0, where stored row 3 lands on page 1).
                If linhaNaPagina < 0 Then
                    linhaNaPagina = 0
                End If

                ' Both "#" and "|" in the complementary text become line breaks. UBound of the
                ' split gives the number of extra rows: "a#b|c" splits into 3 parts, UBound is 2,
                ' and the item spans 3 rows. Any lookup failure counts as no extra rows.
                Dim linhasComplemento As Integer = 0
                Dim linhasExtras As Integer = 0
                Try
                    Dim textoComplementar As String = ""
                    Dim objVlRef As New clnExameslaudospropriedadesvlref
                    objVlRef.Buscar("idexamelaudopropriedade", dsPrint.Tables(0).Rows(registroAtualPrint)("idexamelaudopropriedade"))
                    If objVlRef.NumRegistros >= 1 Then
                        textoComplementar = objVlRef.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                        Dim linhasTexto As String() = Split(textoComplementar, vbLf)
                        If linhasTexto IsNot Nothing Then linhasComplemento = UBound(linhasTexto)
                    End If
                    objVlRef = Nothing
                Catch ex As Exception
                    linhasComplemento = 0
                End Try
                Dim linhasItem As Integer = 1 + linhasExtras + linhasComplemento

                ' The item's last row, linhaNaPagina + linhasItem - 1, must not pass the page
                ' limit. For example, with a limit of 46, an item at row 45 spanning 3 rows ends
                ' at 47, so it is deferred to the next page.
                If linhaNaPagina + linhasItem - 1 > inicialin Then
                    Exit Do
                End If

                Colunaajuste = linhaAtual + linhaNaPagina * AlturaLinha
                Dim dadoPadrao As String = ""
                ' A null default value becomes an empty string. Otherwise the value is trimmed
                ' before it is drawn.
                If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint)("dadopadrao")) Then dadoPadrao = dsPrint.Tables(0).Rows(registroAtualPrint)("dadopadrao").ToString().Trim()

                ' Only the half-step values 1.5 to 5.5 move the column; any other value keeps the
                ' left margin. For example, coluna 2 gives margin + 160, 3 gives margin + 300 and
                ' 5 gives margin + 555. A value that fails to convert also falls back to the
                ' margin.
                Dim colunaItem As Integer = CInt(MargemEsquerda)
                Dim colunaReferencia As Integer = 1
                If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint)("coluna")) Then
                    Dim valorColuna As Object = dsPrint.Tables(0).Rows(registroAtualPrint)("coluna")
                    Try
                        Dim coluna As Double = Convert.ToDouble(valorColuna)
                        If coluna = 1.5 Then colunaItem = CInt(MargemEsquerda + coluna * 50)
                        If coluna = 2 Then colunaItem = CInt(MargemEsquerda + coluna * 80)
                        If coluna = 2.5 Then colunaItem = CInt(MargemEsquerda + coluna * 90)
                        If coluna = 3 Then colunaItem = CInt(MargemEsquerda + coluna * 100)
                        If coluna = 3.5 Then colunaItem = CInt(MargemEsquerda + coluna * 105)
                        If coluna = 4 Then colunaItem = CInt(MargemEsquerda + coluna * 110)
                        If coluna = 4.5 Then colunaItem = CInt(MargemEsquerda + coluna * 115)
                        If coluna = 5 Then colunaItem = CInt(MargemEsquerda + coluna * 111)
                        If coluna = 5.5 Then colunaItem = CInt(MargemEsquerda + coluna * 116)
                    Catch ex As Exception
                        colunaItem = CInt(MargemEsquerda)
                    End Try
                End If
                ' Same mapping for the reference column. A null or unlisted value leaves it at
                ' absolute x 1, not at the margin, and a failed conversion gives margin + 1.
                If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint)("colunavlreferencia")) Then
                    Dim valorColunaRef As Object = dsPrint.Tables(0).Rows(registroAtualPrint)("colunavlreferencia")
                    Try
                        Dim colunaRef As Double = Convert.ToDouble(valorColunaRef)
                        If colunaRef = 1.5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 50)
                        If colunaRef = 2 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 80)
                        If colunaRef = 2.5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 90)
                        If colunaRef = 3 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 100)
                        If colunaRef = 3.5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 105)
                        If colunaRef = 4 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 110)
                        If colunaRef = 4.5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 115)
                        If colunaRef = 5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 111)
                        If colunaRef = 5.5 Then colunaReferencia = CInt(MargemEsquerda + colunaRef * 116)
                    Catch ex As Exception
                        colunaReferencia = CInt(MargemEsquerda + 1)
                    End Try
                End If

                ' Text and the higher types (0, or above 4) take the description size, while types
                ' 1 to 4 take the data size. Any size below 5 is replaced by 10.
                Dim tamanhoFonte As Integer = 10
                If dsPrint.Tables(0).Rows(registroAtualPrint)("tipo") = 0 Or dsPrint.Tables(0).Rows(registroAtualPrint)("tipo") > 4 Then
                    tamanhoFonte = CInt(dsPrint.Tables(0).Rows(registroAtualPrint)("tamanhofontedescricao"))
                Else
                    tamanhoFonte = CInt(dsPrint.Tables(0).Rows(registroAtualPrint)("tamanhofontedado"))
                End If
                If tamanhoFonte < 5 Then tamanhoFonte = 10
                Dim nomeFonteDado As String = CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fontedado"))
                FonteResultado = New Font(nomeFonteDado, tamanhoFonte)

                Dim revelado As Boolean = False
                Dim corPadrao As Color = Color.Black
                ' With reveal checked and a property selected, the row whose
                ' idexamelaudopropriedade equals the selected id is drawn entirely in red. The
                ' comparison is late-bound against the label's text. Every other row uses the
                ' colours stored for it.
                If chkRevelar.Checked And lblidexamelaudopropriedade.Text <> "" Then
                    If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint)("idexamelaudopropriedade")) Then
                        If dsPrint.Tables(0).Rows(registroAtualPrint)("idexamelaudopropriedade") = lblidexamelaudopropriedade.Text Then
                            corPadrao = Color.Red
                            revelado = True
                        End If
                    End If
                End If
                Dim corDado As Color = corPadrao
                Dim corFormula As Color = corPadrao
                Dim corDescricao As Color = corPadrao
                Dim corReferencia As Color = corPadrao
                If Not revelado Then
                    corDado = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fontedadocor")))
                    corFormula = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fonteformulacor")))
                    corDescricao = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fontedescricaocor")))
                    corReferencia = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fontereferenciacor")))
                    ' Rows computed by a formula show their value in the formula colour instead of
                    ' the data colour.
                    If CBool(dsPrint.Tables(0).Rows(registroAtualPrint)("usaformula")) Then corDado = corFormula
                End If
                Dim nomeFonteFormula As String = CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fonteformula"))
                FonteFormulaDado = New Font(nomeFonteFormula, tamanhoFonte)
                Dim nomeFonteDescricao As String = CStr(dsPrint.Tables(0).Rows(registroAtualPrint)("fontedescricao"))
                ' FonteDescrição is rebuilt for each row with that row's description font name and
                ' the size chosen above. Every text-like case below draws with it.
                FonteDescrição = New Font(nomeFonteDescricao, tamanhoFonte)

                'Tipos: 0 texto, 1 numérico, 2 linha em branco, 3 linha, 4 imagem, 5 metodologia, 6 material,
                '7 nota de rodapé, 8 nome do exame, 9 data de coleta, 10 histórico, 11 gráfico
                Dim tipo As String = dsPrint.Tables(0).Rows(registroAtualPrint)("tipo").ToString()
                ' The type is compared as text, so only the exact strings "0" to "11" reach their
                ' own case.
                Select Case tipo
                    Case "0"
                        Dim descricao As String = dsPrint.Tables(0).Rows(registroAtualPrint)("descricao").ToString()
                        ' Text, methodology, material, exam-name and collection items are drawn
                        ' centred in an 80 by 40 rectangle at x 0, and their text wraps inside
                        ' that box.
                        Dim retangulo As New Rectangle(0, Colunaajuste, 80, 40)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(descricao, FonteDescrição, New SolidBrush(corDescricao), retangulo, formato)
                    Case "1"
                        ' Type 1 draws the value at the item column and the unit sigla at
                        ' colunaItem + tamanho * 14. For example, a tamanho of 5 puts the unit 70
                        ' units to the right of the value.
                        Relatorio.Graphics.DrawString(dadoPadrao, FonteResultado, New SolidBrush(corDado), colunaItem, Colunaajuste, New StringFormat())
                        Dim objUnidade As New clnUnidades
                        objUnidade.Buscar("idunidade", dsPrint.Tables(0).Rows(registroAtualPrint)("idunidade").ToString())
                        Dim unidade As String = ""
                        If objUnidade.NumRegistros = 1 Then unidade = objUnidade.sigla
                        Relatorio.Graphics.DrawString(unidade, FonteResultado, New SolidBrush(corDado), CSng(colunaItem + dsPrint.Tables(0).Rows(registroAtualPrint)("tamanho") * 14), Colunaajuste, New StringFormat())
                        Dim objReferencia As New clnExameslaudospropriedadesvlref
                        Dim valorReferencia As String = ""
                        ' This is the same lookup used above to count rows, so the number of text
                        ' lines matches linhasComplemento.
                        objReferencia.Buscar("idexamelaudopropriedade", dsPrint.Tables(0).Rows(registroAtualPrint)("idexamelaudopropriedade"))
                        If objReferencia.NumRegistros >= 1 Then valorReferencia = objReferencia.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                        objReferencia = Nothing
                        If valorReferencia <> "" Then
                            Dim alturaReferencia As Object = FonteValorReferencia.GetHeight(Relatorio.Graphics)
                            Dim tamanhoTexto As Integer = CInt(IIf(valorReferencia.Length > 0, valorReferencia.Length, 1))
                            ' The reference box is as wide as the font height times the character
                            ' count, plus 4, and as tall as one row per text line. For example, a
                            ' 16-unit font with 20 characters and 2 separators gives a box 324
                            ' wide and 48 tall.
                            Dim larguraReferencia As Integer = CInt(alturaReferencia * tamanhoTexto)
                            Dim retanguloReferencia As New Rectangle(colunaReferencia, Colunaajuste, larguraReferencia + 4, CInt(alturaReferencia * IIf(linhasComplemento > 0, linhasComplemento + 1, 1)))
                            Dim formatoReferencia As New StringFormat()
                            formatoReferencia.Alignment = StringAlignment.Near
                            Relatorio.Graphics.DrawString(valorReferencia, FonteValorReferencia, New SolidBrush(corReferencia), retanguloReferencia, formatoReferencia)
                        End If
                    Case "2"
                        ' A blank-line item only takes up its row; the single space draws nothing
                        ' visible.
                        Relatorio.Graphics.DrawString(" ", fontedados, Brushes.Black, colunaItem, Colunaajuste, New StringFormat())
                    Case "3"
                        ' The rule uses the description colour and replaces CanetaGrossa. The
                        ' footer line drawn after the loop therefore takes the colour of the last
                        ' rule on the page.
                        CanetaGrossa = New Pen(corDescricao, 1)
                        Relatorio.Graphics.DrawLine(CanetaGrossa, MargemEsquerda, CSng(Colunaajuste), MargemDireita, CSng(Colunaajuste))
                    Case "4"
                        ' Image items draw the parameter logo at the item position with a caption
                        ' 10 units above it. Any error is swallowed, so one bad image does not
                        ' stop the page.
                        Try
                            Dim objDadosImagem As New clsDados
                            Dim imagem As MemoryStream = Nothing
                            imagem = objDadosImagem.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
                            If imagem IsNot Nothing Then
                                Using imagemItem As Image = Image.FromStream(imagem)
                                    Relatorio.Graphics.DrawImage(imagemItem, colunaItem, Colunaajuste)
                                End Using
                                imagem.Dispose()
                            End If
                            Relatorio.Graphics.DrawString("EXEMPLO IMAGEM", FonteDescrição, New SolidBrush(corDescricao), colunaItem, Colunaajuste - 10, New StringFormat())
                        Catch ex As Exception
                        End Try
                    Case "5"
                        Dim metodologia As String = "Metodologia: " & cboidmetodologia.Text.Trim()
                        Dim retangulo As New Rectangle(0, Colunaajuste, 80, 40)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(metodologia, FonteDescrição, New SolidBrush(corDescricao), retangulo, formato)
                    Case "6"
                        Dim material As String = "Material: " & cboidmaterial.Text.Trim()
                        Dim retangulo As New Rectangle(0, Colunaajuste, 80, 40)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(material, FonteDescrição, New SolidBrush(corDescricao), retangulo, formato)
                    Case "7"
                        ' The footnote uses the same "#" and "|" line breaks and is centred in a
                        ' rectangle the size of the whole page, starting at the item's row.
                        Dim notaRodape As String = txtnotaderodape.Text.Trim().Replace("#", vbLf).Replace("|", vbLf)
                        Dim retangulo As New Rectangle(0, Colunaajuste, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(notaRodape, FonteDescrição, New SolidBrush(corDescricao), retangulo, formato)
                    Case "8"
                        Dim nomeExame As String = vdescricaoexame.ToString().Trim()
                        Dim retangulo As New Rectangle(0, Colunaajuste, 80, 40)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(nomeExame, fonteDescricaoExame, New SolidBrush(corDescricao), retangulo, formato)
                    Case "9"
                        ' The stored date text is parsed back with CDate in the current culture,
                        ' then shown as a short date followed by the collection time.
                        Dim coleta As String = "Coleta: " & FormatDateTime(CDate(vdatacoleta), DateFormat.ShortDate) & " " & vhoracoleta
                        Dim retangulo As New Rectangle(0, Colunaajuste, 80, 40)
                        Dim formato As New StringFormat()
                        formato.Alignment = StringAlignment.Center
                        Relatorio.Graphics.DrawString(coleta, FonteDescrição, New SolidBrush(corDescricao), retangulo, formato)
                    Case "10"
                        Dim vgrafico As Boolean = CBool(dsPrint.Tables(0).Rows(registroAtualPrint)("grafico"))
                        ' The history drawer receives the x and y position, the body start, the
                        ' current row, the margin, the sample code as a number (99999) and the
                        ' chart flag. Its return value replaces linhaNaPagina.
                        linhaNaPagina = historicoResultados(0, colunaItem, Colunaajuste, linhaAtual, linhaNaPagina, CInt(MargemEsquerda), CInt(vcodigo), 0, vgrafico, Relatorio)
                    Case "11"
                        If Not vlitmenor Then
                            ' The chart drawer takes the same arguments with the chart flag forced
                            ' on.
                            linhaNaPagina = resultadoGrafico(0, colunaItem, Colunaajuste, linhaAtual, linhaNaPagina, CInt(MargemEsquerda), CInt(vcodigo), 0, True, Relatorio)
                            vlitmenor = True
                        End If
                    Case Else
                        ' Unknown types print their description in black at the item column, using
                        ' the per-row description font.
                        Dim descricaoItem As String = dsPrint.Tables(0).Rows(registroAtualPrint)("descricao").ToString()
                        Relatorio.Graphics.DrawString(descricaoItem, FonteDescrição, Brushes.Black, colunaItem, Colunaajuste, New StringFormat())
                End Select
                ' The counter advances only after a row is drawn. A row that did not fit left the
                ' loop earlier and stays pending for the next page.
                registroAtualPrint += 1
            Loop

            'Rodapé
            If Rodape <> "" Then Relatorio.Graphics.DrawString(Rodape, FonteMensagemRodape, Brushes.Black, MargemEsquerda, MargemInferior - 50, New StringFormat())
            ' The footer is drawn only when rows exist: a rule on the bottom margin, a timestamp
            ' and version text at the left, and the page number 50 units in from the right margin.
            Relatorio.Graphics.DrawLine(CanetaGrossa, MargemEsquerda, MargemInferior, MargemDireita, MargemInferior)
            Relatorio.Graphics.DrawString(DateTime.Now.ToString() & " - Jalnenex v." & vVersao, FonteRodape, Brushes.Black, MargemEsquerda, MargemInferior, New StringFormat())
            Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString(), FonteRodape, Brushes.Black, MargemDireita - 50, MargemInferior, New StringFormat())
            ' The page number is incremented before deciding whether more pages follow.
            paginaAtual += 1
            ' Rows left over keep both counters for the next call. Otherwise the counters reset so
            ' the next print or preview starts at row 0 on page 1.
            If Not (registroAtualPrint > totalRegistros - 1) Then
                Relatorio.HasMorePages = True
            Else
                Relatorio.HasMorePages = False
                registroAtualPrint = 0
                paginaAtual = 1
            End If
        End If
    End Sub
End Class
