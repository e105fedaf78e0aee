Imports System.Data.OleDb
Imports Npgsql
Imports System.Text
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports MessagingToolkit.QRCode
Imports MessagingToolkit.QRCode.Codec
Imports RichTextBoxPrintCtrl
Imports System.Drawing.Imaging
Imports System.Drawing.Printing


Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' PrintPage handler, called once for each page. Relatorio supplies the printer Graphics, the
    ''' page and margin bounds, and the HasMorePages flag that decides whether it is called again.
    ''' </summary>
    Private Sub rptExamesLaudo_Novo(sender As Object, Relatorio As  _
    System.Drawing.Printing.PrintPageEventArgs)
        'instatiating margin values.
        Dim MarginLeft As Single = CSng(vMargemEsquerda)
        ' The configured margins are shifted before use: top up by 60 and bottom down by 60, and
        ' the right edge moved out by 50. With vMargemDireita = 700, rules end at x = 750, and the
        ' footer sits at vMargemInferior + 60.
        Dim MarginTop As Single = CSng(vMargemTopo - 60)
        Dim MarginRight As Single = CSng(vMargemDireita + 50)
        Dim MarginBottom As Single = CSng(vMargemInferior + 60)

        ' Fonts for the header, footer and body. Their family comes from the model combo just
        ' below.
        Dim FontID, FontID12, FontIDMin, FontCabecalho, FontTexto, FontTItulo, FontRodape, fontDado, fontereferencia As Font
        Dim PenLinha As New Pen(Color.Black, 1)
        Dim PenCinza As New Pen(Color.Gray, 1)
        ' Starts at 1 and is replaced by the computed rows-per-page value before the row loop
        ' runs.
        Dim qtdLinhasUteisPapel As Integer = 1
        ' Starts at 3 and is bumped as identification lines are drawn. It is handed to and
        ' returned by the chart helpers of types 10 and 11.
        Dim linhasPaginadas As Integer = 3
        Dim linha As Integer = 0
        Dim nomeFonte As String = "Verdana"
        Dim nomeFonteTitulo As String = "Arial"
        Dim nomefantasia As String = ""
        Dim strMensagemFundo As String = ""
        ' Local to this call, so the type 11 chart is drawn at most once per page, not once per
        ' document.
        Dim genograma As Boolean = False
        Dim fontedescricao, fonteFormula As Font
        ' Always False here, so the border around reference text is never drawn.
        Dim imprimirborda As Boolean = False

        ' The first model (index 0) uses Verdana for text and Arial for titles. Any other model
        ' uses Courier for both.
        If cbomodelo.SelectedIndex = 0 Then
            nomeFonte = "Verdana"
            nomeFonteTitulo = "Arial"
        Else
            nomeFonte = "Courier"
            nomeFonteTitulo = "Courier"
        End If

        FontID = New Font(nomeFonteTitulo, 10, FontStyle.Bold)
        FontID12 = New Font(nomeFonteTitulo, 12, FontStyle.Bold)
        FontIDMin = New Font(nomeFonte, 8)
        FontCabecalho = New Font(nomeFonte, 10)
        FontTexto = New Font(nomeFonte, 8)
        FontRodape = New Font(nomeFonte, 6)
        FontTItulo = New Font(nomeFonte, 10, FontStyle.Bold)
        fontereferencia = New Font(nomeFonte, 10)
        fontedescricao = New Font(nomeFonte, 10)
        fonteFormula = New Font(nomeFonte, 10)
        ' One line height of the 10-pt header font on the printer Graphics. It is the unit for all
        ' row spacing below. It is declared Object, so the arithmetic that uses it is late bound.
        Dim vLinhaPapel As Object = FontCabecalho.GetHeight(Relatorio.Graphics)

        Dim strPaciente, strCodigo, strMedico, strSexo, strNascimento, strRG, strMatricula As String
        ' The identification block is filled from fixed literals, not from a patient record. When
        ' the chkvet box on frmExames is checked, animal-oriented wording is used instead (age,
        ' breed, "MACHO"), and the matrícula is left empty.
        strPaciente = "NONNON NONNON NONNON NONONO "
        strNascimento = IIf(frmExames.chkvet.Checked, "2a0m0d", "29a2m4d")
        strRG = IIf(frmExames.chkvet.Checked, "Lhasa Apso", "RG: 849.959.123")
        strMatricula = IIf(frmExames.chkvet.Checked, "", "Matrícula: 987654321")
        Dim idPaciente As Integer = 0
        strCodigo = "99999"
        strSexo = IIf(frmExames.chkvet.Checked, "MACHO", "MASCULINO")
        Dim idSexo As Integer = 2
        strMedico = "DR. NONON NONNNNONN NNNNON"
        ' Takes the first ten characters of today's date string. With a two-digit day and month
        ' and a four-digit year, that is the date without the time part.
        Dim strDataMan As String = Mid(Date.Today.ToString, 1, 10)


        Dim strExame As String
        strExame = lbldescricaoexame.Text
        Dim strMaterial As String
        strMaterial = cboidmaterial.Text
        Dim strConvenio, strPlano, strDataAgenda, strHoraAgenda, strHoraLiberado, _
        strMedicoReal, strConselhoMedico As String
        strConvenio = "PARTICULAR"
        strPlano = "NORMAL"
        strHoraAgenda = Date.Today.ToShortTimeString
        ' Used later by the type 9 row, which parses it back with CDate and keeps only its short
        ' date form.
        strDataAgenda = Date.Today.ToString
        strMedicoReal = "DRA. NONONO NONNNN ONOOOO NONONOOO"
        strConselhoMedico = "CRF-TO 99999"
        strHoraLiberado = ""

        Dim strNumeroExame As Integer = 99999
        Dim Datapsp As String = ""

        Dim sbLinhasLaudo As New StringBuilder
        sbLinhasLaudo.Append("")

        Dim strRegistro As String
        strRegistro = "25A"


        Dim strLocal As String = "AMBULATÓRIO"
        Dim nomerazao As String = ""
        Dim strendereco As String = ""
        Dim strtelefone As String = ""
        Dim strsiteweb As String = ""
        Dim strcnes As String = ""
        Dim strnumeroconselho2 As String = ""
        Dim strnumeroconselho As String = ""
        Dim strufconselho As String = ""
        Dim strlogradouro As String = ""
        Dim strbairrocidade As String = ""
        Dim strcep As String = ""
        Dim pontoreferencia As String = ""
        Dim emailprincipal As String = ""
        Dim usarMargenscabecalho As Boolean = True
        Dim cnpj As String = ""
        Dim logo As System.IO.MemoryStream = Nothing
        Dim objParametro As New clnParametros()
        ' Starts at the adjusted top margin and is advanced after the letterhead. It is then
        ' replaced by the lowest identification line, which becomes the base y for every body row.
        Dim vLinhaCabecalho As Integer = CInt(MarginTop)
        Dim Dados As New clsDados
        ' Declared Object because each one is reassigned a Font sized from the parameters record.
        ' The Verdana sizes set here are the fallback when that record is not found.
        Dim fonteFantasia, fonteEndereco, fonteTelefone, fonte_rt, fonte_numreg, _
            fonteIdentificacao, fontelogradouro, fontebairrocidadeuf, _
            fontecep, fontepontoref, fontesite, fonteemail, fontecnpj As Object
        fonteFantasia = New Font("Verdana", 10)
        fonteEndereco = New Font("Verdana", 8)
        fonteTelefone = New Font("Verdana", 8)
        fonte_rt = New Font("Verdana", 6)
        fonte_numreg = New Font("Verdana", 6)
        fonteIdentificacao = New Font("Verdana", 10)
        fontelogradouro = New Font("Verdana", 8)
        fontebairrocidadeuf = New Font("Verdana", 8)
        fontecep = New Font("Verdana", 8)
        fontepontoref = New Font("Verdana", 8)
        fontesite = New Font("Verdana", 8)
        fonteemail = New Font("Verdana", 8)
        fontecnpj = New Font("Verdana", 8)

        ' Loads the parameters record with id 1. The fields below are copied only when exactly one
        ' record comes back; otherwise the empty strings and default fonts above stay in effect.
        objParametro.Buscar("idparametro", 1)
        If objParametro.NumRegistros = 1 Then
            strcnes = objParametro.cnes
            strufconselho = objParametro.ufconselho
            strendereco = objParametro.endereco
            strtelefone = ""
            ' The telephone and mobile numbers are kept only when they differ from their literal
            ' empty-mask text. When both are present they are joined with "/".
            If objParametro.telefone <> "(  )     -" Then strtelefone = objParametro.telefone
            If objParametro.celular <> "(  )      -" Then
                If strtelefone <> "" Then
                    strtelefone = strtelefone & "/" & objParametro.celular
                Else
                    strtelefone = objParametro.celular
                End If
            End If


            strnumeroconselho = objParametro.numeroconselho
            strsiteweb = objParametro.siteweb
            ' Sets the form-level flag that decides whether the company name is printed under the
            ' logo.
            vimpnomeabaixologo = objParametro.impnomeabaixologo <> 0

            nomefantasia = objParametro.nomefantasia
            nomerazao = objParametro.nomerazao
            ' Builds the separate address parts: street plus number, then "neighbourhood -
            ' city/UF". They are used only when the address is not printed as one grouped block.
            strlogradouro = objParametro.logradouro & ", " & objParametro.numero
            strbairrocidade = objParametro.bairro & " - " & objParametro.municipio & "/" & objParametro.uf
            strcep = objParametro.cep
            pontoreferencia = objParametro.pontoreferencia
            emailprincipal = objParametro.emailprincipal
            cnpj = ""
            ' The CNPJ line appears only when a CNPJ is stored, formatted by MascaraCpfCnpj in the
            ' "J" mode.
            If objParametro.cnpj <> "" Then cnpj = "CNPJ: " & MascaraCpfCnpj(objParametro.cnpj, "J")


            ' The logo blob is read into a stream only when a photo file name is recorded.
            ' Otherwise logo stays Nothing and no image is drawn.
            If objParametro.arquivofoto <> "" Then logo = Dados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            ' A nonzero agruparendereco selects the single grouped address string drawn at the
            ' endereco position. Zero selects the separate street, neighbourhood and postal-code
            ' lines.
            usarMargenscabecalho = objParametro.agruparendereco <> 0
            strMensagemFundo = objParametro.msgrodapelaudos
            fonteFantasia = New Font("Verdana", objParametro.tamfontfantasia)
            fonteEndereco = New Font("Verdana", objParametro.tamfontendereco)
            fonteTelefone = New Font("Verdana", objParametro.tamfonttelefone)
            fonte_rt = New Font("Verdana", objParametro.tamfontrt)
            fonte_numreg = New Font("Verdana", objParametro.tamfontnumreg)
            fonteIdentificacao = New Font("Verdana", objParametro.tamfontidentificacao)
            fontelogradouro = New Font("Verdana", objParametro.tamfontlogradouro)
            fontebairrocidadeuf = New Font("Verdana", objParametro.tamfontbairrocidadeuf)
            fontecep = New Font("Verdana", objParametro.tamfontcep)
            fontepontoref = New Font("Verdana", objParametro.tamfontpontoref)
            fontesite = New Font("Verdana", objParametro.tamfontsite)
            fonteemail = New Font("Verdana", objParametro.tamfontemail)
            ' The CNPJ font falls back to 9 pt when the stored size is zero or negative. The other
            ' header fonts use their stored sizes as they are.
            fontecnpj = New Font("Verdana", IIf(objParametro.tamfontecnpj > 0, objParametro.tamfontecnpj, 9))
        End If

        Dim exame2Copia As New clnExames
        ' Looks up the exam shown on the form. Its permiteagrupar flag decides whether the rule
        ' under the identification block is drawn and feeds the type 9 branch.
        exame2Copia.Buscar("idexame", lblidexame.Text, "", "", False)
        Dim permiteagruparm As Boolean

        permiteagruparm = exame2Copia.permiteagrupar <> 0

        Dim conselho As New clnConselhos
        ' Must run before objParametro is released on the next line, because it reads idconselho
        ' from it. The council abbreviation is kept only when exactly one council matches.
        conselho.Buscar("idconselho", objParametro.idconselho)
        If conselho.NumRegistros = 1 Then strnumeroconselho2 = conselho.sigla
        objParametro = Nothing
        Dim linhaUltimoRegistroCabecalho As Integer = 0

        ' The whole letterhead is drawn only when the form-level vusarcabelcalho flag is set.
        ' Without it, the page starts directly with the identification block.
        If vusarcabelcalho = True Then

            If logo IsNot Nothing Then
                ' The image is built from the stream and disposed by Using. The stream is disposed
                ' only afterwards, because an image read from a stream needs that stream open for
                ' as long as the image lives.
                Using imgLogo As Image = Image.FromStream(logo)
                    Relatorio.Graphics.DrawImage(imgLogo, _
                                                 MarginLeft + CInt(vColunaLogo), _
                                                 CInt(vLinhaLogo))
                End Using
                logo.Dispose()
            End If

            ' The company name under the logo is placed three header line heights below the
            ' registry line coordinate.
            If vimpnomeabaixologo = True Then Relatorio.Graphics.DrawString(nomerazao, FontCabecalho, _
        Brushes.Black, MarginLeft + CInt(vColunaLogo), vLinhaRegistro + 3 * vLinhaPapel, New StringFormat())


            ' Each header field is drawn only when its configured line plus column sum is
            ' positive, so setting both coordinates to zero hides that field.
            If vImpFantasia = True Then Relatorio.Graphics.DrawString(nomefantasia, fonteFantasia, Brushes.Black, CSng(MarginLeft + vColunaFantasia), CSng(vLinhaFantasia), New StringFormat())
            If usarMargenscabecalho = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then Relatorio.Graphics.DrawString(strendereco, fonteEndereco, Brushes.Black, CSng(MarginLeft + vColunaEndereco), CSng(vLinhaEndereco), New StringFormat())
            Else
                'logradouro
                If vLinhalogradouro + vColunalogradouro > 0 Then Relatorio.Graphics.DrawString(strlogradouro, fontelogradouro, Brushes.Black, CSng(MarginLeft + vColunalogradouro), CSng(vLinhalogradouro), New StringFormat())
                'bairro/cidade/uf
                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then Relatorio.Graphics.DrawString(strbairrocidade, fontebairrocidadeuf, Brushes.Black, CSng(MarginLeft + vColunabairrocidadeuf), CSng(vLinhabairrocidadeuf), New StringFormat())
                'cep
                If vLinhacep + vColunacep > 0 Then Relatorio.Graphics.DrawString(strcep, fontecep, Brushes.Black, CSng(MarginLeft + vColunacep), CSng(vLinhacep), New StringFormat())
            End If
            'ponto referencia
            If vLinhapontoref + vColunapontoref > 0 Then Relatorio.Graphics.DrawString(pontoreferencia, fontepontoref, Brushes.Black, CSng(MarginLeft + vColunapontoref), CSng(vLinhapontoref), New StringFormat())
            'site
            If vLinhasite + vColunasite > 0 Then Relatorio.Graphics.DrawString(strsiteweb, fontesite, Brushes.Black, CSng(MarginLeft + vColunasite), CSng(vLinhasite), New StringFormat())
            'email
            If vLinhaemail + vColunaemail > 0 Then Relatorio.Graphics.DrawString(emailprincipal, fonteemail, Brushes.Black, CSng(MarginLeft + vColunaemail), CSng(vLinhaemail), New StringFormat())
            'cnpj
            If vLinhacnpj + vColunacnpj > 0 Then Relatorio.Graphics.DrawString(cnpj, fontecnpj, Brushes.Black, CSng(MarginLeft + vColunacnpj), CSng(vLinhacnpj), New StringFormat())
            ' In grouped-address mode the telephone, RT and registry lines are pushed down by one,
            ' two and three header line heights below their configured lines. In separate mode
            ' they are drawn exactly at their configured lines.
            If usarMargenscabecalho = True Then
                'Telefone
                If vColunaEndereco + vLinhaEndereco > 0 Then Relatorio.Graphics.DrawString("Telefone: " & strtelefone & " ", fonteTelefone, Brushes.Black, CSng(MarginLeft + vColunaTelefone), vLinhaTelefone + 1 * vLinhaPapel, New StringFormat())
                'RT
                If vColunaRt + vLinhaRt > 0 Then Relatorio.Graphics.DrawString("RT: XXXXXXX Registro: XXXXXXXX", fonte_rt, Brushes.Black, CSng(MarginLeft + vColunaRt), vLinhaRt + 2 * vLinhaPapel, New StringFormat())
                'Registro
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & strnumeroconselho2 & " " & strnumeroconselho & " CNES Nº " & strcnes & "   CNAE Nº XXXXX", fonte_numreg, Brushes.Black, CSng(MarginLeft + vColunaRegistro), vLinhaRegistro + 3 * vLinhaPapel, New StringFormat())

            Else
                'Telefone
                If vLinhaTelefone + vColunaTelefone > 0 Then Relatorio.Graphics.DrawString("Telefone: " & strtelefone & " ", fonteTelefone, Brushes.Black, CSng(MarginLeft + vColunaTelefone), CSng(vLinhaTelefone), New StringFormat())
                'RT
                If vColunaRt + vLinhaRt > 0 Then Relatorio.Graphics.DrawString("RT: XXXXXXXX Registro: XXXXXXXX", fonte_rt, Brushes.Black, CSng(MarginLeft + vColunaRt), CSng(vLinhaRt), New StringFormat())
                'Registro
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & strnumeroconselho2 & " " & strnumeroconselho & " CNES Nº " & strcnes & "   CNAE Nº XXXXX", fonte_numreg, Brushes.Black, CSng(MarginLeft + vColunaRegistro), CSng(vLinhaRegistro), New StringFormat())

            End If

            ' Adds one line height plus 70 below the letterhead, so the running y sits under the
            ' header block.
            vLinhaCabecalho += vLinhaPapel
            vLinhaCabecalho += 70
        End If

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
        Dim rotulolocalizacaopaciente As String = ""
        Dim rotulonumeroquarto As String = ""
        ' Labels are empty unless their vRotulo* flag is set, so a field can print its value
        ' alone. Patient and RG labels switch to animal and breed wording when chkvet is checked.
        If vRotuloPaciente = True Then rotuloPaciente = IIf(frmExames.chkvet.Checked, "Animal: ", "Paciente: ")
        'Identificação
        If vRotuloCodigo = True Then rotuloCodigo = "Código: "

        If vRotuloMedico = True Then rotuloMedico = "Dr.(a)  : "

        If vRotuloData = True Then rotuloData = "Data: "
        If vRotuloConvenio = True Then rotuloConvenio = "Convênio: "
        If vRotuloPlano = True Then rotuloPlano = "Plano: "
        If vRotuloRG = True Then rotuloRG = IIf(frmExames.chkvet.Checked, "Raça: ", "RG/Identidade: ")
        If vRotuloLocalizacaopaciente = True Then rotulolocalizacaopaciente = "Localização paciente: "
        If vRotulonumeroquarto = True Then rotulonumeroquarto = "Nº Quarto/Enfermaria: "

        Dim recuoid As Integer = 0
        ' With the header photo enabled, the right-hand fields (age, code, sex, date, plan, room)
        ' are moved 90 units left to leave room for it. For example, vColunaIdade = 500 prints at
        ' x = 410.
        If vMostraFotoCabecalho = True Then recuoid = 90

        ' The patient name, with its label prefix, is cut to 55 characters. Identification
        ' coordinates are absolute and do not include MarginLeft.
        If vColunaPaciente + vLinhaPaciente > 0 Then Relatorio.Graphics.DrawString(rotuloPaciente & Mid(strPaciente, 1, 55), fonteIdentificacao, Brushes.Black, CSng(vColunaPaciente), CSng(vLinhaPaciente), New StringFormat())
        ' Each drawn field raises linhaUltimoRegistroCabecalho to its line when that line is lower
        ' on the page. This keeps the running maximum that decides where the body starts.
        If vLinhaPaciente > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaPaciente
        If vColunaIdade + vLinhaIdade > 0 Then Relatorio.Graphics.DrawString(strNascimento, fonteIdentificacao, Brushes.Black, CSng(vColunaIdade - recuoid), CSng(vLinhaIdade), New StringFormat())
        If vLinhaIdade > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaIdade
        If vColunaCodigo + vLinhaCodigo > 0 Then Relatorio.Graphics.DrawString(rotuloCodigo & strCodigo, fonteIdentificacao, Brushes.Black, CSng(vColunaCodigo - recuoid), CSng(vLinhaCodigo), New StringFormat())
        If vLinhaCodigo > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaCodigo
        ' linhasPaginadas advances once per group of identification lines, giving 6 after the
        ' three groups.
        linhasPaginadas = linhasPaginadas + 1

        If vColunaMedico + vLinhaMedico > 0 Then Relatorio.Graphics.DrawString(rotuloMedico & strMedico, fonteIdentificacao, Brushes.Black, CSng(vColunaMedico), CSng(vLinhaMedico), New StringFormat())
        If vLinhaMedico > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaMedico
        If vColunaSexo + vLinhaSexo > 0 Then Relatorio.Graphics.DrawString(strSexo, fonteIdentificacao, Brushes.Black, CSng(vColunaSexo - recuoid), CSng(vLinhaSexo), New StringFormat())
        If vLinhaSexo > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaSexo
        If vColunaData + vLinhaData > 0 Then Relatorio.Graphics.DrawString(rotuloData & strDataMan, fonteIdentificacao, Brushes.Black, CSng(vColunaData - recuoid), CSng(vLinhaData), New StringFormat())
        If vLinhaData > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaData
        If vColunaRG + vLinhaRG > 0 Then Relatorio.Graphics.DrawString(rotuloRG & strRG, fonteIdentificacao, Brushes.Black, CSng(vColunaRG), CSng(vLinhaRG), New StringFormat())
        If vLinhaRG > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaRG
        If vColunaMatricula + vLinhaMatricula > 0 Then Relatorio.Graphics.DrawString(rotuloMatricula & strMatricula, fonteIdentificacao, Brushes.Black, CSng(vColunaMatricula), CSng(vLinhaMatricula), New StringFormat())
        If vLinhaMatricula > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaMatricula
        linhasPaginadas = linhasPaginadas + 1
        If vColunaConvenio + vLinhaConvenio > 0 Then Relatorio.Graphics.DrawString(rotuloConvenio & strConvenio, fonteIdentificacao, Brushes.Black, CSng(vColunaConvenio), CSng(vLinhaConvenio), New StringFormat())
        If vLinhaConvenio > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaConvenio
        If vColunaPlano + vLinhaPlano > 0 Then Relatorio.Graphics.DrawString(rotuloPlano & strPlano, fonteIdentificacao, Brushes.Black, CSng(vColunaPlano - recuoid), CSng(vLinhaPlano), New StringFormat())
        If vLinhaPlano > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaPlano
        If vColunaLocalizacaopaciente + vLinhaLocalizacaopaciente > 0 Then Relatorio.Graphics.DrawString(rotulolocalizacaopaciente & strLocal, fonteIdentificacao, Brushes.Black, CSng(vColunaLocalizacaopaciente), CSng(vLinhaLocalizacaopaciente), New StringFormat())
        If vLinhaLocalizacaopaciente > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhaLocalizacaopaciente
        If vColunanumeroquarto + vLinhanumeroquarto > 0 Then Relatorio.Graphics.DrawString(rotulonumeroquarto & strRegistro, fonteIdentificacao, Brushes.Black, CSng(vColunanumeroquarto - recuoid), CSng(vLinhanumeroquarto), New StringFormat())
        If vLinhanumeroquarto > linhaUltimoRegistroCabecalho Then linhaUltimoRegistroCabecalho = vLinhanumeroquarto
        linhasPaginadas = linhasPaginadas + 1
        ' The body starts one header line height below the lowest configured identification line.
        ' If every line is 0, the body starts at y equal to one line height.
        vLinhaCabecalho = linhaUltimoRegistroCabecalho
        vLinhaCabecalho = vLinhaCabecalho + vLinhaPapel
        ' A separator rule across the margins is drawn only for layouts other than "Genérico" when
        ' the exam does not allow grouping. In that case the body moves down by one 12-pt bold
        ' line.
        If cbotipoleiaute.Text <> "Genérico" Then
            If permiteagruparm = False Then
                Relatorio.Graphics.DrawLine(PenLinha, MarginLeft, vLinhaCabecalho, MarginRight, vLinhaCabecalho)
                vLinhaCabecalho += FontID12.GetHeight(Relatorio.Graphics)
            End If
        End If


        ' Rows per page is the printable margin height divided by the header line height, minus
        ' 10. For example, a height of 900 and a line height of 15 give 60 - 10 = 50 rows.
        qtdLinhasUteisPapel = CInt((Relatorio.MarginBounds.Height / FontCabecalho.GetHeight(Relatorio.Graphics)) - 10)

        ' Clamps the shared counters so that a first call, or any out-of-range value, starts at
        ' row 0 on page 1.
        If registroAtualPrint < 0 Then registroAtualPrint = 0
        If paginaAtual < 1 Then paginaAtual = 1
        Dim indexPrint As Integer = 0

        ' indexPrint is the row count of the first table. It is 0 when dsPrint is Nothing or has
        ' no tables.
        If dsPrint Is Nothing Then
            indexPrint = 0
        Else
            If dsPrint.Tables.Count > 0 Then
                indexPrint = dsPrint.Tables(0).Rows.Count
            Else
                indexPrint = 0
            End If

        End If
        Dim index As Integer
        Dim dadopadrao As String
        Dim indexColunaImpressao As Integer
        Dim indexColunaReferenciaImpressao As Integer
        Dim strUnidade As String
        Dim tamanhoMatriz As Integer

        ' With no rows, the page shows only the header and identification blocks, with no footer.
        ' The counters are reset and printing stops.
        If indexPrint = 0 Then
            Relatorio.HasMorePages = False
            registroAtualPrint = 0
            paginaAtual = 1
        Else
            Dim SBLIN As New StringBuilder
            Dim strMatrizes As String = ""
            Dim TamanhoFonte As Integer = 10
            index = 0
            indexColunaImpressao = 0

            ' Stores the row total in a form-level field for use outside this handler.
            qtdRegistros = dsPrint.Tables(0).Rows.Count

            ' Walks the rows in table order from where the previous page stopped. It ends when all
            ' rows are done or one does not fit on this page.
            While registroAtualPrint <= indexPrint - 1
                index = registroAtualPrint
                SBLIN.Length = 0

                ' Defaults to 3 so a null "linha" maps to relative row 0. A value that fails to
                ' parse becomes 0, giving -3, which the clamp below also moves to the first row.
                Dim linhaAtual As Integer = 3
                If IsDBNull(dsPrint.Tables(0).Rows(registroAtualPrint).Item("linha")) = False Then
                    Integer.TryParse(dsPrint.Tables(0).Rows(registroAtualPrint).Item("linha").ToString, linhaAtual)
                End If
                linhaAtual = linhaAtual - 3

                ' linhaNova is the first absolute row of the current page. On page 2 with 50 rows
                ' per page it is 50, so a row with "linha" 60 becomes relative row 57 - 50 = 7.
                Dim linhaNova As Integer = (paginaAtual - 1) * qtdLinhasUteisPapel
                Dim linhasUteis As Integer = (linhaAtual) - (linhaNova)
                ' A row whose relative position falls before the current page, such as an item
                ' moved here from the previous page, is placed on the first row of this page.
                If linhasUteis < 0 Then
                    linhasUteis = 0
                End If

                'definia altura para impressao do item atual
                Dim QtdLinhasRef As Integer = 0
                Dim qtdRegistrosReferencia As Integer = 0

                ' Counts extra lines for the row's reference text, where "#" and "|" both mean a
                ' line break. "a#b" splits into two parts, so UBound gives 1 extra line. Any
                ' failure in the lookup counts as no extra lines.
                Try
                    Dim nomeComplemento As String = ""
                    Dim objComp As New clnExameslaudospropriedadesvlref
                    objComp.Buscar("idexamelaudopropriedade", dsPrint.Tables(0).Rows(registroAtualPrint).Item("idexamelaudopropriedade"))

                    If objComp.NumRegistros >= 1 Then
                        nomeComplemento = objComp.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                        Dim strProp() = Split(nomeComplemento, vbLf)
                        If Not strProp Is Nothing Then
                            QtdLinhasRef = UBound(strProp)
                        End If

                    End If
                    objComp = Nothing
                Catch ex As Exception
                    QtdLinhasRef = 0
                End Try
                ' Lines the row needs: one for itself plus its extra reference lines. The
                ' qtdRegistrosReferencia term stays 0 here.
                Dim qtdlinhasGerar As Integer = (1) + qtdRegistrosReferencia + (QtdLinhasRef)

                ' Stops the page when the row would run past the last usable row. At relative row
                ' 49 needing 3 lines on a 50-row page, 49 + 3 - 1 = 51 > 50, so the row moves to
                ' the next page without being counted as done.
                If ((linhasUteis) + (qtdlinhasGerar) - 1) > qtdLinhasUteisPapel Then
                    Exit While
                End If


                ' Converts the relative row to a y coordinate. Relative row 7 with a base of 200
                ' and a line height of 15 gives 305.
                linha = vLinhaCabecalho + (linhasUteis * vLinhaPapel)

                dadopadrao = ""
                indexColunaImpressao = 0
                indexColunaReferenciaImpressao = 1
                ' The row's default value, trimmed, or empty when null. It is what a type 1 row
                ' prints as its data.
                If Not IsDBNull(dsPrint.Tables(0).Rows(index).Item("dadopadrao")) Then dadopadrao = dsPrint.Tables(0).Rows(index).Item("dadopadrao").ToString.Trim

                ' Only rows marked for printing with a non-null column are drawn. Other rows still
                ' advance the counter below, so they are skipped and not retried.
                If dsPrint.Tables(0).Rows(index).Item("imprimir") And Not IsDBNull(dsPrint.Tables(0).Rows(index).Item("coluna")) Then


                    ' Maps the fractional "coluna" value to an x offset, each step with its own
                    ' multiplier: 1.5 → +75, 2 → +160, 3 → +300, 5 → +555. Any value not listed,
                    ' such as 1, stays at MarginLeft.
                    indexColunaImpressao = MarginLeft

                    If dsPrint.Tables(0).Rows(index).Item("coluna") = 1.5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 50)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 2 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 80)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 2.5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 90)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 3 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 100)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 3.5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 105)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 4 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 110)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 4.5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 115)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 111)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("coluna") = 5.5 Then
                        indexColunaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("coluna") * 116)
                    End If

                    ' Same mapping for the reference-text column. An unlisted value leaves the x
                    ' at 1, near the left page edge, not at the margin.
                    If dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 1.5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 50)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 2 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 80)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 2.5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 90)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 3 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 100)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 3.5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 105)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 4 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 110)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 4.5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 115)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 111)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") = 5.5 Then
                        indexColunaReferenciaImpressao = MarginLeft + (dsPrint.Tables(0).Rows(index).Item("colunavlreferencia") * 116)
                    End If
                    strUnidade = ""

                    ' Descriptive types (0 and above 4) take their size from
                    ' tamanhofontedescricao. Types 1 to 4 use tamanhofontedado.
                    If dsPrint.Tables(0).Rows(index).Item("tipo") = 0 Or dsPrint.Tables(0).Rows(index).Item("tipo") > 4 Then
                        TamanhoFonte = dsPrint.Tables(0).Rows(index).Item("tamanhofontedescricao")
                    Else
                        TamanhoFonte = dsPrint.Tables(0).Rows(index).Item("tamanhofontedado")
                    End If

                    ' Sizes below 5 fall back to 10 pt. The same size applies to the data, formula
                    ' and description fonts of this row.
                    If TamanhoFonte < 5 Then TamanhoFonte = 10

                    Dim fontedado As String = dsPrint.Tables(0).Rows(index).Item("fontedado")
                    fontDado = New System.Drawing.Font(fontedado, TamanhoFonte)

                    Dim flagselecionado As Boolean = False
                    Dim corFrente As Color = Color.Black

                    ' With chkRevelar checked, the row whose id matches the property selected on
                    ' the form is drawn in red, and its stored colours are ignored.
                    If chkRevelar.Checked And lblidexamelaudopropriedade.Text <> "" Then
                        If dsPrint.Tables(0).Rows(index).Item("idexamelaudopropriedade").ToString = lblidexamelaudopropriedade.Text Then
                            corFrente = Color.Red
                            flagselecionado = True
                        End If
                    End If


                    Dim corFrenteDado As Color = corFrente
                    Dim corFrenteFormulaPadrao As Color = corFrente
                    Dim corFrenteDescricao As Color = corFrente
                    Dim corFrenteReferencia As Color = corFrente
                    If flagselecionado = False Then

                        ' Otherwise each part takes its colour from the row's stored colour data.
                        ' A row using a formula draws its data in the formula colour.
                        corFrenteDado = ColourFromData(dsPrint.Tables(0).Rows(index).Item("fontedadocor"))
                        corFrenteFormulaPadrao = ColourFromData(dsPrint.Tables(0).Rows(index).Item("fonteformulacor"))
                        corFrenteDescricao = ColourFromData(dsPrint.Tables(0).Rows(index).Item("fontedescricaocor"))
                        corFrenteReferencia = ColourFromData(dsPrint.Tables(0).Rows(index).Item("fontereferenciacor"))

                        If dsPrint.Tables(0).Rows(index).Item("usaformula") Then
                            corFrenteDado = corFrenteFormulaPadrao
                        End If
                    End If
                    ' Builds the data font from the three style flags, testing the three-flag and
                    ' two-flag combinations first. The Else is reached with at most one flag set;
                    ' with none, the plain font created above stays in use.
                    If dsPrint.Tables(0).Rows(index).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(index).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(index).Item("fontedadosublinhado") Then
                        fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(index).Item("fontedadoitalico") Then
                        fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(index).Item("fontedadosublinhado") Then
                        fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Bold Or FontStyle.Underline)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(index).Item("fontedadosublinhado") Then
                        fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Italic Or FontStyle.Underline)

                    Else
                        If dsPrint.Tables(0).Rows(index).Item("fontedadonegrito") Then fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Bold)
                        If dsPrint.Tables(0).Rows(index).Item("fontedadoitalico") Then fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Italic)
                        If dsPrint.Tables(0).Rows(index).Item("fontedadosublinhado") Then fontDado = New System.Drawing.Font(fontedado, TamanhoFonte, FontStyle.Underline)

                    End If


                    Dim fontedadoFormula As String = dsPrint.Tables(0).Rows(index).Item("fonteformula")

                    ' Same style selection for the formula font. When no formula flag is set,
                    ' fonteFormula keeps the font it already held: the initial 10-pt font or the
                    ' one from an earlier row.
                    If dsPrint.Tables(0).Rows(index).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(index).Item("fonteformulaitalico") And dsPrint.Tables(0).Rows(index).Item("fonteformulasublinhado") Then
                        fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(index).Item("fonteformulaitalico") Then
                        fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(index).Item("fonteformulasublinhado") Then
                        fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Bold Or FontStyle.Underline)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteformulaitalico") And dsPrint.Tables(0).Rows(index).Item("fonteformulasublinhado") Then
                        fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Italic Or FontStyle.Underline)

                    Else
                        If dsPrint.Tables(0).Rows(index).Item("fonteformulanegrito") Then fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Bold)
                        If dsPrint.Tables(0).Rows(index).Item("fonteformulaitalico") Then fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Italic)
                        If dsPrint.Tables(0).Rows(index).Item("fonteformulasublinhado") Then fonteFormula = New System.Drawing.Font(fontedadoFormula, TamanhoFonte, FontStyle.Underline)

                    End If


                    Dim fontedadoDescricao As String = dsPrint.Tables(0).Rows(index).Item("fontedescricao")
                    fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte)

                    ' A second highlight check sets the description colour and the plain colour
                    ' cor. Types 0 and 8 and the drawing types 2 to 4 use these.
                    Dim corFrenteDescricao_ As Color = corFrenteDescricao
                    Dim cor As Color = Color.Black
                    If chkRevelar.Checked And lblidexamelaudopropriedade.Text <> "" Then
                        If dsPrint.Tables(0).Rows(index).Item("idexamelaudopropriedade").ToString = lblidexamelaudopropriedade.Text Then
                            corFrenteDescricao_ = Color.Red
                            cor = Color.Red
                        End If
                    End If


                    If dsPrint.Tables(0).Rows(index).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(index).Item("fontedescricaoitalico") And _
                       dsPrint.Tables(0).Rows(index).Item("fontedescricaosublinhado") Then
                        fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedescricaonegrito") And _
                            dsPrint.Tables(0).Rows(index).Item("fontedescricaoitalico") Then
                        fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Bold Or FontStyle.Italic)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedescricaonegrito") And _
                        dsPrint.Tables(0).Rows(index).Item("fontedescricaosublinhado") Then
                        fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Bold Or FontStyle.Underline)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fontedescricaoitalico") And _
                        dsPrint.Tables(0).Rows(index).Item("fontedescricaosublinhado") Then
                        fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Italic Or FontStyle.Underline)

                    Else
                        If dsPrint.Tables(0).Rows(index).Item("fontedescricaonegrito") Then fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Bold)
                        If dsPrint.Tables(0).Rows(index).Item("fontedescricaoitalico") Then fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Italic)
                        If dsPrint.Tables(0).Rows(index).Item("fontedescricaosublinhado") Then fontedescricao = New System.Drawing.Font(fontedadoDescricao, TamanhoFonte, FontStyle.Underline)

                    End If


                    Dim fontedadoReferencia As String = dsPrint.Tables(0).Rows(index).Item("fonteReferencia")

                    Dim tamrefencia As Decimal = dsPrint.Tables(0).Rows(index).Item("tamanhofonteref")
                    If tamrefencia = 0 Then tamrefencia = 10 'em alguns casos, para laudos migrados, esta variável resulta em zero e dá probs
                    'por isto, para evitar correções posteriores, estamos alterando para 10
                    fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia))

                    ' Reference font styles follow the same combination order, using the reference
                    ' size after the zero-to-10 substitution above.
                    If dsPrint.Tables(0).Rows(index).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(index).Item("fonteReferenciaitalico") And _
                    dsPrint.Tables(0).Rows(index).Item("fonteReferenciasublinhado") Then
                        fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(index).Item("fonteReferenciaitalico") Then
                        fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Bold Or FontStyle.Italic)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(index).Item("fonteReferenciasublinhado") Then
                        fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Bold Or FontStyle.Underline)

                    ElseIf dsPrint.Tables(0).Rows(index).Item("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(index).Item("fonteReferenciasublinhado") Then
                        fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Italic Or FontStyle.Underline)

                    Else
                        If dsPrint.Tables(0).Rows(index).Item("fonteReferencianegrito") Then fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Bold)
                        If dsPrint.Tables(0).Rows(index).Item("fonteReferenciaitalico") Then fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Italic)
                        If dsPrint.Tables(0).Rows(index).Item("fonteReferenciasublinhado") Then fontereferencia = New System.Drawing.Font(fontedadoReferencia, CSng(tamrefencia), FontStyle.Underline)

                    End If

                    'FONTES PADRÃO PARA ROTULOS E IDENTIFICACAO DO CABECALHO
                    Dim fonteRotulo As Font = New System.Drawing.Font(nomeFonte, 10)
                    ' Both branches of the check below leave fonteRotulo equal to this row's
                    ' description font. Type 8 rows draw with it.
                    fonteRotulo = fontedescricao
                    If vUsarfontepadraonomexame = True Then
                        fonteRotulo = fontedescricao
                    Else
                        fonteRotulo = fontedescricao
                    End If

                    ' Dispatches on the row type as text. For the descriptive types,
                    ' alinhamentodescricao 0 centres in an 80×40 box at x 0, 1 right-aligns in an
                    ' 80×40 box at the column, 2 draws left-aligned at the column with the dash
                    ' padding after the text, and any other value centres across the whole page
                    ' width.
                    Select Case dsPrint.Tables(0).Rows(index).Item("tipo").ToString
                        Case "0" 'Descricao
                            ' With tamanhoMatriz = 0 the loop runs once, so SBLIN holds a single
                            ' "-". It prefixes the description in the right-aligned and
                            ' page-centred modes and follows it in mode 2.
                            tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next

                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(index).Item("descricao").ToString, fontedescricao, _
                                New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far

                                Relatorio.Graphics.DrawString((SBLIN.ToString() & dsPrint.Tables(0).Rows(index).Item("descricao").ToString), fontedescricao, _
                                 New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(index).Item("descricao").ToString & SBLIN.ToString(), fontedescricao, _
        New SolidBrush(corFrenteDescricao_), indexColunaImpressao, linha, New StringFormat)

                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center

                                    Relatorio.Graphics.DrawString((SBLIN.ToString() & dsPrint.Tables(0).Rows(index).Item("descricao").ToString), fontedescricao, _
                                    New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)

                                End If
                            End If

                            ' Recreates the 10-pt header font after each description row. Type 2
                            ' rows draw with it.
                            FontCabecalho = New System.Drawing.Font(nomeFonte, 10)

                        Case "1" 'Dado
                            ' Dash padding for the data value: tamanho minus the default value's
                            ' length, plus one. With tamanho 10 and "5.2" that is 8 dashes. When
                            ' the value is longer than tamanho, the loop does not run and there is
                            ' no padding.
                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(dadopadrao.ToString))
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next

                            ' Finds the unit abbreviation by the row's unit id. It is left empty
                            ' unless exactly one unit matches.
                            Dim objUnidade2 As New clnUnidades
                            objUnidade2.Buscar("idunidade", dsPrint.Tables(0).Rows(index).Item("idunidade").ToString)
                            If objUnidade2.NumRegistros = 1 Then strUnidade = objUnidade2.sigla

                            ' Data alignment uses the same four modes as descriptions. Only mode 2
                            ' shows the dash padding, after the value.
                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodado") = 0 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(dadopadrao, fontDado, New SolidBrush(corFrenteDado), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodado") = 1 Then

                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far

                                Relatorio.Graphics.DrawString(dadopadrao, fontDado, New SolidBrush(corFrenteDado), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodado") = 2 Then

                                    Relatorio.Graphics.DrawString(dadopadrao & SBLIN.ToString(), fontDado, New SolidBrush(corFrenteDado), indexColunaImpressao, linha, New StringFormat)
                                Else
                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center

                                    Relatorio.Graphics.DrawString(dadopadrao, fontDado, New SolidBrush(corFrenteDado), LvarRect, _strFormat)
                                End If
                            End If


                            ' The unit is drawn 14 units per character of "tamanho" to the right
                            ' of the data column, for example 140 for tamanho 10.
                            Relatorio.Graphics.DrawString(strUnidade, fontDado, New SolidBrush(corFrenteDado), indexColunaImpressao + (dsPrint.Tables(0).Rows(index).Item("tamanho") * 14), linha, New StringFormat())
                            Dim objprop As New clnExameslaudospropriedadesvlref
                            Dim textoProp As String = ""
                            ' Re-reads the reference text for drawing, and recounts its extra
                            ' lines the same way as the fit check.
                            objprop.Buscar("idexamelaudopropriedade", dsPrint.Tables(0).Rows(index).Item("idexamelaudopropriedade"))
                            If objprop.NumRegistros >= 1 Then
                                textoProp = objprop.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                                Dim strProp() = Split(textoProp, vbLf)
                                QtdLinhasRef = UBound(strProp)
                            End If

                            Dim alturalinha As Object = fontereferencia.GetHeight(Relatorio.Graphics)

                            Dim QtdCaracterLinha As Integer = IIf(textoProp.Length > 0, textoProp.Length, 1)
                            ' The box width in characters comes from maiorTamanhoReferencia for
                            ' this report and column, replacing the text-length value set just
                            ' before.
                            QtdCaracterLinha = objprop.maiorTamanhoReferencia(dsPrint.Tables(0).Rows(index).Item("idexamelaudo"), dsPrint.Tables(0).Rows(index).Item("coluna"))
                            objprop = Nothing
                            ' Approximates the box width as line height times character count. A
                            ' 15-unit line and 20 characters give 300. When text exists, the width
                            ' is at least the character count.
                            Dim larguraRef As Integer = alturalinha * QtdCaracterLinha

                            If textoProp <> "" Then
                                If larguraRef < QtdCaracterLinha Then larguraRef = QtdCaracterLinha
                            End If


                            ' The reference box is 4 units wider than computed, and tall enough
                            ' for all its lines. Three lines of height 15 give 45; with no extra
                            ' lines it is one line high.
                            Dim LvarRect1 As New Rectangle(indexColunaReferenciaImpressao, linha, larguraRef + 4, (alturalinha * IIf(QtdLinhasRef > 0, QtdLinhasRef + 1, 1)))

                            Dim _strFormat1 As New StringFormat

                            ' Reference alignment 0 centres, 1 right-aligns and 2 left-aligns.
                            ' Other values keep the StringFormat default, which is near.
                            If dsPrint.Tables(0).Rows(index).Item("alinhamentoref") = 0 Then
                                _strFormat1.Alignment = StringAlignment.Center
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentoref") = 1 Then
                                    _strFormat1.Alignment = StringAlignment.Far
                                Else
                                    If dsPrint.Tables(0).Rows(index).Item("alinhamentoref") = 2 Then
                                        _strFormat1.Alignment = StringAlignment.Near
                                    End If
                                End If
                            End If
                            'informacao complemento
                            If textoProp <> "" Then
                                If imprimirborda = True Then Relatorio.Graphics.DrawRectangle(PenLinha, LvarRect1)
                                Relatorio.Graphics.DrawString(textoProp, fontereferencia, New SolidBrush(corFrenteReferencia), LvarRect1, _strFormat1)
                            End If
                        Case "2"
                            ' Type 2 draws only a space, so the row takes up its line without
                            ' visible content.
                            Relatorio.Graphics.DrawString(" ", FontCabecalho, New SolidBrush(cor), indexColunaImpressao, linha, New StringFormat())
                        Case "3"
                            ' Type 3 draws a full-width rule in cor. PenLinha is replaced, so
                            ' later rules on this page, including the footer line, use this pen.
                            PenLinha = New Pen(cor, 1)
                            Relatorio.Graphics.DrawLine(PenLinha, MarginLeft, linha, MarginRight, linha)
                        Case "4"
                            Try
                                Dim Dados2 As New clsDados
                                Dim logo2 As System.IO.MemoryStream = Nothing
                                ' Type 4 reloads the logo blob from the parameters table on each
                                ' such row and draws it at the row's column and y. Any error is
                                ' swallowed, and the row prints nothing further.
                                logo2 = Dados2.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")

                                If logo2 IsNot Nothing Then
                                    Using imgLogo2 As Image = Image.FromStream(logo2)
                                        Relatorio.Graphics.DrawImage(imgLogo2, indexColunaImpressao, linha)
                                    End Using
                                    logo2.Dispose()
                                End If
                                ' After the image, the caption y is recomputed from the row's
                                ' absolute "linha" minus 3, without the page offset. The caption
                                ' is drawn 10 units above that.
                                linhasPaginadas = dsPrint.Tables(0).Rows(index).Item("linha") - 3
                                linha = vLinhaCabecalho + (linhasPaginadas * vLinhaPapel)
                                Relatorio.Graphics.DrawString("EXEMPLO IMAGEM", fontedescricao, New SolidBrush(cor), indexColunaImpressao, linha - 10, New StringFormat)
                            Catch ex As Exception

                            End Try
                        Case "5" 'Metodologia
                            ' Type 5 prints the method chosen in the combo with a label. Its dash
                            ' padding is tamanho minus the text length, clamped so at least one
                            ' dash is produced.
                            strMatrizes = "Metodologia: " & cboidmetodologia.Text.Trim
                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(strMatrizes))
                            If tamanhoMatriz < 0 Then tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next

                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                ' In centred-box mode the padding is followed by a space before
                                ' the text. The other modes join them directly.
                                Relatorio.Graphics.DrawString(SBLIN.ToString & " " & strMatrizes, fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far
                                Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString((strMatrizes & SBLIN.ToString), fontedescricao, New SolidBrush(corFrenteDescricao), indexColunaImpressao, linha, New StringFormat)

                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center
                                    Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                                End If
                            End If

                        Case "6" 'Material
                            ' Type 6 is laid out exactly like type 5, with the material combo's
                            ' text.
                            strMatrizes = "Material: " & cboidmaterial.Text.Trim
                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(strMatrizes))
                            If tamanhoMatriz < 0 Then tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next

                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(SBLIN.ToString & " " & strMatrizes, fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far
                                Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString((strMatrizes & SBLIN.ToString), fontedescricao, New SolidBrush(corFrenteDescricao), indexColunaImpressao, linha, New StringFormat)

                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center
                                    Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                                End If
                            End If

                        Case "7" 'Nota de Rodapé
                            ' Type 7 prints the footnote box text. The padding length is computed
                            ' on the raw text, before "#" and "|" are turned into line breaks.
                            strMatrizes = txtnotaderodape.Text.Trim
                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(strMatrizes))
                            Dim cabecalhoRodape As String = ""
                            If tamanhoMatriz < 0 Then tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next
                            strMatrizes = strMatrizes.Replace("#", vbLf).Replace("|", vbLf)
                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(SBLIN.ToString & " " & strMatrizes, fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                                ' cabecalhoRodape records the string just drawn in each of the
                                ' first three alignment modes. It stays empty in page-centred
                                ' mode.
                                cabecalhoRodape = SBLIN.ToString & " " & strMatrizes
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far
                                Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                                cabecalhoRodape = SBLIN.ToString & strMatrizes
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString((strMatrizes & SBLIN.ToString), fontedescricao, New SolidBrush(corFrenteDescricao), indexColunaImpressao, linha, New StringFormat)
                                    cabecalhoRodape = (strMatrizes & SBLIN.ToString)
                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center
                                    Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)

                                End If
                            End If

                        Case "8"
                            ' Type 8 prints the exam description label. It uses fonteRotulo and
                            ' the highlight-aware description colour, unlike types 5 to 7.
                            strMatrizes = strExame.ToString.Trim
                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(strMatrizes))
                            If tamanhoMatriz < 0 Then tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next
                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(SBLIN.ToString & " " & strMatrizes, fonteRotulo, New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far
                                Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fonteRotulo, New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString((strMatrizes & SBLIN.ToString), fonteRotulo, New SolidBrush(corFrenteDescricao_), indexColunaImpressao, linha, New StringFormat)

                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center
                                    Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fonteRotulo, New SolidBrush(corFrenteDescricao_), LvarRect, _strFormat)
                                End If
                            End If

                        Case "9"
                            If permiteagruparm = False Then
                                ' Type 9 prints the collection date: strDataAgenda parsed with
                                ' CDate and shortened to a date, followed by strHoraAgenda.
                                strMatrizes = "Coleta: " & FormatDateTime(CDate(strDataAgenda), DateFormat.ShortDate) & " " & strHoraAgenda
                            Else
                                strMatrizes = "Coleta: " & FormatDateTime(CDate(strDataAgenda), DateFormat.ShortDate) & " " & strHoraAgenda
                            End If

                            tamanhoMatriz = dsPrint.Tables(0).Rows(index).Item("tamanho") - (Len(strMatrizes))
                            If tamanhoMatriz < 0 Then tamanhoMatriz = 0
                            For indlinha As Integer = 0 To tamanhoMatriz
                                SBLIN.Append("-")
                            Next

                            If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 0 Then
                                Dim LvarRect As New Rectangle(0, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Center

                                Relatorio.Graphics.DrawString(SBLIN.ToString & " " & strMatrizes, fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            ElseIf dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 1 Then
                                Dim LvarRect As New Rectangle(indexColunaImpressao, linha, 80, 40)
                                Dim _strFormat As New StringFormat
                                _strFormat.Alignment = StringAlignment.Far
                                Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                            Else
                                If dsPrint.Tables(0).Rows(index).Item("alinhamentodescricao") = 2 Then
                                    Relatorio.Graphics.DrawString((strMatrizes & SBLIN.ToString), fontedescricao, New SolidBrush(corFrenteDescricao), indexColunaImpressao, linha, New StringFormat)

                                Else

                                    Dim LvarRect As New Rectangle(0, linha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                    Dim _strFormat As New StringFormat
                                    _strFormat.Alignment = StringAlignment.Center
                                    Relatorio.Graphics.DrawString((SBLIN.ToString & strMatrizes), fontedescricao, New SolidBrush(corFrenteDescricao), LvarRect, _strFormat)
                                End If
                            End If

                        Case "10" 'grafico historico paciente resultados
                            ' Type 10 hands drawing to historicoResultados, passing the row's
                            ' "grafico" flag. Its return value replaces the running
                            ' linhasPaginadas count.
                            Dim bolutilizagrafico As Boolean = dsPrint.Tables(0).Rows(index).Item("grafico")
                            linhasPaginadas = historicoResultados(0, indexColunaImpressao, linha, vLinhaCabecalho, linhasPaginadas, MarginLeft, strCodigo, 0, bolutilizagrafico, Relatorio)

                        Case "11"

                            ' Type 11 calls resultadoGrafico only for the first such row on this
                            ' page. The flag then blocks repeats.
                            If genograma = False Then
                                linhasPaginadas = resultadoGrafico(0, indexColunaImpressao, linha, vLinhaCabecalho, linhasPaginadas, MarginLeft, strCodigo, 0, True, Relatorio)
                                genograma = True
                            End If

                    End Select
                End If

                ' The row counter advances only here, after the row has been drawn or skipped.
                ' Leaving the loop early leaves it on the row that did not fit.
                registroAtualPrint += 1

            End While
            ' Reached on every page, after the last row that fits, so each page gets this
            ' message, the bottom rule, the timestamp and the page number.
            If strMensagemFundo <> "" Then
                ' The footer message from the parameters record sits 50 units above the bottom
                ' rule.
                Relatorio.Graphics.DrawString(strMensagemFundo, FontTexto, Brushes.Black, MarginLeft, MarginBottom - 50, New StringFormat())
                linhasPaginadas += 1
            End If


            ' The bottom rule is drawn at the adjusted bottom margin. The timestamp with vVersao
            ' goes on the left under it, and the page number 50 units in from the right edge.
            Relatorio.Graphics.DrawLine(PenLinha, MarginLeft, MarginBottom, MarginRight, MarginBottom)

            Relatorio.Graphics.DrawString(Date.Now.ToString & " - Jalnenex v." & vVersao, FontIDMin, Brushes.Black, MarginLeft, MarginBottom, New StringFormat())

            Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, FontIDMin, Brushes.Black, MarginRight - 50, MarginBottom, New StringFormat())

            ' Page number for the next call. When every row has been placed, the counters are
            ' reset so a later print or preview starts over. Otherwise HasMorePages requests
            ' another call that resumes at registroAtualPrint.
            paginaAtual += 1
            If registroAtualPrint <= indexPrint - 1 Then
                Relatorio.HasMorePages = True

            Else
                Relatorio.HasMorePages = False
                registroAtualPrint = 0
                paginaAtual = 1
            End If

        End If

    End Sub


    End Class
