' Draws one page of a laboratory exam report preview in a PrintPage handler, reading its layout
' from shared positioning variables and from the rows of dsPrint.Tables(0). Each call draws up to
' three blocks in order. The first is an optional laboratory header built from parameter record 1
' and its stored logo. The second is a patient identification block filled with fixed literal
' values. The third is the report body, where each row's "tipo" picks how it is drawn and its
' "linha" picks its vertical slot. Paging depends on state shared across calls: registroAtualPrint
' is the row to resume from, paginaAtual is the printed page number and qtdRegistros is the row
' count. The method sets registroAtualPrint back to 0 after the last page, but it never resets
' paginaAtual.
Imports System.Drawing.Printing
Imports System.Text
Imports ClosedXML.Excel
Imports Jalnenex.clsDados
Imports System.IO
Imports System.Deployment.Application
Imports RichTextBoxPrintCtrl

Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed or previewed page. It sets Relatorio.HasMorePages and stores the next
    ''' row index in registroAtualPrint, so the print engine calls it again until every row has had
    ''' its turn.
    ''' </summary>
    Private Sub rptExamesLaudo(sender As Object, Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Dim iQuebra As Integer
        ' The left margin is used as is. The top is raised by 60 units, the right limit is pushed
        ' 50 units out and the footer baseline is pushed 60 units down, all measured from the
        ' shared margin variables.
        Dim XMargem As Single = vMargemEsquerda
        Dim YMargem As Single = vMargemTopo - 60
        Dim LarguraMargem As Single = vMargemDireita + 50
        Dim AlturaMargem As Single = vMargemInferior + 60
        Dim FonteLogradouro, FonteCelular, FonteNomeEmpresa, FonteBold10, FonteNomeMedico, FonteNumeroLaudo, fontenotaderodapecontrol, FonteExames, FonteVlRef As Font
        Dim minhaCaneta As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
        Dim minhaCanetaCinza As New System.Drawing.Pen(System.Drawing.Color.Gray, 1)
        ' Line budget for the body. It is recomputed from the page's margin bounds before the row
        ' loop, so this initial 1 is never used for paging.
        Dim QtdlinhaporPagina As Integer = 1
        ' Running line offset. It starts at 3 and the identification block raises it by one three
        ' times, giving 6 before the body loop, which then replaces it with each row's own offset.
        Dim DrawPosYcabeIni As Integer = 3
        Dim DrawPosY As Integer = 0
        Dim fontNomeEmpresa As String = "Verdana"
        Dim fontAutores As String = "Arial"
        Dim nomefantasia As String = ""
        Dim MsgRodape As String = ""
        Dim graficoImpresso As Boolean = False
        Dim FonteExameslabel, FonteFormula As System.Drawing.Font
        Dim destacapaginaimpar As Boolean = False
        ' Picks the typeface family for the fixed fonts: index 0 of cbomodelo gives Verdana and
        ' Arial, and any other index gives Courier for both.
        If cbomodelo.SelectedIndex = 0 Then
            fontNomeEmpresa = "Verdana"
            fontAutores = "Arial"
        Else
            fontNomeEmpresa = "Courier"
            fontAutores = "Courier"
        End If

        ' These fonts depend only on the family chosen above. Their sizes are fixed and do not
        ' come from the parameter record.
        FonteBold10 = New Font(fontAutores, 10, FontStyle.Bold)
        FonteNomeEmpresa = New Font(fontAutores, 12, FontStyle.Bold)
        FonteLogradouro = New Font(fontNomeEmpresa, 8)
        FonteCelular = New Font(fontNomeEmpresa, 10)
        FonteNomeMedico = New Font(fontNomeEmpresa, 8)
        fontenotaderodapecontrol = New Font(fontNomeEmpresa, 6)
        FonteNumeroLaudo = New Font(fontNomeEmpresa, 10, FontStyle.Bold)
        FonteVlRef = New Font(fontNomeEmpresa, 10)
        FonteExameslabel = New Font(fontNomeEmpresa, 10)
        FonteFormula = New Font(fontNomeEmpresa, 10)

        ' Height of one 10-pt line. It is the unit for every row step: the header's +1/+2/+3 row
        ' offsets and the body's "linha" offsets are all multiplied by it.
        Dim Chheight As Single = FonteCelular.GetHeight(Relatorio.Graphics)
        Dim identificacaoAtributo As String = "NONNON NONNON NONNON NONONO "

        ' frmExames.chkvet switches the identification values between a veterinary set (age,
        ' breed, "MACHO") and a human set (age, RG, matrícula, "MASCULINO").
        Dim identificacaoIdade As String = IIf(frmExames.chkvet.Checked, "2a0m0d", "29a2m4d")
        Dim identificacaoRG As String = IIf(frmExames.chkvet.Checked, "Lhasa Apso", "RG: 849.959.123")
        Dim identificacaoMatricula As String = IIf(frmExames.chkvet.Checked, "", "Matrícula: 987654321")
        Dim cidPaciente As Integer = 0
        Dim codigoAtributo As String = "99999"
        Dim identificacaoSexo As String = IIf(frmExames.chkvet.Checked, "MACHO", "MASCULINO")

        Dim identificacaoIdLinha As Integer = 2
        Dim identificacaoDrNome As String = "DR. NONON NONNNNONN NNNNON"
        ' Keeps the first ten characters of today's date in the current culture, which is the date
        ' part when the culture writes the day, month and four-digit year first.
        Dim identificacaoDtAtual As String = Mid(Date.Today.ToString(), 1, 10)
        Dim lblexame As String = lbldescricaoexame.Text
        Dim ctlmaterial As String = cboidmaterial.Text
        Dim identificacaoConvenio As String = "PARTICULAR"
        Dim identificacaoPlano As String = "NORMAL"
        ' Date.Today carries a midnight time, so this string is the culture's short form of 00:00.
        Dim identificacaoHora As String = Date.Today.ToShortTimeString
        Dim identificacaoData As String = Date.Today.ToString
        Dim identificacaoMedicoSolicitante As String = "DRA. NONONO NONNNN ONOOOO NONONOOO"
        Dim identificacaoMedicoSolicitanteCrm As String = "CRF-TO 99999"
        Dim identificacaoMedicoSolicitanteCodigo As String = ""
        Dim identificacaoIdProtocolo As Integer = 99999

        Dim iIndice As Integer = 0
        Dim iKey As String = ""

        Dim builder As New StringBuilder()
        builder.Append("")

        Dim identificacaoQuarto As String = "25A"
        Dim identificacaoTipoPaciente As String = "AMBULATÓRIO"

        Dim laboRazaoSocial As String = ""
        Dim laboEndereco As String = ""
        Dim laboTelefones As String = ""
        Dim laboSite As String = ""
        Dim laboCnes As String = ""
        Dim laboCrmUf As String = ""
        Dim laboCrm As String = ""
        Dim laboUfConselho As String = ""
        Dim laboRegistro As String = ""
        Dim strResposta As String = ""
        Dim laboCep As String = ""
        Dim laboReferencia As String = ""
        Dim laboEmail As String = ""
        Dim laboCtl As Boolean = True
        Dim laboCnpj As String = ""
        ' Parameter record holding the laboratory's identity, header font sizes and footer
        ' message. It is released once the conselho lookup below has read its idconselho.
        Dim ajustelaudo As New clnParametros
        ' Starts the body's top coordinate at the raised top margin. It is later set from the
        ' lowest identification row.
        Dim DrawPosYtopo As Integer = CInt(YMargem)
        Dim cls As New clsDados
        Dim ms As System.IO.MemoryStream = Nothing
        ' Default header fonts. They are used only when parameter record 1 is not found; otherwise
        ' each is replaced by a Verdana font of the configured size.
        Dim FonteEmpresa As New Font("Verdana", 10)
        Dim FonteLogradouro2 As New Font("Verdana", 8)
        Dim FonteTelefone As New Font("Verdana", 8)
        Dim FonteRt As New Font("Verdana", 6)
        Dim FonteRegistro As New Font("Verdana", 6)
        Dim FonteIdentificacao As New Font("Verdana", 10)
        Dim FonteLogradouro3 As New Font("Verdana", 8)
        Dim FonteBairroCidadeUF As New Font("Verdana", 8)
        Dim FonteCep As New Font("Verdana", 8)
        Dim FonteReferencia As New Font("Verdana", 8)
        Dim FonteSite As New Font("Verdana", 8)
        Dim FonteEmail As New Font("Verdana", 8)
        Dim FonteCnpj As New Font("Verdana", 8)

        ' Everything in this block is copied only when exactly one parameter record comes back.
        ' Without it the laboratory strings stay empty, laboCtl stays True (grouped address) and
        ' no logo stream is loaded.
        ajustelaudo.Buscar("idparametro", 1)
        If ajustelaudo.NumRegistros = 1 Then
            laboCnes = ajustelaudo.cnes
            laboUfConselho = ajustelaudo.ufconselho
            laboEndereco = ajustelaudo.endereco
            laboTelefones = ""
            ' A phone field equal to its bare input mask counts as empty. The cell mask literal
            ' has one more space than the landline one, so each field is compared with its own
            ' blank mask.
            If ajustelaudo.telefone <> "(  )     -" Then laboTelefones = ajustelaudo.telefone
            If ajustelaudo.celular <> "(  )      -" Then
                ' When both numbers are present they are joined with a slash, landline first. A
                ' lone cell number is used on its own.
                If laboTelefones <> "" Then
                    laboTelefones = laboTelefones & "/" & ajustelaudo.celular
                Else
                    laboTelefones = ajustelaudo.celular
                End If
            End If

            laboCrm = ajustelaudo.numeroconselho
            laboSite = ajustelaudo.siteweb
            ' vimpnomeabaixologo is shared with the rest of the form. It is set here and read by
            ' the header block below to decide whether the razão social is printed.
            vimpnomeabaixologo = ajustelaudo.impnomeabaixologo
            nomefantasia = ajustelaudo.nomefantasia
            laboRazaoSocial = ajustelaudo.nomerazao

            ' Street and number plus the district/city/UF line are built for the split address
            ' layout. The grouped layout prints the single endereco string instead.
            laboRegistro = ajustelaudo.logradouro & ", " & ajustelaudo.numero
            strResposta = ajustelaudo.bairro & " - " & ajustelaudo.municipio & "/" & ajustelaudo.uf
            laboCep = ajustelaudo.cep
            laboReferencia = ajustelaudo.pontoreferencia
            laboEmail = ajustelaudo.emailprincipal
            laboCnpj = ""
            ' The CNPJ line is left empty when the parameter has no CNPJ, so the header prints an
            ' empty string at the CNPJ position rather than a bare "CNPJ:" label.
            If ajustelaudo.cnpj <> "" Then
                laboCnpj = "CNPJ: " & MascaraCpfCnpj(ajustelaudo.cnpj, "J")
            End If
            If ajustelaudo.arquivofoto <> "" Then
                ' The logo is read as a blob from column "logo" of tbparametros row 1, and only
                ' when the record names a photo file. ms stays Nothing otherwise and the header
                ' then draws no image.
                ms = cls.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            End If

            ' Chooses the address layout: True prints the combined endereco and places phone, RT
            ' and registration one, two and three rows below their configured rows; False prints
            ' street, district and CEP separately at their own positions.
            laboCtl = ajustelaudo.agruparendereco

            MsgRodape = ajustelaudo.msgrodapelaudos
            FonteEmpresa = New Font("Verdana", ajustelaudo.tamfontfantasia)
            FonteLogradouro2 = New Font("Verdana", ajustelaudo.tamfontendereco)
            FonteTelefone = New Font("Verdana", ajustelaudo.tamfonttelefone)
            FonteRt = New Font("Verdana", ajustelaudo.tamfontrt)
            FonteRegistro = New Font("Verdana", ajustelaudo.tamfontnumreg)
            FonteIdentificacao = New Font("Verdana", ajustelaudo.tamfontidentificacao)
            FonteLogradouro3 = New Font("Verdana", ajustelaudo.tamfontlogradouro)
            FonteBairroCidadeUF = New Font("Verdana", ajustelaudo.tamfontbairrocidadeuf)
            FonteCep = New Font("Verdana", ajustelaudo.tamfontcep)
            FonteReferencia = New Font("Verdana", ajustelaudo.tamfontpontoref)
            FonteSite = New Font("Verdana", ajustelaudo.tamfontsite)
            FonteEmail = New Font("Verdana", ajustelaudo.tamfontemail)
            ' Only the CNPJ size has a fallback: a size of zero or less becomes 9 pt. The other
            ' sizes are passed to Font as stored.
            FonteCnpj = New Font("Verdana", IIf(ajustelaudo.tamfontecnpj > 0, ajustelaudo.tamfontecnpj, 9))

        End If

        Dim vexameslaudos As New clnExames

        ' Looks up the exam shown on the form. Its permiteagrupar flag, kept in grupadoFormatado,
        ' suppresses the separator line under the header.
        vexameslaudos.Buscar("idexame", lblidexame.Text, "", "", False)
        Dim grupadoFormatado As Boolean = vexameslaudos.permiteagrupar
        Dim clnCRM As New clnConselhos
        ' Reads ajustelaudo.idconselho even when the parameter lookup above found no record. The
        ' council sigla is used only when exactly one conselho matches.
        clnCRM.Buscar("idconselho", ajustelaudo.idconselho)
        If clnCRM.NumRegistros = 1 Then
            laboCrmUf = clnCRM.sigla
        End If
        ' Released only here because the conselho lookup just above still reads from it.
        ajustelaudo = Nothing

        ''01 'cabecalho
        Dim cabecalhoTopo As Integer = 0
        ' vusarcabelcalho switches off the entire laboratory header (logo, names, address,
        ' contacts and registration). The patient identification block below is drawn either way.
        If vusarcabelcalho Then
            If Not ms Is Nothing Then
                ' Image.FromStream needs its stream open for as long as the image is used. The
                ' stream is therefore disposed only after the Using block that draws the logo has
                ' ended.
                Using imagemLogo As Image = Image.FromStream(ms)
                    ' Header X positions are offsets from the left margin, while Y positions are
                    ' the configured rows used directly. For example, vColunaLogo 20 with a
                    ' 30-unit margin puts the logo at X=50.
                    Relatorio.Graphics.DrawImage(imagemLogo, XMargem + CInt(vColunaLogo), CInt(vLinhaLogo))
                End Using
                ms.Dispose()
            End If

            If vimpnomeabaixologo = True Then
                ' The razão social shares the grouped layout's registration row (vLinhaRegistro
                ' plus three line heights) and starts at the logo's column.
                Relatorio.Graphics.DrawString(laboRazaoSocial, FonteCelular,
                    System.Drawing.Brushes.Black,
                    XMargem + CInt(vColunaLogo), vLinhaRegistro + 3 * Chheight,
                    New System.Drawing.StringFormat())
            End If

            ''Fantasia
            If vImpFantasia Then
                Relatorio.Graphics.DrawString(nomefantasia, FonteEmpresa,
                    System.Drawing.Brushes.Black,
                    XMargem + vColunaFantasia, vLinhaFantasia,
                    New System.Drawing.StringFormat())
            End If


            ''Endereço
            If laboCtl = True Then
                ' Each header item is drawn only when its row plus its column is positive, so
                ' setting both to 0 hides it. For example, column 0 and row 40 still prints.
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString(laboEndereco, FonteLogradouro2,
                            System.Drawing.Brushes.Black,
                            XMargem + vColunaEndereco, vLinhaEndereco,
                            New System.Drawing.StringFormat())
                End If
            Else
                If vLinhalogradouro + vColunalogradouro > 0 Then
                    Relatorio.Graphics.DrawString(laboRegistro, FonteLogradouro3,
                            System.Drawing.Brushes.Black,
                            XMargem + vColunalogradouro, vLinhalogradouro,
                            New System.Drawing.StringFormat())
                End If

                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then
                    Relatorio.Graphics.DrawString(strResposta, FonteBairroCidadeUF,
                            System.Drawing.Brushes.Black,
                            XMargem + vColunabairrocidadeuf, vLinhabairrocidadeuf,
                            New System.Drawing.StringFormat())
                End If

                If vLinhacep + vColunacep > 0 Then
                    Relatorio.Graphics.DrawString(laboCep, FonteCep,
                              System.Drawing.Brushes.Black,
                             XMargem + vColunacep, vLinhacep,
                             New System.Drawing.StringFormat())
                End If
            End If

            ' Reference point, site, e-mail and CNPJ are drawn in both address layouts, each gated
            ' by its own coordinates.
            If vLinhapontoref + vColunapontoref > 0 Then
                Relatorio.Graphics.DrawString(laboReferencia, FonteReferencia,
                         System.Drawing.Brushes.Black,
                         XMargem + vColunapontoref, vLinhapontoref,
                         New System.Drawing.StringFormat())
            End If

            If vLinhasite + vColunasite > 0 Then
                Relatorio.Graphics.DrawString(laboSite, FonteSite,
                         System.Drawing.Brushes.Black,
                         XMargem + vColunasite, vLinhasite,
                         New System.Drawing.StringFormat())
            End If

            If vLinhaemail + vColunaemail > 0 Then
                Relatorio.Graphics.DrawString(laboEmail, FonteEmail,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaemail, vLinhaemail,
                        New System.Drawing.StringFormat())
            End If

            If vLinhacnpj + vColunacnpj > 0 Then
                Relatorio.Graphics.DrawString(laboCnpj, FonteCnpj,
                         System.Drawing.Brushes.Black,
                          XMargem + vColunacnpj, vLinhacnpj,
                          New System.Drawing.StringFormat())
            End If

            ' In the grouped layout the phone line is gated by the endereco coordinates rather
            ' than the phone's own coordinates. It is then drawn one line height below
            ' vLinhaTelefone; for example, row 40 with a 16-unit line height lands at 56.
            If laboCtl = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " & laboTelefones & " ", FonteTelefone,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaTelefone, vLinhaTelefone + 1 * Chheight,
                        New System.Drawing.StringFormat())
                End If

                ' RT sits two line heights below its configured row and the registration line sits
                ' three below, keeping the three items stacked under the combined address.
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: XXXXXXX Registro: XXXXXXXX", FonteRt,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaRt, vLinhaRt + 2 * Chheight,
                        New System.Drawing.StringFormat())
                End If

                If vColunaRegistro + vLinhaRegistro > 0 Then
                    ' The registration line is built from the council sigla, the council number
                    ' and the CNES. Any part that was not found stays empty, leaving only its
                    ' label text.
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & laboCrmUf & " " & laboCrm & " CNES Nº " & laboCnes & "   CNAE Nº " & "XXXXX", FonteRegistro,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaRegistro, vLinhaRegistro + 3 * Chheight,
                        New System.Drawing.StringFormat())
                End If
            Else
                ' In the split layout the phone, RT and registration use their configured rows
                ' unchanged.
                If vLinhaTelefone + vColunaTelefone > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " & laboTelefones & " ", FonteTelefone,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaTelefone, vLinhaTelefone,
                        New System.Drawing.StringFormat())
                End If
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: XXXXXXXX Registro: XXXXXXXX", FonteRt,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaRt, vLinhaRt,
                        New System.Drawing.StringFormat())
                End If

                If vColunaRegistro + vLinhaRegistro > 0 Then
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & laboCrmUf & " " & laboCrm & " CNES Nº " & laboCnes & "   CNAE Nº " & "XXXXX", FonteRegistro,
                        System.Drawing.Brushes.Black,
                        XMargem + vColunaRegistro, vLinhaRegistro,
                        New System.Drawing.StringFormat())
                End If
            End If

            DrawPosYtopo = DrawPosYtopo + Chheight
            DrawPosYtopo = DrawPosYtopo + 70
        End If


        ''02'cabecalho2
        Dim rerpaciente As String = ""
        Dim lblcodigo As String = ""
        Dim rerdoutor As String = ""
        Dim rerraca As String = ""
        Dim rerRg As String = ""
        Dim rerdata As String = ""
        Dim rersexo As String = ""
        Dim rerconvenio As String = ""
        Dim rerplano As String = ""
        Dim reridade As String = ""
        Dim rerlocalizacaopaciente As String = ""
        Dim rernumeroquarto As String = ""
        ' Each label prefix is filled only when its vRotulo flag is on; otherwise the value prints
        ' without a label. The patient and RG labels change wording for veterinary reports.
        If vRotuloPaciente Then rerpaciente = IIf(frmExames.chkvet.Checked, "Animal: ", "Paciente: ")
        If vRotuloCodigo Then lblcodigo = "Código: "
        If vRotuloMedico Then rerdoutor = "Dr.(a)  : "
        If vRotuloData Then rerdata = "Data: "
        If vRotuloConvenio Then rerconvenio = "Convênio: "
        If vRotuloPlano Then rerplano = "Plano: "
        If vRotuloRG Then rerraca = IIf(frmExames.chkvet.Checked, "Raça: ", "RG/Identidade: ")
        If vRotuloLocalizacaopaciente Then rerlocalizacaopaciente = "Localização paciente: "
        If vRotulonumeroquarto Then rernumeroquarto = "Nº Quarto/Enfermaria: "


        ' When vMostraFotoCabecalho is set, the right-hand identification fields (age, code, sex,
        ' date, plan and room) are shifted 90 units left. The left-hand fields keep their X.
        Dim ajusteWidthFoto As Integer = 0
        If vMostraFotoCabecalho = True Then
            ajusteWidthFoto = 90
        End If

        If vColunaPaciente + vLinhaPaciente > 0 Then
            ' The identification block uses absolute page coordinates with no margin added, unlike
            ' the header. The patient text is capped at its first 55 characters.
            Relatorio.Graphics.DrawString(rerpaciente & Mid(identificacaoAtributo, 1, 55), FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaPaciente,
                vLinhaPaciente,
                New System.Drawing.StringFormat())
        End If
        ' cabecalhoTopo tracks the lowest configured identification row. The comparison runs
        ' outside the visibility test, so a hidden field's row can still push the body down.
        If vLinhaPaciente > cabecalhoTopo Then cabecalhoTopo = vLinhaPaciente

        If vColunaIdade + vLinhaIdade > 0 Then
            Relatorio.Graphics.DrawString(identificacaoIdade, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                    vColunaIdade - ajusteWidthFoto,
                    vLinhaIdade,
                    New System.Drawing.StringFormat())
        End If
        If vLinhaIdade > cabecalhoTopo Then cabecalhoTopo = vLinhaIdade

        If vColunaCodigo + vLinhaCodigo > 0 Then
            Relatorio.Graphics.DrawString(lblcodigo & codigoAtributo, FonteIdentificacao,
                    System.Drawing.Brushes.Black,
                    vColunaCodigo - ajusteWidthFoto,
                    vLinhaCodigo,
                    New System.Drawing.StringFormat())
        End If
        If vLinhaCodigo > cabecalhoTopo Then cabecalhoTopo = vLinhaCodigo

        ' These three increments move the offset from 3 to 6. That value only matters for the
        ' first loop test, because each drawn row then replaces the offset.
        DrawPosYcabeIni = DrawPosYcabeIni + 1
        If vColunaMedico + vLinhaMedico > 0 Then
            Relatorio.Graphics.DrawString(rerdoutor & identificacaoDrNome, FonteIdentificacao,
                    System.Drawing.Brushes.Black,
                    vColunaMedico,
                    vLinhaMedico,
                    New System.Drawing.StringFormat())
        End If
        If vLinhaMedico > cabecalhoTopo Then cabecalhoTopo = vLinhaMedico

        If vColunaSexo + vLinhaSexo > 0 Then
            Relatorio.Graphics.DrawString(identificacaoSexo, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaSexo - ajusteWidthFoto,
                vLinhaSexo,
                New System.Drawing.StringFormat())
        End If
        If vLinhaSexo > cabecalhoTopo Then cabecalhoTopo = vLinhaSexo

        If vColunaData + vLinhaData > 0 Then
            Relatorio.Graphics.DrawString(rerdata & identificacaoDtAtual, FonteIdentificacao,
                  System.Drawing.Brushes.Black,
                  vColunaData - ajusteWidthFoto,
                  vLinhaData,
                  New System.Drawing.StringFormat())
        End If
        If vLinhaData > cabecalhoTopo Then cabecalhoTopo = vLinhaData

        If vColunaRG + vLinhaRG > 0 Then
            Relatorio.Graphics.DrawString(rerraca & identificacaoRG, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaRG,
                vLinhaRG,
                New System.Drawing.StringFormat())
        End If
        If vLinhaRG > cabecalhoTopo Then cabecalhoTopo = vLinhaRG

        If vColunaMatricula + vLinhaMatricula > 0 Then
            ' rerRg keeps its empty initial value, so the matrícula prints exactly as built above,
            ' where the text already carries its own label or is empty for veterinary reports.
            Relatorio.Graphics.DrawString(rerRg & identificacaoMatricula, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaMatricula,
                vLinhaMatricula,
                New System.Drawing.StringFormat())
        End If
        If vLinhaMatricula > cabecalhoTopo Then cabecalhoTopo = vLinhaMatricula
        DrawPosYcabeIni = DrawPosYcabeIni + 1

        If vColunaConvenio + vLinhaConvenio > 0 Then
            Relatorio.Graphics.DrawString(rerconvenio & identificacaoConvenio, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaConvenio,
                vLinhaConvenio,
                New System.Drawing.StringFormat())
        End If
        If vLinhaConvenio > cabecalhoTopo Then cabecalhoTopo = vLinhaConvenio


        If vColunaPlano + vLinhaPlano > 0 Then
            Relatorio.Graphics.DrawString(rerplano & identificacaoPlano, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaPlano - ajusteWidthFoto,
                vLinhaPlano,
                New System.Drawing.StringFormat())
        End If
        If vLinhaPlano > cabecalhoTopo Then cabecalhoTopo = vLinhaPlano

        If vColunaLocalizacaopaciente + vLinhaLocalizacaopaciente > 0 Then
            Relatorio.Graphics.DrawString(rerlocalizacaopaciente & identificacaoTipoPaciente, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunaLocalizacaopaciente,
                vLinhaLocalizacaopaciente,
                New System.Drawing.StringFormat())
        End If
        If vLinhaLocalizacaopaciente > cabecalhoTopo Then cabecalhoTopo = vLinhaLocalizacaopaciente
        If vColunanumeroquarto + vLinhanumeroquarto > 0 Then
            Relatorio.Graphics.DrawString(rernumeroquarto & identificacaoQuarto, FonteIdentificacao,
                System.Drawing.Brushes.Black,
                vColunanumeroquarto - ajusteWidthFoto,
                vLinhanumeroquarto,
                New System.Drawing.StringFormat())
        End If
        If vLinhanumeroquarto > cabecalhoTopo Then cabecalhoTopo = vLinhanumeroquarto
        DrawPosYcabeIni = DrawPosYcabeIni + 1

        ' The body starts one line height below the lowest identification row. For example,
        ' cabecalhoTopo 150 and a 16-unit line give 166, whatever the header block added earlier.
        DrawPosYtopo = cabecalhoTopo

        DrawPosYtopo = DrawPosYtopo + Chheight

        'Desenha a primeira linha abaixo do cabecalho
        If cbotipoleiaute.Text <> "Genérico" Then
            ' The separator under the identification block is drawn unless the layout is
            ' "Genérico" or the exam allows grouping. When drawn, the body moves down by the
            ' height of the 12-pt bold font.
            If grupadoFormatado = False Then
                Relatorio.Graphics.DrawLine(minhaCaneta, XMargem, DrawPosYtopo, LarguraMargem, DrawPosYtopo)
                DrawPosYtopo = DrawPosYtopo + FonteNomeEmpresa.GetHeight(Relatorio.Graphics)
            End If
        End If

        ''3 laudo
        QtdlinhaporPagina = CInt(Relatorio.MarginBounds.Height / FonteCelular.GetHeight(Relatorio.Graphics) - 10)
        ' The budget set just above is the margin height divided by one 10-pt line height, minus
        ' 10. For example, 900 units over a 16-unit line gives 56.25 - 10, which rounds to 46 line
        ' slots per page.
        Dim x As Integer
        Dim y As String
        Dim coluna2areaimpressao, indiceColuna As Integer
        Dim siglaUnidade As String
        Dim comprimentoLinha As Integer
        Dim linhasFormatada As New StringBuilder()
        Dim iQuebraLinha As Integer
        Dim nCaracteres As String = ""
        Dim TamExames As Integer = 10
        ' Resumes at the row where the previous page stopped. It is 0 on the first page because
        ' the last page of a job resets registroAtualPrint.
        x = registroAtualPrint
        coluna2areaimpressao = 0
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim linhaInicioPagina As Integer = 0
        ' On a continuation page the first row's "linha" minus 3 becomes the base, so that row
        ' lands at offset 0. For example, a resumed row with linha 50 gives a base of 47, and the
        ' row is drawn at DrawPosYtopo. On the first page the base is 0, so a row with linha 3
        ' sits at the top.
        If x > 0 Then linhaInicioPagina = dsPrint.Tables(0).Rows(x).Item("linha") - 3

        Dim iInserirLinhaExame As Integer = 0
        ' The test uses the offset left by the previous row (plus any extra reference lines), so a
        ' row is drawn whenever the row before it ended under the budget. Looping stops when the
        ' rows run out.
        Do While DrawPosYcabeIni < QtdlinhaporPagina AndAlso Not (x > qtdRegistros - 1)
            comprimentoLinha = 0
            linhasFormatada.Clear()
            iInserirLinhaExame = 0
            ' iIndice identifies the row for highlighting; it is compared with
            ' lblidexamelaudopropriedade when chkRevelar is checked.
            iIndice = dsPrint.Tables(0).Rows(x).Item("idexamelaudopropriedade")
            ' The vertical slot comes from the row's own "linha", not from a running count, so
            ' rows can leave gaps or share a line. For example, linha 8 on the first page gives
            ' offset 5, and with a top of 166 and a 16-unit line DrawPosY is 166 + 80 = 246.
            DrawPosYcabeIni = dsPrint.Tables(0).Rows(x).Item("linha") - 3 - linhaInicioPagina
            DrawPosY = DrawPosYtopo + (DrawPosYcabeIni * Chheight)
            y = ""
            'deslocamento linha coluna
            coluna2areaimpressao = 0

            ' indiceColuna is reused as the X of the reference-value box. It keeps this 1 when
            ' colunavlreferencia matches none of the half-steps below, which puts the box at the
            ' page's left edge.
            indiceColuna = 1 'primeira coluna
            ' The row's default data is used trimmed, and a DBNull becomes an empty string, so
            ' dash padding and centring behave the same for missing data.
            If IsDBNull(dsPrint.Tables(0).Rows(x).Item("dadopadrao")) = False Then
                y = dsPrint.Tables(0).Rows(x).Item("dadopadrao").ToString.Trim
            End If

            ' Rows not flagged to print, or with no column, draw nothing. They still advance x and
            ' can still add their iQuebra term to the offset below.
            If dsPrint.Tables(0).Rows(x).Item("imprimir") _
                And Not IsDBNull(dsPrint.Tables(0).Rows(x).Item("coluna")) Then

                'IMPORTANTE!  ESTE BLOCO IDENTIFICA A 2ª coluna do laudo no papel
                coluna2areaimpressao = XMargem
                ' Maps the row's logical column (1.5 to 5.5 in half steps) to an X by multiplying
                ' by a per-step factor and adding the left margin. For example, a 30-unit margin
                ' with column 2 gives 30 + 160 = 190, and column 5 gives 30 + 555 = 585. Any other
                ' value, including 1, stays at the margin.
                If dsPrint.Tables(0).Rows(x).Item("coluna") = 1.5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 50
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 2 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 80
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 2.5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 90
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 3 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 100
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 3.5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 105
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 4 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 110
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 4.5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 115
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 111
                ElseIf dsPrint.Tables(0).Rows(x).Item("coluna") = 5.5 Then
                    coluna2areaimpressao = XMargem + dsPrint.Tables(0).Rows(x).Item("coluna") * 116
                End If


                'coluna 2 valor referencia
                If dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 1.5 Then
                    ' Same factor table as the data column, applied to the reference column. For
                    ' example, colunavlreferencia 4 with a 30-unit margin gives 30 + 440 = 470.
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 50
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 2 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 80
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 2.5 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 90
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 3 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 100
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 3.5 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 105
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 4 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 110
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 4.5 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 115
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 5 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 111
                ElseIf dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") = 5.5 Then
                    indiceColuna = XMargem + dsPrint.Tables(0).Rows(x).Item("colunavlreferencia") * 116
                End If

                siglaUnidade = ""

                ' Headings (tipo 0) and the later text types (above 4) are sized by the
                ' description font size. Data, blank, rule and image rows use the data font size.
                If dsPrint.Tables(0).Rows(x).Item("tipo") = 0 _
                    Or dsPrint.Tables(0).Rows(x).Item("tipo") > 4 Then
                    TamExames = dsPrint.Tables(0).Rows(x).Item("tamanhofontedescricao")
                Else
                    TamExames = dsPrint.Tables(0).Rows(x).Item("tamanhofontedado")
                End If

                ' Any size below 5 falls back to 10 pt, so a zero or tiny stored size still
                ' produces a readable font.
                If TamExames < 5 Then TamExames = 10

                Dim fonteexameNome As String = dsPrint.Tables(0).Rows(x).Item("fontedado")
                FonteExames = New System.Drawing.Font(fonteexameNome, TamExames)
                ' Keeps the plain font so it can be disposed at the end of the row if a styled
                ' font replaces it below.
                Dim fonteExamesBase As Font = FonteExames

                Dim bRevelar As Boolean = False
                Dim corRevelacao As Color = System.Drawing.Color.Black
                ' Highlighting applies when chkRevelar is checked and this row's
                ' idexamelaudopropriedade equals the label on the form. Every colour then becomes
                ' red and the stored colours are not read.
                If chkRevelar.Checked = True And lblidexamelaudopropriedade.Text <> "" Then
                    If iIndice = lblidexamelaudopropriedade.Text Then
                        corRevelacao = System.Drawing.Color.Red
                        bRevelar = True
                    End If
                End If
                Dim fontecorExames As Color = corRevelacao
                Dim fontecorFormula As Color = corRevelacao
                Dim fontecorDescricao As Color = corRevelacao
                Dim fontecorVlRef As Color = corRevelacao
                If bRevelar = False Then
                    fontecorExames = ColourFromData(dsPrint.Tables(0).Rows(x).Item("fontedadocor"))
                    fontecorFormula = ColourFromData(dsPrint.Tables(0).Rows(x).Item("fonteformulacor"))
                    fontecorDescricao = ColourFromData(dsPrint.Tables(0).Rows(x).Item("fontedescricaocor"))
                    fontecorVlRef = ColourFromData(dsPrint.Tables(0).Rows(x).Item("fontereferenciacor"))

                    ' Rows computed by a formula draw their data in the formula colour instead of
                    ' the data colour.
                    If dsPrint.Tables(0).Rows(x).Item("usaformula") Then
                        fontecorExames = fontecorFormula
                    End If
                End If

                ' The chain tests the triple and each pair first. The final Else is reached only
                ' when no two flags are set together, so at most one of its three Ifs fires. With
                ' no flag set, the plain font stays in use.
                If (dsPrint.Tables(0).Rows(x).Item("fontedadonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedadoitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fontedadosublinhado")) Then
                    FonteExames = New System.Drawing.Font(fonteexameNome, TamExames,
                            FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fontedadonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedadoitalico")) Then
                    FonteExames = New System.Drawing.Font(fonteexameNome, TamExames,
                            FontStyle.Bold Or FontStyle.Italic)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fontedadonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedadosublinhado")) Then
                    FonteExames = New System.Drawing.Font(fonteexameNome, TamExames,
                            FontStyle.Bold Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fontedadoitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fontedadosublinhado")) Then
                    FonteExames = New System.Drawing.Font(fonteexameNome, TamExames,
                            FontStyle.Italic Or FontStyle.Underline)
                Else
                    If dsPrint.Tables(0).Rows(x).Item("fontedadonegrito") Then
                        FonteExames = New System.Drawing.Font(fonteexameNome, TamExames, FontStyle.Bold)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fontedadoitalico") Then
                        FonteExames = New System.Drawing.Font(fonteexameNome, TamExames, FontStyle.Italic)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fontedadosublinhado") Then
                        FonteExames = New System.Drawing.Font(fonteexameNome, TamExames, FontStyle.Underline)
                    End If
                End If

                Dim fonteformulanome As String = dsPrint.Tables(0).Rows(x).Item("fonteformula")
                ' Unlike the other fonts, the formula font is not rebuilt plain for each row. When
                ' no formula style flag is set it keeps the font from the previous row, or the
                ' 10-pt font from the start of the method.
                Dim fonteFormulaBase As Font = FonteFormula

                If (dsPrint.Tables(0).Rows(x).Item("fonteformulanegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteformulaitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fonteformulasublinhado")) Then
                    FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames,
                            FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteformulanegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteformulaitalico")) Then
                    FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames,
                            FontStyle.Bold Or FontStyle.Italic)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteformulanegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteformulasublinhado")) Then
                    FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames,
                            FontStyle.Bold Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteformulaitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fonteformulasublinhado")) Then
                    FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames,
                            FontStyle.Italic Or FontStyle.Underline)
                Else
                    If dsPrint.Tables(0).Rows(x).Item("fonteformulanegrito") Then
                        FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames, FontStyle.Bold)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fonteformulaitalico") Then
                        FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames, FontStyle.Italic)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fonteformulasublinhado") Then
                        FonteFormula = New System.Drawing.Font(fonteformulanome, TamExames, FontStyle.Underline)
                    End If

                End If

                Dim fontedescricaonome As String = dsPrint.Tables(0).Rows(x).Item("fontedescricao")
                FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames)
                Dim fonteLabelBase As Font = FonteExameslabel
                ' Description rows use the stored description colour unless highlighted.
                ' fontecordesc is black unless highlighted, and it feeds pincelDesc and the pen
                ' for rule rows.
                Dim colorderevelada As Color = fontecorDescricao
                Dim fontecordesc As Color = System.Drawing.Color.Black

                If chkRevelar.Checked = True And lblidexamelaudopropriedade.Text <> "" Then
                    If iIndice = lblidexamelaudopropriedade.Text Then
                        colorderevelada = System.Drawing.Color.Red
                        fontecordesc = colorderevelada
                    End If
                End If

                If dsPrint.Tables(0).Rows(x).Item("fontedescricaonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedescricaoitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fontedescricaosublinhado") Then
                    FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames,
                                FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(x).Item("fontedescricaonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedescricaoitalico") Then
                    FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames,
                            FontStyle.Bold Or FontStyle.Italic)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fontedescricaonegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fontedescricaosublinhado")) Then
                    FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames,
                            FontStyle.Bold Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fontedescricaoitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fontedescricaosublinhado")) Then
                    FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames,
                            FontStyle.Italic Or FontStyle.Underline)
                Else
                    If dsPrint.Tables(0).Rows(x).Item("fontedescricaonegrito") Then
                        FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames, FontStyle.Bold)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fontedescricaoitalico") Then
                        FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames, FontStyle.Italic)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fontedescricaosublinhado") Then
                        FonteExameslabel = New System.Drawing.Font(fontedescricaonome, TamExames, FontStyle.Underline)
                    End If
                End If

                Dim fonteVlReferencianame As String = dsPrint.Tables(0).Rows(x).Item("fonteReferencia")
                Dim TamVlReferencia As Decimal = dsPrint.Tables(0).Rows(x).Item("tamanhofonteref")

                ' A zero reference size falls back to 10 pt. Unlike the data size, small non-zero
                ' values are used as stored.
                If TamVlReferencia = 0 Then TamVlReferencia = 10
                FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia)
                Dim fonteVlRefBase As Font = FonteVlRef
                If (dsPrint.Tables(0).Rows(x).Item("fonteReferencianegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteReferenciaitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fonteReferenciasublinhado")) Then
                    FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia,
                   FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteReferencianegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteReferenciaitalico")) Then
                    FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Bold Or FontStyle.Italic)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteReferencianegrito") And
                    dsPrint.Tables(0).Rows(x).Item("fonteReferenciasublinhado")) Then
                    FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Bold Or FontStyle.Underline)
                ElseIf (dsPrint.Tables(0).Rows(x).Item("fonteReferenciaitalico") And
                    dsPrint.Tables(0).Rows(x).Item("fonteReferenciasublinhado")) Then
                    FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Italic Or FontStyle.Underline)
                Else
                    If dsPrint.Tables(0).Rows(x).Item("fonteReferencianegrito") Then
                        FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Bold)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fonteReferenciaitalico") Then
                        FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Italic)
                    End If
                    If dsPrint.Tables(0).Rows(x).Item("fonteReferenciasublinhado") Then
                        FonteVlRef = New System.Drawing.Font(fonteVlReferencianame, TamVlReferencia, FontStyle.Underline)
                    End If
                End If

                Dim fontedescricao As Font
                ' One brush per colour role is created for each printed row and disposed at the
                ' end of that row's block.
                Dim pincelRevelada As New SolidBrush(colorderevelada)
                Dim pincelExames As New SolidBrush(fontecorExames)
                Dim pincelDescricao As New SolidBrush(fontecorDescricao)
                Dim pincelVlRef As New SolidBrush(fontecorVlRef)
                Dim pincelDesc As New SolidBrush(fontecordesc)
                fontedescricao = FonteExameslabel

                If vUsarfontepadraonomexame = True Then
                    fontedescricao = FonteExameslabel
                Else
                    fontedescricao = FonteExameslabel
                End If

                '1ª COLUNA ONDE FICA A DESCRIÇÃO DAS PROPRIEDADES
                Select Case dsPrint.Tables(0).Rows(x).Item("tipo").ToString
                    ' Heading row: comprimentoLinha 0 makes the loop run once, so the padding is a
                    ' single dash. Alignment 0 centres the text in an 80x40 box at the page's left
                    ' edge. Alignment 1 right-aligns it, after the dash, in an 80x40 box at the
                    ' column. Alignment 2 writes the text then the dash from the column. Any other
                    ' value centres the text across the full page width.
                    Case "0"
                        comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(x).Item("descricao").ToString,
                            FonteExameslabel, pincelRevelada, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & dsPrint.Tables(0).Rows(x).Item("descricao").ToString,
                            FonteExameslabel, pincelRevelada, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(x).Item("descricao").ToString & linhasFormatada.ToString, FonteExameslabel, pincelRevelada,
                            coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                            Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & dsPrint.Tables(0).Rows(x).Item("descricao").ToString,
                            FonteExameslabel, pincelRevelada,
                            currentRowBounds, drawFormat4)
                        End If
                        ' The 10-pt font is recreated after each heading row, so the blank-row
                        ' case below always draws with a live 10-pt font of the chosen family.
                        FonteCelular.Dispose()
                        FonteCelular = New System.Drawing.Font(fontNomeEmpresa, 10)

                    Case "1" '=dado
                        ' Data rows pad to the field width "tamanho". The For runs from 0 to the
                        ' difference, giving one more dash than the gap: tamanho 10 and y "4.5"
                        ' give 7, so 8 dashes. A negative gap gives none. The dashes appear only
                        ' with alignment 2.
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(y.ToString)
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        Dim unidade As New clnUnidades
                        ' The unit sigla is looked up for each data row and stays empty when no
                        ' single unit matches.
                        unidade.Buscar("idunidade", dsPrint.Tables(0).Rows(x).Item("idunidade").ToString)
                        If unidade.NumRegistros = 1 Then siglaUnidade = unidade.sigla

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodado") = 0 Then
                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(y,
                                FonteExames, pincelExames, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodado") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(y,
                                FonteExames, pincelExames, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodado") = 2 Then

                            Relatorio.Graphics.DrawString(y & linhasFormatada.ToString,
                                FonteExames, pincelExames, coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(y,
                                FonteExames, pincelExames,
                                currentRowBounds, drawFormat4)
                        End If

                        ' The unit is placed 14 units per character of field width to the right of
                        ' the column. For example, tamanho 8 puts it 112 units past the data
                        ' column.
                        Relatorio.Graphics.DrawString(siglaUnidade, FonteExames, pincelExames,
                            coluna2areaimpressao + dsPrint.Tables(0).Rows(x).Item("tamanho") * 14, DrawPosY, New StringFormat())

                        Dim vlref As New clnExameslaudospropriedadesvlref
                        Dim textoReferencia As String = ""
                        vlref.Buscar("idexamelaudopropriedade", dsPrint.Tables(0).Rows(x).Item("idexamelaudopropriedade"))
                        If vlref.NumRegistros >= 1 Then
                            ' "#" and "|" in the reference text both act as line breaks, and each
                            ' break adds a line to the offset. For example, "a#b|c" splits into 3
                            ' pieces, so UBound is 2 and two extra lines are counted.
                            textoReferencia = vlref.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                            Dim linhasReferencia() As String = Split(textoReferencia, vbLf)
                            iInserirLinhaExame = iInserirLinhaExame + UBound(linhasReferencia)
                        End If
                        Dim alturaLinhaRef As Single = FonteVlRef.GetHeight(Relatorio.Graphics)
                        Dim tamanhoReferencia As Integer = IIf(textoReferencia.Length > 0, textoReferencia.Length, 1)
                        ' The width actually used comes from maiorTamanhoReferencia for this laudo
                        ' and column, replacing the length computed just above. Reference boxes in
                        ' one column therefore share a width.
                        tamanhoReferencia = vlref.maiorTamanhoReferencia(dsPrint.Tables(0).Rows(x).Item("idexamelaudo"), dsPrint.Tables(0).Rows(x).Item("coluna"))
                        vlref = Nothing
                        ' The box width is the line height times that character count, plus 4. For
                        ' example, a 16-unit line and 20 characters give 324. Its height is one
                        ' line per piece of text: two breaks give 3 x 16 = 48.
                        Dim larguraReferencia As Integer = alturaLinhaRef * tamanhoReferencia
                        If textoReferencia <> "" Then
                            If larguraReferencia < tamanhoReferencia Then larguraReferencia = tamanhoReferencia
                        End If
                        Dim areaReferencia As New Rectangle(indiceColuna, DrawPosY, larguraReferencia + 4,
                            alturaLinhaRef * IIf(iInserirLinhaExame > 0, iInserirLinhaExame + 1, 1))
                        Dim formatoReferencia As New StringFormat()
                        ' Reference alignment 0 centres, 1 right-aligns and 2 left-aligns. Any
                        ' other value keeps StringFormat's default near alignment.
                        If dsPrint.Tables(0).Rows(x).Item("alinhamentoref") = 0 Then
                            formatoReferencia.Alignment = StringAlignment.Center
                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentoref") = 1 Then
                            formatoReferencia.Alignment = StringAlignment.Far
                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentoref") = 2 Then
                            formatoReferencia.Alignment = StringAlignment.Near
                        End If
                        ' Nothing is drawn for an empty reference, although the box size is still
                        ' computed. The outline is drawn only when destacapaginaimpar is set, and
                        ' it starts False in this method.
                        If textoReferencia <> "" Then
                            If destacapaginaimpar Then Relatorio.Graphics.DrawRectangle(minhaCaneta, areaReferencia)
                            Relatorio.Graphics.DrawString(textoReferencia, FonteVlRef, pincelVlRef, areaReferencia, formatoReferencia)
                        End If
                    Case "2"
                        ' Blank rows draw a single space, so only their "linha" slot is used.
                        Relatorio.Graphics.DrawString(" ", FonteCelular, pincelDesc, coluna2areaimpressao, DrawPosY, New StringFormat())
                    Case "3"
                        ' The shared pen is replaced with the description colour, which is red
                        ' when the row is highlighted. The footer rule is drawn with minhaCaneta
                        ' too, so the last rule row's colour carries over to it.
                        minhaCaneta.Dispose()
                        minhaCaneta = New Pen(fontecordesc, 1)
                        Relatorio.Graphics.DrawLine(minhaCaneta, XMargem, DrawPosY, LarguraMargem, DrawPosY)
                    Case "4"
                        ' Image rows draw the same parameter logo at the row's column and slot,
                        ' then a caption 10 units above it. Any exception while loading or drawing
                        ' is caught and ignored, so the rest of the page still prints.
                        Try
                            Dim cls4 As New clsDados
                            Dim ms4 As System.IO.MemoryStream = Nothing
                            ms4 = cls4.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
                            If Not ms4 Is Nothing Then
                                Using imagemItem As Image = Image.FromStream(ms4)
                                    Relatorio.Graphics.DrawImage(imagemItem, coluna2areaimpressao, DrawPosY)
                                End Using
                                ms4.Dispose()
                            End If
                            DrawPosYcabeIni = dsPrint.Tables(0).Rows(x).Item("linha") - 3 - linhaInicioPagina
                            DrawPosY = DrawPosYtopo + (DrawPosYcabeIni * Chheight)
                            Relatorio.Graphics.DrawString("EXEMPLO IMAGEM", FonteExameslabel, pincelDesc, coluna2areaimpressao, DrawPosY - 10, New StringFormat())
                        Catch ex As Exception

                        End Try
                    Case "5"
                        ' Methodology rows print the method chosen on the form. A gap below zero
                        ' is clamped to 0, so there is always at least one dash of padding.
                        ' Alignment 0 adds a space between the dashes and the text.
                        nCaracteres = "Metodologia: " & cboidmetodologia.Text.Trim
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(nCaracteres)
                        If comprimentoLinha < 0 Then comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & " " & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(nCaracteres & linhasFormatada.ToString,
                                FonteExameslabel, pincelDescricao, coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat4)
                        End If
                    Case "6"

                        ' Material rows follow the methodology layout exactly, using the material
                        ' chosen on the form.
                        nCaracteres = "Material: " & cboidmaterial.Text.Trim
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(nCaracteres)
                        If comprimentoLinha < 0 Then comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & " " & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(nCaracteres & linhasFormatada.ToString,
                                FonteExameslabel, pincelDescricao, coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao,
                                currentRowBounds, drawFormat4)
                        End If
                    Case "7"
                        nCaracteres = txtnotaderodape.Text.Trim
                        ' The padding is computed from the footnote text before "#" and "|" are
                        ' turned into line feeds, so each marker counts as one character of the
                        ' field width.
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(nCaracteres)

                        Dim nCaracteres2 As String = ""
                        If comprimentoLinha < 0 Then comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next
                        ' After this replacement, the line breaks make DrawString wrap the
                        ' footnote inside its box, or spread it downward from the column point for
                        ' alignment 2.
                        nCaracteres = (nCaracteres.Replace("#", vbLf).Replace("|", vbLf))
                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & " " & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat2)
                            nCaracteres2 = linhasFormatada.ToString & " " & nCaracteres
                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat3)
                            nCaracteres2 = linhasFormatada.ToString & nCaracteres
                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(nCaracteres & linhasFormatada.ToString,
                                FonteExameslabel, pincelDescricao, coluna2areaimpressao, DrawPosY, New StringFormat)
                            nCaracteres2 = nCaracteres & linhasFormatada.ToString
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao,
                                currentRowBounds, drawFormat4)
                        End If
                    Case "8"
                        ' Exam-title rows print the exam description label with the description
                        ' font. They use the highlight brush, which is the stored description
                        ' colour unless the row is highlighted.
                        nCaracteres = lblexame.ToString.Trim
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(nCaracteres)
                        If comprimentoLinha < 0 Then comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & " " & nCaracteres,
                                fontedescricao, pincelRevelada, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                fontedescricao, pincelRevelada, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(nCaracteres & linhasFormatada.ToString,
                                fontedescricao, pincelRevelada, coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                fontedescricao, pincelRevelada,
                                currentRowBounds, drawFormat4)
                        End If
                    Case "9"
                        If grupadoFormatado = False Then
                            ' The collection date round-trips today's date string through CDate in
                            ' the current culture. The time is the midnight short time built
                            ' earlier.
                            nCaracteres = "Coleta: " & FormatDateTime(CDate(identificacaoData), DateFormat.ShortDate) & " " & identificacaoHora
                        Else 'grupado formatado
                            nCaracteres = "Coleta: " & FormatDateTime(CDate(identificacaoData), DateFormat.ShortDate) & " " & identificacaoHora
                        End If
                        comprimentoLinha = dsPrint.Tables(0).Rows(x).Item("tamanho") - Len(nCaracteres)
                        If comprimentoLinha < 0 Then comprimentoLinha = 0
                        For iQuebraLinha = 0 To comprimentoLinha
                            linhasFormatada.Append("-")
                        Next

                        If dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 0 Then
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat2 As New StringFormat()
                            drawFormat2.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & " " & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat2)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 1 Then

                            Dim currentRowBounds As New Rectangle(coluna2areaimpressao, DrawPosY, 80, 40)

                            ' Set format of string.
                            Dim drawFormat3 As New StringFormat()
                            drawFormat3.Alignment = StringAlignment.Far

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao, currentRowBounds, drawFormat3)

                        ElseIf dsPrint.Tables(0).Rows(x).Item("alinhamentodescricao") = 2 Then

                            Relatorio.Graphics.DrawString(nCaracteres & linhasFormatada.ToString,
                                FonteExameslabel, pincelDescricao, coluna2areaimpressao, DrawPosY, New StringFormat)
                        Else
                            Dim currentRowBounds As New Rectangle(0, DrawPosY, Relatorio.PageBounds.Width,
                                Relatorio.PageBounds.Height)

                            ' Set format of string.
                            Dim drawFormat4 As New StringFormat()
                            drawFormat4.Alignment = StringAlignment.Center

                            ' Draw string to screen.
                            Relatorio.Graphics.DrawString(linhasFormatada.ToString & nCaracteres,
                                FonteExameslabel, pincelDescricao,
                                currentRowBounds, drawFormat4)
                        End If
                    Case "10"
                        Dim grafico As Boolean = dsPrint.Tables(0).Rows(x).Item("grafico")

                        ' The history routine receives the row's position and the current offset.
                        ' Its return value becomes the running offset, so the lines it uses count
                        ' against the page budget.
                        DrawPosYcabeIni = historicoResultados(0, coluna2areaimpressao, DrawPosY, DrawPosYtopo, DrawPosYcabeIni, XMargem, codigoAtributo, 0, grafico, Relatorio)
                    Case "11"
                        ' The graph row draws at most once per page, because graficoImpresso is
                        ' local and starts False on each call. Later graph rows on the same page
                        ' are skipped.
                        If graficoImpresso = False Then
                            DrawPosYcabeIni = resultadoGrafico(0, coluna2areaimpressao, DrawPosY, DrawPosYtopo, DrawPosYcabeIni, XMargem, codigoAtributo, 0, True, Relatorio)
                            graficoImpresso = True
                        End If
                End Select
                ' A base font is disposed only when a styled font replaced it, which avoids
                ' disposing the same object twice. The current fonts are then disposed, except the
                ' formula font, which is kept for the next row.
                If fonteExamesBase IsNot FonteExames Then fonteExamesBase.Dispose()
                If fonteFormulaBase IsNot FonteFormula Then fonteFormulaBase.Dispose()
                If fonteLabelBase IsNot FonteExameslabel Then fonteLabelBase.Dispose()
                If fonteVlRefBase IsNot FonteVlRef Then fonteVlRefBase.Dispose()
                FonteExames.Dispose()
                FonteExameslabel.Dispose()
                FonteVlRef.Dispose()
                pincelRevelada.Dispose()
                pincelExames.Dispose()
                pincelDescricao.Dispose()
                pincelVlRef.Dispose()
                pincelDesc.Dispose()

            End If

            ' Unless chknaoincrementarlinharef is checked, extra reference lines are added to the
            ' offset. The next row recomputes its offset from "linha", so this addition only
            ' affects the next loop test and the final paging test.
            If chknaoincrementarlinharef.Checked = False Then
                DrawPosYcabeIni = DrawPosYcabeIni + (iQuebra + iInserirLinhaExame)
            End If

            x += 1
        Loop

        'NOtas de rodape proprietário
        If MsgRodape <> "" Then
            ' The owner's footer message sits 50 units above the footer rule. Printing it also
            ' adds one line to the offset used by the paging test below.
            Relatorio.Graphics.DrawString(MsgRodape, FonteNomeMedico,
                    System.Drawing.Brushes.Black,
                    XMargem,
                    AlturaMargem - 50,
                    New System.Drawing.StringFormat())
            DrawPosYcabeIni = DrawPosYcabeIni + 1
        End If

        'rodape
        Relatorio.Graphics.DrawLine(minhaCaneta, XMargem, AlturaMargem, LarguraMargem, AlturaMargem)
        ' The footer shows the current date and time with the program version on the left. The
        ' page number is placed 50 units in from the right limit.
        Relatorio.Graphics.DrawString(System.DateTime.Now.ToString & " - Jalnenex v." & vVersao,
                FonteLogradouro,
                System.Drawing.Brushes.Black, XMargem, AlturaMargem,
                            New System.Drawing.StringFormat())

        Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString,
                FonteLogradouro,
                System.Drawing.Brushes.Black, LarguraMargem - 50, AlturaMargem,
                            New System.Drawing.StringFormat())

        ' Incremented after drawing, so the next call prints the next number. It is never reset
        ' here.
        paginaAtual += 1

        ' More pages are requested only when the line counter reached the budget and at least
        ' one row was not reached.
        If DrawPosYcabeIni >= QtdlinhaporPagina And x <= qtdRegistros - 1 Then
            Relatorio.HasMorePages = True
            ' The next call resumes at the first row this page did not reach, and rebases its
            ' offsets on that row's "linha".
            registroAtualPrint = x
        Else
            Relatorio.HasMorePages = False
            ' Resetting to 0 lets the next print or preview job start again at the first row.
            registroAtualPrint = 0
        End If

    End Sub
End Class
