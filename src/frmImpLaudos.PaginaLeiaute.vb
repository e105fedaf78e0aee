' Draws one printed page of a lab report (laudo) each time the print document raises its page
' event. It first gathers laboratory, order, patient, requester and plan data through the record
' classes' Buscar lookups. It then paints the configurable header and identification block, walks
' the layout properties of the current laudo row by row, and ends the page with footer text,
' signatures, a closing rule and a timestamp. Paging depends on state kept between calls:
' registroAtualLaudo picks the laudo in dslaudo, and the Static registroAtualPropriedades marks
' where a continued page resumes. TrocarFonte lets the row loop rebuild fonts many times while
' disposing each font it replaces.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports BarCode
Imports Npgsql
Imports MySql.Data.MySqlClient
Imports System.Environment
Imports ClosedXML.Excel

Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Print-page handler that draws the current laudo (registroAtualLaudo) on one page: header,
    ''' patient block, result lines, signatures and footer. Result lines that do not fit go on to
    ''' the next page; once none is left the call uses up the laudo and then decides whether
    ''' another page follows.
    ''' </summary>
    Private Sub rptLaudoLeiaute(ByVal sender As Object, ByVal Relatorio As PrintPageEventArgs)
        ' Stays at its initial value unless the exam laudo's tipoleiaute is 0, 1 or 2. It is
        ' passed to Pesquisar2 to select the layout rows, and to the history and chart routines.
        Dim vnomeleiaute As String = ""
        ' The page frame is the margin box pushed outward: 60 above the top margin, 50 past the
        ' right margin and 60 below the bottom margin. With margins 50/100/800/1050 the frame runs
        ' from (50, 40) to (850, 1110). vCoordY2 anchors the footer, signatures and closing rule.
        Dim vCoordX1 As Single = vMargemEsquerda
        Dim vCoordY1 As Single = vMargemTopo - 60
        Dim vCoordX2 As Single = vMargemDireita + 50
        Dim vCoordY2 As Single = vMargemInferior + 60

        Dim vFonteExame As Font
        Dim vFonteMedico As Font
        Dim vFonteDadosPaciente As Font
        Dim vFonteTitulo As Font
        Dim vFonteTexto As Font
        Dim vFonteTextoRodape As Font
        Dim vFonteDado As Font
        Dim vFontePropriedadeExame As Font
        Dim vFonteReferencia As Font
        ' vCaneta draws the rule under the identification block. vCanetaNoFill draws TAG 3 rules
        ' and the bottom rule. Both are disposed after the row loop.
        Dim vCaneta As New Pen(Color.Black, 1)
        Dim vCanetaNoFill As New Pen(Color.LightGray, 0.5)
        ' Placeholder only. The real per-page row limit is computed from the margin height once
        ' the identification block is drawn.
        Dim vLinhasMaximaPagina As Integer = 1
        Dim vLinha As Integer = 3
        ' Y position, in page units, of the row being drawn. After the loop it becomes the Y of
        ' the footer block.
        Dim vComecaImprimirResultadoNaLinha As Integer = 0
        Dim vNomeFonte As String = "Verdana"
        Dim vNomeFonteWin As String = "Arial"
        Dim vFonteDescricao As Font
        Dim vFontePropriedadeExameAtual As Font
        ' Local to this call, so the TAG 11 chart guard limits the chart to one per page, not one
        ' per laudo.
        Dim vJaImprimiuGrafico As Boolean = False

        ' Model 1 switches every text face to a monospaced font and uses a darker gray, width 1,
        ' for the light pen. The Dispose calls release the pens created in their declarations
        ' before they are replaced.
        If vModelo = 1 Then
            vNomeFonte = "Courier New"
            vNomeFonteWin = "Courier New"
            vCaneta.Dispose()
            vCaneta = New Pen(Color.Black, 1)
            vCanetaNoFill.Dispose()
            vCanetaNoFill = New Pen(Color.Gray, 1)
        End If

        ' These base fonts are created per call. The ones later passed to TrocarFonte
        ' (description, reference, text) are disposed when the loop replaces them.
        vFonteReferencia = New Font(vNomeFonte, 10)
        vFonteMedico = New Font(vNomeFonteWin, 10, FontStyle.Bold)
        vFonteExame = New Font(vNomeFonteWin, 12, FontStyle.Bold)
        vFonteDadosPaciente = New Font(vNomeFonte, 6)
        vFonteTexto = New Font(vNomeFonte, 10)
        vFonteTextoRodape = New Font(vNomeFonte, 8)
        vFontePropriedadeExame = New Font(vNomeFonte, 6)
        vFonteTitulo = New Font(vNomeFonte, 10, FontStyle.Bold)
        vFonteDescricao = New Font(vNomeFonte, 10)
        vFontePropriedadeExameAtual = New Font(vNomeFonte, 10)

        vFonteReferencia = New Font(vNomeFonte, 10)

        ' Line height of the 10-point body font on this printer Graphics. It is the unit that
        ' turns a layout row into a Y position (Y = vColunaLaudo + row × vAltura). Being Object,
        ' arithmetic on it is late bound.
        Dim vAltura As Object = vFonteTexto.GetHeight(Relatorio.Graphics)

        Dim vPaciente As String = ""
        Dim vIdade As String = ""
        Dim vIdadeNumero As Integer = 0
        Dim vdtnasc As String = ""
        Dim vAtendimento As String = ""
        Dim vSexo As String = ""
        Dim vGenero As Integer = 2
        Dim vRequisitante As String = ""
        Dim vData As String = ""
        Dim vExame As String = ""
        Dim vMaterial As String = ""
        Dim vConvenio As String = ""
        Dim vPlano As String = ""
        Dim vDataColeta As String = ""
        Dim vHorarioColeta As String = ""
        Dim vNomeBio As String = ""
        Dim vCNS As String = ""
        Dim vRegistroBio As String = ""
        Dim vMsgLaudo As String = ""
        Dim continuaagrupar As Boolean = False
        Dim vTextoRodape As String = ""

        ' Initial value from the form label; CInt throws if the label is not numeric. Inside the
        ' loop it is reloaded from the current laudo row on each pass.
        Dim vIdPedidoExameLaudo As Integer = CInt(lblidpedidoexamelaudo.Text)
        Dim vIdExameLaudoPropriedade As Integer = 0

        Dim vMetodologia As String = ""
        Dim vRgPaciente As String = ""
        Dim vmatriculaConvenio As String = ""
        Dim vCPF As String = ""
        Dim vcelular As String = ""

        ' sb collects the release line ("Liberação: …"). It stays empty unless the laudo has a
        ' release date after 1900, and the footer draws it only when it is not empty.
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()

        sb.Append("")
        Dim vnumeroquarto As String = ""
        Dim vlocalizacaopaciente As String = ""
        Dim vProtocolo As String = ""

        Dim vNomeLab As String = ""
        Dim vNomefantasia As String = ""
        Dim vEndLab As String = ""
        Dim vtelefoneLab As String = ""
        Dim vsiteLab As String = ""
        Dim vCNES As String = ""
        Dim vRegistroLab As String = ""
        Dim vNumRegistroLab As String = ""
        Dim vUfConselhoLab As String = ""
        Dim vEndlogradouroLab As String = ""
        Dim vEndbairroLab As String = ""
        Dim vEndCepLab As String = ""
        Dim vEndPontoRLab As String = ""
        Dim vemailLab As String = ""
        Dim vagruparEnderecoLab As Boolean = True
        ' Being Static, the value survives between page events on the same form instance. It is
        ' set back to 0 only after every property of a laudo has been drawn.
        Static registroAtualPropriedades As Integer = 0
        Dim vTextoImprimir As String
        Dim vcolunareferencia As Integer
        Dim vTextoDadoImpresso As String
        Dim vEspacoLinha As Integer
        Dim sbEspacos As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim I As Integer
        Dim vTextoDescricao As String = ""
        Dim vTamanhofonteDadocaracter As Integer = 10
        Dim vexamepermiteagrupar As Boolean = False
        Dim vNomeTecnico As String = ""
        Dim vRegistroTecnico As String = ""
        Dim vCNSTecnico As String = ""
        Dim vCNAE As String = ""
        Dim vColunaX As Integer = 0

        ' Offsets and size for the signature image, defaulting to no offset and 130 × 130. They
        ' are replaced by the releasing professional's stored values only when that professional
        ' has a signature file.
        Dim vTextoRodapeBlobposi As Integer = 0
        Dim vTextoRodapeBlobsqldiff As Integer = 0
        Dim vtextoRodapeBlobtamanho As Integer = 130
        Dim vTextoRodapeBloblargura As Integer = 130

        Dim vusaparametrointituicao As Boolean = False
        Dim vInstituicao As Integer = 0
        ' Set to True once the footer and signature block has been drawn. This block sits inside
        ' the row loop, so the flag makes it run once per page.
        Dim vMsgRodape As Boolean = False


        ' Parameter row 1 holds the laboratory identity and print settings. Every header value
        ' below comes from it unless the institution override further down replaces it.
        Dim vParametros As New clnParametros
        vParametros.Buscar("idparametro", 1)
        vCNES = vParametros.cnes
        vusaparametrointituicao = vParametros.usarcabinstituicoes
        vUfConselhoLab = vParametros.ufconselho
        vRtRodape = vParametros.rtrodape
        vtelefoneLab = ""
        ' A phone is used only when it differs from the blank mask literal. A filled mobile is
        ' appended after a slash, giving for example "(11) 1234-5678/(11) 91234-5678", or it
        ' stands alone when there is no landline.
        If vParametros.telefone <> "(  )     -" Then
            vtelefoneLab = vParametros.telefone
        End If
        If vParametros.celular <> "(  )      -" Then
            If vtelefoneLab <> "" Then
                vtelefoneLab = vtelefoneLab & "/" & vParametros.celular
            Else
                vtelefoneLab = vParametros.celular
            End If
        End If
        vNumRegistroLab = vParametros.numeroconselho
        vsiteLab = vParametros.siteweb
        vCNAE = vParametros.cnae
        vNascimento = vParametros.nascimento
        vimpnomeabaixologo = vParametros.impnomeabaixologo
        vNomeLab = vParametros.nomerazao
        vNomefantasia = vParametros.nomefantasia
        vagruparEnderecoLab = vParametros.agruparendereco
        vEndLab = vParametros.endereco
        ' These pieces serve the ungrouped address layout. For example, logradouro "Rua A" and
        ' numero "10" give "Rua A, 10", and bairro/municipio/uf give "Centro - Cidade/UF".
        vEndlogradouroLab = vParametros.logradouro & ", " & vParametros.numero
        vEndbairroLab = vParametros.bairro & " - " & vParametros.municipio & "/" & vParametros.uf
        vEndCepLab = "CEP: " & vParametros.cep
        vEndPontoRLab = vParametros.pontoreferencia
        vemailLab = vParametros.emailprincipal

        Dim vcnpjLaboratorio As String = ""
        ' The CNPJ line exists only when a CNPJ is stored. MascaraCpfCnpj formats it as a company
        ' ("J") number.
        If vParametros.cnpj <> "" Then
            vcnpjLaboratorio = "CNPJ: " & MascaraCpfCnpj(vParametros.cnpj, "J")
        End If
        ' Each header item has its own stored font size. The CNPJ size falls back to 9 when stored
        ' as 0.
        Dim vfonteNomefantasia As Object = New Font(vNomeFonte, vParametros.tamfontfantasia)
        Dim vfonteendereco As Object = New Font(vNomeFonte, vParametros.tamfontendereco)
        Dim vfontetelefone As Object = New Font(vNomeFonte, vParametros.tamfonttelefone)
        Dim vfonteRt As Object = New Font(vNomeFonte, vParametros.tamfontrt)
        Dim vfontenumreg As Object = New Font(vNomeFonte, vParametros.tamfontnumreg)
        Dim vfonteidentificacao As Object = New Font(vNomeFonte, vParametros.tamfontidentificacao)
        Dim vfontelogradouro As Object = New Font(vNomeFonte, vParametros.tamfontlogradouro)
        Dim vfontebairrocidadeuf As Object = New Font(vNomeFonte, vParametros.tamfontbairrocidadeuf)
        Dim vfontecep As Object = New Font(vNomeFonte, vParametros.tamfontcep)
        Dim vfontepontoref As Object = New Font(vNomeFonte, vParametros.tamfontpontoref)
        Dim vfontesite As Object = New Font(vNomeFonte, vParametros.tamfontsite)
        Dim vfontemail As Object = New Font(vNomeFonte, vParametros.tamfontemail)
        Dim vfontecnpj As Object = New Font(vNomeFonte, IIf(vParametros.tamfontecnpj = 0, 9, vParametros.tamfontecnpj))
        ' Signature and footer font size defaults to 6. A stored size is accepted only when it is
        ' not DBNull and is at least 5.
        Dim vtamanho_assinatura As Integer = 6
        If Not IsDBNull(vParametros.tamfontassinatura) Then
            If vParametros.tamfontassinatura >= 5 Then
                vtamanho_assinatura = vParametros.tamfontassinatura
            End If
        End If
        Dim vfonte_assinatura As New Font(vNomeFonte, vtamanho_assinatura)

        ' Free footer text drawn once per page above the signatures, when not empty.
        vTextoRodape = vParametros.msgrodapelaudos

        ' The technical responsible feeds the header RT line and the optional RT footer lines. The
        ' CNS text carries a leading space so it can be appended straight after the registration.
        If Not IsDBNull(vParametros.idfuncionariort) Then
            Dim objFunc As New clnFuncionarios
            objFunc.Buscar("idfuncionario", vParametros.idfuncionariort)
            If objFunc.NumRegistros = 1 Then
                vNomeTecnico = objFunc.nome
                vRegistroTecnico = objFunc.registrocompleto
                If Not IsDBNull(objFunc.cns) Then
                    If objFunc.cns <> "" Then
                        vCNSTecnico = " CNS: " & objFunc.cns
                    End If
                End If
            End If
            objFunc = Nothing

        End If

        ' The council sigla prefixes the laboratory registration number. The institution override
        ' below may look up a different council.
        Dim objConselho As New clnConselhos
        objConselho.Buscar("idconselho", vParametros.idconselho)
        If objConselho.NumRegistros = 1 Then

            vRegistroLab = objConselho.sigla
        End If

        Dim objPedidos As New clnPedidos
        ' The order comes from the first row of dspedidosexames. Patient, requester, plan and
        ' institution on this page all derive from that one order.
        objPedidos.Buscar("idpedido", dspedidosexames.Tables(0).Rows(0).Item("idpedido"))
        vIdade = ""
        ' When the order is missing, the code shows "NÃO ENC.". That value is not numeric, so the
        ' IsNumeric guards on TAG 10 and TAG 11 skip history and chart output.
        If objPedidos.NumRegistros = 1 Then
            vAtendimento = objPedidos.idpedido
            vData = objPedidos.data
            If Not IsDBNull(objPedidos.idadestr) Then
                vIdade = objPedidos.idadestr
            End If
            vnumeroquarto = objPedidos.numeroquarto
            vlocalizacaopaciente = objPedidos.localizacaopaciente
            vProtocolo = IIf(Not IsDBNull(objPedidos.protocolo), objPedidos.protocolo, "")
            vInstituicao = objPedidos.idinstituicao

        Else
            vAtendimento = "NÃO ENC."
            vData = ""
        End If


        ' Institution override: when parameters enable institution headers and the order has an
        ' institution, its name, address, e-mail, CNPJ, council, CNES and phones replace the
        ' laboratory's. The reference point and CNAE are cleared.
        If (vusaparametrointituicao = True And vInstituicao > 0) Then
            Dim objInstituicoes As New clnInstituicoes
            objInstituicoes.Buscar("idinstituicao", vInstituicao)
            If objInstituicoes.NumRegistros = 1 Then
                vNomeLab = objInstituicoes.razaosocial
                vNomefantasia = objInstituicoes.razaosocial
                vEndLab = objInstituicoes.endereco
                vEndlogradouroLab = objInstituicoes.logradouro & ", " & objInstituicoes.numero
                vEndbairroLab = objInstituicoes.bairro & " - " & objInstituicoes.municipio & "/" & objInstituicoes.uf
                vEndCepLab = "CEP: " & objInstituicoes.cep
                vEndPontoRLab = ""
                vemailLab = objInstituicoes.email

                vcnpjLaboratorio = ""
                If objInstituicoes.cnpj <> "" Then
                    vcnpjLaboratorio = "CNPJ: " & MascaraCpfCnpj(objInstituicoes.cnpj, "J")
                End If

                vNumRegistroLab = objInstituicoes.numeroconselho
                vUfConselhoLab = objInstituicoes.ufconselho

                If objInstituicoes.idconselho > 0 Then
                    objConselho.Buscar("idconselho", objInstituicoes.idconselho)
                    If objConselho.NumRegistros = 1 Then

                        vRegistroLab = objConselho.sigla
                    End If
                Else
                    ' With no council on the institution, the registration line position is zeroed
                    ' so the header skips it. These position variables are not locals of this
                    ' method.
                    vColunaRegistro = 0
                    vLinhaRegistro = 0
                End If

                vCNES = objInstituicoes.cnes
                vCNAE = ""
                ' Zeroing the RT position makes both RT header branches skip the RT line while the
                ' override is in force.
                vColunaRt = 0
                vLinhaRt = 0
                vtelefoneLab = ""
                If objInstituicoes.telefonefixo <> "(  )     -" Then
                    vtelefoneLab = objInstituicoes.telefonefixo
                End If
                If objInstituicoes.telefonecelular <> "(  )      -" Then
                    If vtelefoneLab <> "" Then
                        vtelefoneLab = vtelefoneLab & "/" & objInstituicoes.telefonecelular
                    Else
                        vtelefoneLab = objInstituicoes.telefonecelular
                    End If
                End If
            End If
            objInstituicoes = Nothing
        End If


        Dim objPaciente As New clnClientes
        Dim foto As MemoryStream = Nothing
        ' The patient record is keyed by the order's idcliente. Its idcliente is later passed to
        ' the out-of-range check, history and chart.
        objPaciente.Buscar("idcliente", objPedidos.idcliente)
        vdtnasc = ""

        ' Read once before the record check and again inside it. When no patient is found, this
        ' first read is what the veterinary block uses.
        Dim vEhVeterinario As Boolean = objPaciente.vet
        Dim vNomeEspecie As String = ""
        Dim vIdEspecie As Integer = 0
        Dim vNomeRaca As String = ""
        Dim vNomeResp As String = ""
        vmatriculaConvenio = ""
        If objPaciente.NumRegistros = 1 Then
            vPaciente = objPaciente.nome
            ' The order's age string has priority; the patient's age string is used only when the
            ' order gave none.
            If vIdade = "" Then
                vIdade = objPaciente.idadestr
            End If
            vSexo = objPaciente.sexostr
            ' The numeric age and the sex code drive the reference value and chart lookups.
            ' vGenero keeps its default of 2 when the patient is not found.
            vIdadeNumero = objPaciente.idadeint
            vGenero = objPaciente.sexo
            vRgPaciente = objPaciente.rg
            If Not IsDBNull(objPaciente.matriculaconvenio) Then
                vmatriculaConvenio = objPaciente.matriculaconvenio
            End If
            If Not IsDBNull(objPaciente.cpf) Then
                vCPF = objPaciente.cpf
            End If
            If Not IsDBNull(objPaciente.telefonecelular) Then
                vcelular = objPaciente.telefonecelular
            End If
            If Not IsDBNull(objPaciente.datanascimento) Then
                vdtnasc = "Nasc.: " & FormatDateTime(objPaciente.datanascimento, DateFormat.ShortDate)
            End If
            ' The patient photo is loaded only when the header is set to show photos and a photo
            ' file name is recorded.
            If vMostraFotoCabecalho = True Then
                If objPaciente.arquivofoto <> "" Then
                    Dim myinst As New clsDados

                    foto = myinst.retornaBlobDeArquivoMyEmStream("tbclientes", "idcliente", objPaciente.idcliente, "foto", "")

                End If
            End If
            vEhVeterinario = objPaciente.vet
            ' The species id is passed to BuscarValorDeReferencia and resultadoGrafico, so
            ' veterinary reference ranges can differ by species. It stays 0 for non-veterinary
            ' patients.
            If vEhVeterinario = True And Not IsDBNull(objPaciente.idespecie) Then
                Dim objespecie As New clnEspecie
                objespecie.Buscar("idespecie", objPaciente.idespecie)
                If objespecie.NumRegistros = 1 Then
                    vNomeEspecie = objespecie.descricao
                    vIdEspecie = objespecie.idespecie
                End If
            End If

            If vEhVeterinario = True And Not IsDBNull(objPaciente.idraca) Then
                Dim objRaca As New clnRacas
                objRaca.Buscar("idraca", objPaciente.idraca)
                If objRaca.NumRegistros = 1 Then
                    vNomeRaca = objRaca.descricao
                End If
            End If
            ' The responsible person's name appears only in the veterinary row.
            vNomeResp = IIf(Not IsDBNull(objPaciente.nomeresponsavel), objPaciente.nomeresponsavel, "")

        Else
            vPaciente = "NÃO ENCONTRADO"
        End If

        Dim objRequisitantes As New clnRequisitantes
        objRequisitantes.Buscar("idrequisitante", objPedidos.idrequisitante)
        If objRequisitantes.NumRegistros = 1 Then
            vRequisitante = objRequisitantes.nome
            ' The council number is appended unless it is "0", followed by "/UF" when a UF is
            ' stored. For example: "name 1234/SP".
            If Not IsDBNull(objRequisitantes.numeronoconselho) Then
                If objRequisitantes.numeronoconselho <> "0" Then
                    vRequisitante = vRequisitante & " " & objRequisitantes.numeronoconselho & IIf(Not IsDBNull(objRequisitantes.ufconselhodeclasse), "/" & objRequisitantes.ufconselhodeclasse, "")
                End If
            End If
        Else
            vRequisitante = "NÃO ENCONTRADO"
        End If

        ' Any order institution is appended to the requester as " - razão social". This happens
        ' whether or not institution headers are enabled.
        If objPedidos.idinstituicao <> 0 Then
            Dim objInstit As New clnInstituicoes
            objInstit.Buscar("idinstituicao", objPedidos.idinstituicao)
            If objInstit.NumRegistros = 1 Then
                vRequisitante = vRequisitante & " - " & objInstit.razaosocial
            End If
            objInstit = Nothing
        End If
        Dim objConvenio As New clnConvenios
        objConvenio.Buscar("idconvenio", objPedidos.idconvenio)
        If objConvenio.NumRegistros = 1 Then
            vConvenio = objConvenio.nome
        Else
            vConvenio = "NÃO ENCONTRADO"
        End If

        Dim objConvenioPlano As New clnConvenioplanos
        objConvenioPlano.Buscar("idconvenioplano", objPedidos.idconvenioplano)
        If objConvenioPlano.NumRegistros = 1 Then
            vPlano = objConvenioPlano.descricao
        Else
            vPlano = "NÃO ENCONTRADO"
        End If

        ' vColunaLinha tracks the lowest row used by the identification fields. Despite its name,
        ' vColunaLaudo is a Y coordinate: the top of the result area.
        Dim vColunaLinha As Integer = 0
        Dim vColunaLaudo As Integer = CInt(vCoordY1)
        ' The header is drawn when header printing is on or the e-mail option is checked, so an
        ' e-mailed copy carries the header even when paper printing omits it.
        If vusarcabelcalho = True Or chkEmail.Checked Then
            'Inicio cabeçalho
            Dim objParametro As New clnParametros
            Dim arquivoLogo As MemoryStream = Nothing

            objParametro.Buscar("idparametro", 1)
            If objParametro.NumRegistros = 1 Then
                If objParametro.arquivofoto <> "" Then
                    Dim myinst As New clsDados

                    ' The laboratory logo is read from parameter row 1. The institution logo below
                    ' replaces it when the institution override applies and a logo file is
                    ' recorded.
                    arquivoLogo = myinst.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")

                End If
            End If
            objParametro = Nothing

            If vusaparametrointituicao = True And vInstituicao > 0 Then
                Dim objInstituicoes As New clnInstituicoes
                objInstituicoes.Buscar("idinstituicao", vInstituicao)
                If objInstituicoes.NumRegistros = 1 Then
                    If objInstituicoes.arquivofoto <> "" Then
                        Dim myinst As New clsDados

                        arquivoLogo = myinst.retornaBlobDeArquivoMyEmStream("tbinstituicoes", "idinstituicao", vInstituicao, "logo", "")

                    End If
                End If
                objInstituicoes = Nothing
            End If
            Dim vAlturaLogo As Decimal = 0
            If Not arquivoLogo Is Nothing Then
                ' vAlturaLogo is the logo's pixel height divided by 2.54 and serves as the Y for
                ' the name under the logo. A 254-pixel logo puts the name at Y = 100.
                Using vImagemLogo As Image = Image.FromStream(arquivoLogo)
                    Relatorio.Graphics.DrawImage(vImagemLogo, vCoordX1 + CInt(vColunaLogo), CInt(vLinhaLogo))
                    vAlturaLogo = vImagemLogo.Height / 2.54#
                End Using
                arquivoLogo.Dispose()
            End If
            If vimpnomeabaixologo = True Then
                Relatorio.Graphics.DrawString(vNomeLab, vFonteTexto, Brushes.Black, vCoordX1 + CInt(vColunaLogo), vAlturaLogo, New StringFormat)
            End If
            If vImpFantasia = True Then
                ' Each header item has a configured column and row. It is drawn only when their
                ' sum is positive, so a 0,0 position hides the item.
                If vColunaFantasia + vLinhaFantasia > 0 Then
                    Relatorio.Graphics.DrawString(vNomefantasia, vfonteNomefantasia, Brushes.Black, vCoordX1 + vColunaFantasia, vLinhaFantasia, New StringFormat)
                End If
            End If
            ' The grouped layout prints one full address string. Otherwise logradouro,
            ' bairro-city/UF and CEP each have their own font and position.
            If vagruparEnderecoLab = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    If vColunaEndereco + vLinhaEndereco > 0 Then
                        Relatorio.Graphics.DrawString(vEndLab, vfonteendereco, Brushes.Black, vCoordX1 + vColunaEndereco, vLinhaEndereco, New StringFormat)
                    End If
                End If
            Else
                If vLinhalogradouro + vColunalogradouro > 0 Then
                    Relatorio.Graphics.DrawString(vEndlogradouroLab, vfontelogradouro, Brushes.Black, vCoordX1 + vColunalogradouro, vLinhalogradouro, New StringFormat)
                End If
                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then
                    Relatorio.Graphics.DrawString(vEndbairroLab, vfontebairrocidadeuf, Brushes.Black, vCoordX1 + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat)
                End If
                If vLinhacep + vColunacep > 0 Then
                    Relatorio.Graphics.DrawString(vEndCepLab, vfontecep, Brushes.Black, vCoordX1 + vColunacep, vLinhacep, New StringFormat)
                End If

            End If
            If vLinhapontoref + vColunapontoref > 0 Then
                Relatorio.Graphics.DrawString(vEndPontoRLab, vfontepontoref, Brushes.Black, vCoordX1 + vColunapontoref, vLinhapontoref, New StringFormat)
            End If
            If vLinhasite + vColunasite > 0 Then
                Relatorio.Graphics.DrawString(vsiteLab, vfontesite, Brushes.Black, vCoordX1 + vColunasite, vLinhasite, New StringFormat)
            End If
            If vLinhaemail + vColunaemail > 0 Then
                Relatorio.Graphics.DrawString(vemailLab, vfontemail, Brushes.Black, vCoordX1 + vColunaemail, vLinhaemail, New StringFormat)
            End If
            If vLinhacnpj + vColunacnpj > 0 Then
                Relatorio.Graphics.DrawString(vcnpjLaboratorio, vfontecnpj, Brushes.Black, vCoordX1 + vColunacnpj, vLinhacnpj, New StringFormat)
            End If
            ' RT line text, for example "RT: name Registro: 12345 CNS: 999". The CNS part is
            ' present only when the technician has one.
            Dim vrtlaboratorio As String = "RT: " & vNomeTecnico & " Registro: " & vRegistroTecnico & vCNSTecnico

            If vagruparEnderecoLab = True Then
                ' In the grouped layout, phone, RT and registration sit 1, 2 and 3 line heights
                ' below their configured rows. With vAltura 16 and a phone row of 80, the phone
                ' prints at 96. The phone needs a positioned address and a non-empty number.
                If vColunaEndereco + vLinhaEndereco > 0 And vtelefoneLab <> "" Then
                    Relatorio.Graphics.DrawString("Telefone: " & vtelefoneLab & " ", vfontetelefone, Brushes.Black, vCoordX1 + vColunaTelefone, vLinhaTelefone + (1 * vAltura), New StringFormat)
                End If

                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString(vrtlaboratorio, vfonteRt, Brushes.Black, vCoordX1 + vColunaRt, vLinhaRt + (2 * vAltura), New StringFormat)
                End If
                If vColunaRegistro + vLinhaRegistro > 0 Then
                    ' CNES is added only when not empty. CNAE is left out when it equals
                    ' "0000000".
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & vRegistroLab & " " & vNumRegistroLab & IIf(vCNES <> "", " CNES Nº " & vCNES & " ", " ") & IIf(vCNAE <> "0000000", " CNAE Nº " & vCNAE, ""), vfontenumreg, Brushes.Black, vCoordX1 + vColunaRegistro, vLinhaRegistro + (3 * vAltura), New StringFormat)
                End If

            Else
                ' The ungrouped layout draws phone, RT and registration exactly at their
                ' configured rows, without line offsets.
                If vLinhaTelefone + vColunaTelefone > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " & vtelefoneLab & " ", vfontetelefone, Brushes.Black, vCoordX1 + vColunaTelefone, vLinhaTelefone, New StringFormat)
                End If

                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString(vrtlaboratorio, vfonteRt, Brushes.Black, vCoordX1 + vColunaRt, vLinhaRt, New StringFormat)
                End If
                If vColunaRegistro + vLinhaRegistro > 0 Then
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & vRegistroLab & " " & vNumRegistroLab & IIf(vCNES <> "", " CNES Nº " & vCNES & " ", " ") & IIf(vCNAE <> "0000000", " CNAE Nº " & vCNAE, ""), vfontenumreg, Brushes.Black, vCoordX1 + vColunaRegistro, vLinhaRegistro, New StringFormat)
                End If
            End If

            vColunaLaudo = CInt(vColunaLaudo + vAltura)
            vColunaLaudo = vColunaLaudo + 70

            'Fim cabeçalho
        End If

        Dim vLabelPaciente As String = ""
        Dim vLabelCodigoPaciente As String = ""
        Dim vLabelRequisitante As String = ""
        Dim vLabelData As String = ""
        Dim vLabelProtocolo As String = ""
        Dim vLabelIdade As String = ""
        Dim vLabelConvenio As String = ""
        Dim vLabelPlano As String = ""
        Dim vLabelSexo As String = ""
        Dim vLabelRG As String = ""
        Dim vLabelMatricula As String = ""
        Dim vLabelLocalizacaopaciente As String = ""
        Dim vLabelnumeroquarto As String = ""
        Dim vLabelCPF As String = ""
        Dim vLabelcelular As String = ""

        ' Captions are empty unless their option flag is on. Values then print without a caption.
        ' Veterinary patients get "Animal:" instead of "Paciente: ".
        If vRotuloPaciente = True Then vLabelPaciente = IIf(vEhVeterinario = False, "Paciente: ", "Animal:")
        If vRotuloCodigo = True Then vLabelCodigoPaciente = "Código: "
        If vRotuloMedico = True Then vLabelRequisitante = "Dr(a). : "
        If vRotuloData = True Then vLabelData = "Data: "
        If vRotuloProtocolo = True Then vLabelProtocolo = "Protocolo: "
        If vRotuloConvenio = True Then vLabelConvenio = "Convênio: "
        If vRotuloPlano = True Then vLabelPlano = "Plano: "
        If vRotuloRG = True Then vLabelRG = "RG/Identidade: "
        If vRotuloMatricula = True Then vLabelMatricula = "Matrícula: "
        If vRotuloLocalizacaopaciente = True Then vLabelLocalizacaopaciente = "Localização paciente: "
        If vRotulonumeroquarto = True Then vLabelnumeroquarto = "Nº Quarto/Enfermaria: "
        If vRotuloCPF = True Then vLabelCPF = "CPF: "
        If vRotuloCelular = True Then vLabelcelular = "Celular: "

        Dim vcolunafotoquarto As Integer = 0
        ' With the header photo on, several fields (age, code, sex, date, protocol, plan) shift 90
        ' units left to make room.
        If vMostraFotoCabecalho = True Then
            vcolunafotoquarto = 90
        End If

        If vMostraFotoCabecalho = True Then
            If Not foto Is Nothing Then
                ' The photo is drawn 80 × 80 at 30 units right of the date column, on the patient
                ' row.
                Relatorio.Graphics.DrawImage(Image.FromStream(foto), CInt(vColunaData + 30), CInt(vLinhaPaciente), 80, 80)

            End If


        End If

        If vColunaPaciente + vLinhaPaciente > 0 Then
            ' The name is cut to its first 55 characters by Mid.
            Relatorio.Graphics.DrawString(vLabelPaciente & Mid(vPaciente, 1, 55), vfonteidentificacao, Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat)
        End If
        ' For patient, code, requester, sex, date, protocol, plan, convenio, RG, matrícula, CPF
        ' and mobile, the lowest-row tracker is raised even when the field is hidden by a 0,0
        ' position. Age, location and room raise it only when drawn.
        If vLinhaPaciente > vColunaLinha Then
            vColunaLinha = CInt(vLinhaPaciente)

        End If
        If vColunaIdade + vLinhaIdade > 0 Then
            ' vNascimento chooses between the birth date text and the age text in the same slot.
            If vNascimento = True Then
                Relatorio.Graphics.DrawString(vdtnasc, vfonteidentificacao, Brushes.Black, CSng(vColunaIdade - vcolunafotoquarto), vLinhaIdade, New StringFormat)
            Else
                Relatorio.Graphics.DrawString(vIdade, vfonteidentificacao, Brushes.Black, CSng(vColunaIdade - vcolunafotoquarto), vLinhaIdade, New StringFormat)
            End If
            If vLinhaIdade > vColunaLinha Then
                vColunaLinha = CInt(vLinhaIdade)
            End If
        End If
        If vColunaCodigo + vLinhaCodigo > 0 Then
            Relatorio.Graphics.DrawString(vLabelCodigoPaciente & vAtendimento, vfonteidentificacao, Brushes.Black, CSng(vColunaCodigo - vcolunafotoquarto), vLinhaCodigo, New StringFormat)
        End If
        If vLinhaCodigo > vColunaLinha Then
            vColunaLinha = CInt(vLinhaCodigo)
        End If
        If vColunaMedico + vLinhaMedico > 0 Then
            Relatorio.Graphics.DrawString(vLabelRequisitante & vRequisitante, vfonteidentificacao, Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat)
        End If
        If vLinhaMedico > vColunaLinha Then
            vColunaLinha = CInt(vLinhaMedico)
        End If

        If vColunaSexo + vLinhaSexo > 0 Then
            Relatorio.Graphics.DrawString(vSexo, vfonteidentificacao, Brushes.Black, CSng(vColunaSexo - vcolunafotoquarto), vLinhaSexo, New StringFormat)
        End If
        If vLinhaSexo > vColunaLinha Then
            vColunaLinha = CInt(vLinhaSexo)
        End If

        If vColunaData + vLinhaData > 0 Then
            Relatorio.Graphics.DrawString(vLabelData & vData, vfonteidentificacao, Brushes.Black, CSng(vColunaData - vcolunafotoquarto), vLinhaData, New StringFormat)
        End If
        If vLinhaData > vColunaLinha Then
            vColunaLinha = CInt(vLinhaData)
        End If
        If vColunaProtocolo + vLinhaProtocolo > 0 Then
            Relatorio.Graphics.DrawString(vLabelProtocolo & vProtocolo, vfonteidentificacao, Brushes.Black, CSng(vColunaProtocolo - vcolunafotoquarto), vLinhaProtocolo, New StringFormat)
        End If
        If vLinhaProtocolo > vColunaLinha Then
            vColunaLinha = CInt(vLinhaProtocolo)
        End If
        If vColunaConvenio + vLinhaConvenio > 0 Then
            Relatorio.Graphics.DrawString(vLabelConvenio & vConvenio, vfonteidentificacao, Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat)
        End If
        If vLinhaConvenio > vColunaLinha Then
            vColunaLinha = CInt(vLinhaConvenio)
        End If
        If vColunaPlano + vLinhaPlano > 0 Then
            Relatorio.Graphics.DrawString(vLabelPlano & vPlano, vfonteidentificacao, Brushes.Black, CSng(vColunaPlano - vcolunafotoquarto), vLinhaPlano, New StringFormat)
        End If
        If vLinhaPlano > vColunaLinha Then
            vColunaLinha = CInt(vLinhaPlano)
        End If
        If vRgPaciente <> "" Then
            If vColunaRG + vLinhaRG > 0 Then
                Relatorio.Graphics.DrawString(vLabelRG & vRgPaciente, vfonteidentificacao, Brushes.Black, vColunaRG, vLinhaRG, New StringFormat)
            End If
            If vLinhaRG > vColunaLinha Then
                vColunaLinha = CInt(vLinhaRG)
            End If
        End If

        If vmatriculaConvenio <> "" Then
            If vColunaMatricula + vLinhaMatricula > 0 Then
                Relatorio.Graphics.DrawString(vLabelMatricula & vmatriculaConvenio, vfonteidentificacao, Brushes.Black, vColunaMatricula, vLinhaMatricula, New StringFormat)
            End If
            If vLinhaMatricula > vColunaLinha Then
                vColunaLinha = CInt(vLinhaMatricula)
            End If
        End If

        If vlocalizacaopaciente <> "" Then
            If vLinhaLocalizacaopaciente + vColunaLocalizacaopaciente > 0 Then
                Relatorio.Graphics.DrawString(vLabelLocalizacaopaciente & vlocalizacaopaciente, vfonteidentificacao, Brushes.Black, vColunaLocalizacaopaciente, vLinhaLocalizacaopaciente, New StringFormat)
                If vLinhaLocalizacaopaciente > vColunaLinha Then
                    vColunaLinha = CInt(vLinhaLocalizacaopaciente)
                End If
            End If
        End If

        If vnumeroquarto <> "" Then
            If vLinhanumeroquarto + vColunanumeroquarto > 0 Then
                Relatorio.Graphics.DrawString(vLabelnumeroquarto & vnumeroquarto, vfonteidentificacao, Brushes.Black, vColunanumeroquarto, vLinhanumeroquarto, New StringFormat)
                If vLinhanumeroquarto > vColunaLinha Then
                    vColunaLinha = CInt(vLinhanumeroquarto)
                End If
            End If
        End If

        ' The veterinary row goes one line height plus one unit below the lowest identification
        ' row. When sex or date columns are 0, species and breed use fixed fallback columns.
        If vEhVeterinario = True Then
            Dim vColunaEspecie As Double = IIf(vColunaSexo > 0, vColunaSexo, 511.8110236220472)
            Dim vcolunaRaca As Double = IIf(vColunaData > 0, vColunaData, 629.9212598425197)

            vColunaLinha = vColunaLinha + 1

            vColunaLinha = CInt(vColunaLinha + vAltura)

            Relatorio.Graphics.DrawString("Responsável: " & vNomeResp, vfonteidentificacao, Brushes.Black, CSng(vMargemEsquerda), CSng(vColunaLinha), New StringFormat)
            Relatorio.Graphics.DrawString("Espécie: " & vNomeEspecie, vfonteidentificacao, Brushes.Black, CSng(vColunaEspecie), vColunaLinha, New StringFormat)
            Relatorio.Graphics.DrawString("Raça: " & vNomeRaca, vfonteidentificacao, Brushes.Black, CSng(vcolunaRaca), vColunaLinha, New StringFormat)

        End If

        ' CPF and mobile are checked after the veterinary row, so a configured row below it still
        ' pushes the result area down.
        If vCPF <> "" Then
            If vColunaCPF + vLinhaCPF > 0 Then
                Relatorio.Graphics.DrawString(vLabelCPF & vCPF, vfonteidentificacao, Brushes.Black, vColunaCPF, vLinhaCPF, New StringFormat)
            End If
            If vLinhaCPF > vColunaLinha Then
                vColunaLinha = CInt(vLinhaCPF)
            End If
        End If
        If vcelular <> "" Then
            If vColunaCelular + vLinhaCelular > 0 Then
                Relatorio.Graphics.DrawString(vLabelcelular & vcelular, vfonteidentificacao, Brushes.Black, vColunaCelular, vLinhaCelular, New StringFormat)
            End If
            If vLinhaCelular > vColunaLinha Then
                vColunaLinha = CInt(vLinhaCelular)
            End If
        End If
        ' Results start one line height below the lowest identification row. For example, row 180
        ' with vAltura 16 gives 196, where the separating rule is drawn across the frame.
        vColunaLaudo = vColunaLinha
        vColunaLaudo = vColunaLaudo + vAltura


        Relatorio.Graphics.DrawLine(vCaneta, vCoordX1, vColunaLaudo, vCoordX2, vColunaLaudo)

        ' Rows per page are the margin height divided by the body line height, minus 4. A height
        ' of 900 with line height 16 gives 56.25 − 4, stored as 52.
        vLinhasMaximaPagina = CInt(((Relatorio.MarginBounds.Height) / vFonteTexto.GetHeight(Relatorio.Graphics)) - +4)
        If IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao")) = False Then
            ' Release data is shown only for a date with a year after 1900. It adds the release
            ' time when present.
            If Year(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao")) > 1900 Then
                sb.Append("Liberação: " & dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao"))
                If IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("horarioliberacao")) = False Then
                    sb.Append(" " & dslaudo.Tables(0).Rows(registroAtualLaudo).Item("horarioliberacao"))
                End If
                If (IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("usuarioliberacao")) = False) Then
                    Dim objusuario As New clnUsuarios
                    ' The releasing user supplies the signature name. When a linked employee has a
                    ' signature file, the employee's name, CNS, registration and signature
                    ' offsets/size replace it.
                    objusuario.Buscar("idusuario", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("usuarioliberacao"))
                    If objusuario.NumRegistros = 1 Then
                        vNomeBio = objusuario.nome

                        Dim objRtbio As New clnFuncionarios
                        objRtbio.Buscar("idusuario", objusuario.idusuario)
                        If objRtbio.NumRegistros = 1 Then

                            If objRtbio.arquivoassinatura <> "" Then
                                vNomeBio = objRtbio.nome
                                If Not IsDBNull(objRtbio.cns) Then
                                    vCNS = objRtbio.cns
                                End If

                                vRegistroBio = objRtbio.registrocompleto
                                vTextoRodapeBlobposi = objRtbio.somalinhaass
                                vTextoRodapeBlobsqldiff = objRtbio.somacolunaass
                                vtextoRodapeBlobtamanho = objRtbio.alturaass
                                vTextoRodapeBloblargura = objRtbio.larguraass
                            End If
                        End If
                    Else
                        ' A user id that finds no user sets the name to a single space. The footer
                        ' name test then passes and draws it blank.
                        vNomeBio = " "
                    End If
                End If
            End If
        End If

        Dim objExameLaudo As New clnExameslaudos
        objExameLaudo.Buscar("idexamelaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo"))
        If objExameLaudo.NumRegistros = 1 Then
            vMsgLaudo = objExameLaudo.notaderodape
            ' naoincrementarlinharef becomes continuaagrupar. When True, result rows do not grow
            ' by their reference line breaks.
            continuaagrupar = objExameLaudo.naoincrementarlinharef
            If objExameLaudo.tipoleiaute = 0 Then
                vnomeleiaute = "Genérico"
            ElseIf objExameLaudo.tipoleiaute = 1 Then
                vnomeleiaute = "Folha"
            ElseIf objExameLaudo.tipoleiaute = 2 Then
                vnomeleiaute = "Específico"
            End If

            Dim objMetodologia As New clnMetodologias
            objMetodologia.Buscar("idmetodologia", objExameLaudo.idmetodologia)
            If objMetodologia.NumRegistros = 1 Then
                vMetodologia = objMetodologia.descricao

            End If
            objMetodologia = Nothing
        End If

        Dim objExames As New clnExames
        ' The exam's permiteagrupar decides whether an exam-title line height is added before
        ' rows. It also decides whether the footer Y is derived from the last row.
        objExames.Buscar("idexame", objExameLaudo.idexame, "", "", False)
        vexamepermiteagrupar = objExames.permiteagrupar
        objExameLaudo = Nothing
        objExames = Nothing

        Dim objExameLaudoPropriedade As New clnExameslaudospropriedades
        ' These are the layout rows (properties) of the current laudo for the chosen layout. Their
        ' count qtdRegPropriedades bounds both the loop and the paging test.
        dsPrint = objExameLaudoPropriedade.Pesquisar2("a.idexamelaudo", "=",
                                                      dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo"), "System.String", vnomeleiaute)
        qtdRegPropriedades = dsPrint.Tables(0).Rows.Count()

        ' These columns are assigned straight to String variables, so they must not be DBNull.
        vExame = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("exame")
        vMaterial = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("material")
        vDataColeta = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("datacoleta")
        vHorarioColeta = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("horariocoleta")

        ' Without grouping, result rows start one exam-font line height lower.
        If vexamepermiteagrupar = False Then
            vColunaLaudo = CInt(vColunaLaudo + vFonteExame.GetHeight(Relatorio.Graphics))
        End If
        Dim vGrafPorcentagemLinhaExameGrafico As Integer = 0
        Dim vPorcentagemLinhaExame As Integer = 0

        ' The loop runs while the row counter is under the page limit and properties remain.
        ' registroAtualPropriedades is Static, so a page that continues the laudo starts from the
        ' first property left over, and rows count from that property's row (vLinhaInicial).
        ' vLinha starts at 3, which lets the first pass in whenever the limit is above 3.
        Dim vLinhaInicial As Integer = 0
        ' Worked example: when resuming at a property stored on linha 60, vLinhaInicial is 57, so
        ' that property lands on row 0 and one on linha 62 lands on row 2.
        If registroAtualPropriedades > 0 Then vLinhaInicial = CInt(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("linha") - 3)
        Do While (vLinha < vLinhasMaximaPagina) AndAlso Not (registroAtualPropriedades > qtdRegPropriedades - 1)
            '############ LINHA DO LAUDO ######################################
            vIdExameLaudoPropriedade = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("idexamelaudopropriedade")
            ' Reloaded each pass from the current laudo, so result and image lookups use the laudo
            ' row rather than the label read at the top.
            vIdPedidoExameLaudo = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo")
            vEspacoLinha = 0
            vGrafPorcentagemLinhaExameGrafico = 0

            sbEspacos.Clear()

            ' variáveis liha x coluna laudo que será impresso pela primeira vez pois a linha x coluna da descricao é impresso nesta linha tb
            vLinha = CInt(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("linha") - 3) - vLinhaInicial

            ' Row to Y conversion: with vColunaLaudo 200, row 5 and vAltura 16, the row is drawn
            ' at Y 280.
            vComecaImprimirResultadoNaLinha = CInt(vColunaLaudo + ((vLinha) * vAltura))

            ' Variáveis relacionadas com a linha x coluna descrição
            vTextoImprimir = ""
            vColunaX = 0
            vcolunareferencia = 1

            ' Properties marked not to print draw nothing, but the row counter and property index
            ' still advance below.
            Dim vImprimir As Boolean = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("imprimir")
            If vImprimir Then

                'variáveis para imprimir a propriedade no modelo 01
                vColunaX = CInt(vCoordX1)

                ' Only the listed half-step columns move the X position, each with its own
                ' multiplier: coluna 2.5 gives X1 + 225, coluna 3 gives X1 + 300. Any other value
                ' leaves the row at the left frame edge.
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 1.5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 50))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 2 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 80))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 2.5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 90))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 3 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 100))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 3.5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 105))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 4 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 110))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 4.5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 115))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 111))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") = 5.5 Then
                    vColunaX = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna") * 116))
                End If

                ' Same mapping for the reference column. An unlisted value leaves
                ' vcolunareferencia at 1, set at the top of the pass, rather than at the frame
                ' edge.
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 1.5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 50))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 2 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 80))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 2.5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 90))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 3 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 100))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 3.5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 105))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 4 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 110))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 4.5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 115))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 111))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") = 5.5 Then
                    vcolunareferencia = CInt(vCoordX1 + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("colunavlreferencia") * 116))
                End If

                vTextoDadoImpresso = ""

                ' Chamada a rotina que imprime os dados no modelo individual de cada formato ========================================================

                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipo") = 0 Or dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipo") > 4 Then 'é cabeçalho
                    ' Header-type rows (tipo 0 or above 4) use the description size; result-type
                    ' rows use the data size. Sizes under 5 fall back to 10.
                    vTamanhofonteDadocaracter = (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanhofontedescricao"))
                Else
                    vTamanhofonteDadocaracter = (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanhofontedado"))
                End If

                If vTamanhofonteDadocaracter < 5 Then
                    vTamanhofonteDadocaracter = 10
                End If

                Dim vCorDadocaracter As Color = Color.Black
                Dim vCorDadoPropriedadeExame As Color = Color.Black
                Dim vCorDescricao As Color = Color.Black
                Dim vCorReferencia As Color = Color.Black

                ' Colors are decoded from their stored strings by ColourFromData. Each role gets
                ' its own brush below.
                vCorDadocaracter = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadocor")))
                vCorDadoPropriedadeExame = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulacor")))
                vCorDescricao = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaocor")))
                vCorReferencia = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontereferenciacor")))

                Dim vFontDadoCaracter As String = CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedado"))
                Dim vFontDadoPropriedadeExame As String = CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformula"))
                Dim vFontDescricao As String = CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricao"))

                ' When the property uses a formula, the data text takes the formula's font name
                ' and color instead.
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("usaformula") Then
                    vFontDadoCaracter = CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformula"))
                    vCorDadocaracter = ColourFromData(CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulacor")))
                End If

                Dim vPincelDescricao As New SolidBrush(vCorDescricao)
                Dim vPincelDadocaracter As New SolidBrush(vCorDadocaracter)
                Dim vPincelReferencia As New SolidBrush(vCorReferencia)

                ' The data font is first rebuilt plain, then replaced by one matching the stored
                ' style flags. In the final Else at most one flag is set, so at most one of its
                ' three rebuilds runs.
                vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter)))
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadosublinhado") Then
                    vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadoitalico") Then
                    vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadosublinhado") Then
                    vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadosublinhado") Then
                    vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Italic Or FontStyle.Underline))
                Else
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadonegrito") Then
                        vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Bold))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadoitalico") Then
                        vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Italic))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedadosublinhado") Then
                        vFonteDado = TrocarFonte(vFonteDado, New Font(vFontDadoCaracter, CSng(vTamanhofonteDadocaracter), FontStyle.Underline))
                    End If
                End If

                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulaitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulasublinhado") Then
                    vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulaitalico") Then
                    vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulanegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulasublinhado") Then
                    vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulaitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulasublinhado") Then
                    vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Italic Or FontStyle.Underline))
                Else
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulanegrito") Then
                        vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Bold))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulaitalico") Then
                        vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Italic))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteformulasublinhado") Then
                        vFontePropriedadeExameAtual = TrocarFonte(vFontePropriedadeExameAtual, New Font(vFontDadoPropriedadeExame, CSng(vTamanhofonteDadocaracter), FontStyle.Underline))
                    End If
                End If


                ' The description font follows the same pattern as the data font and shares the
                ' same size.
                vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter)))
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaoitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaosublinhado") Then
                    vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaoitalico") Then
                    vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Italic))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaosublinhado") Then
                    vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Bold Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaoitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaosublinhado") Then
                    vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Italic Or FontStyle.Underline))
                Else
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaonegrito") Then
                        vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Bold))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaoitalico") Then
                        vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Italic))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fontedescricaosublinhado") Then
                        vFonteDescricao = TrocarFonte(vFonteDescricao, New Font(vFontDescricao, CSng(vTamanhofonteDadocaracter), FontStyle.Underline))
                    End If
                End If

                ' fim

                Dim vFontReferencia As String = CStr(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferencia"))
                ' The reference size of 0 falls back to 10. Result rows rebuild the reference font
                ' again further down.
                Dim vtamanhoreferencia As Decimal = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanhofonteref")

                If vtamanhoreferencia = 0 Then
                    vtamanhoreferencia = 10
                End If
                vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia)))
                If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciasublinhado") Then
                    vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciaitalico") Then
                    vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Bold Or FontStyle.Italic))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciasublinhado") Then
                    vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Bold Or FontStyle.Underline))
                ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciasublinhado") Then
                    vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Italic Or FontStyle.Underline))
                Else
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferencianegrito") Then
                        vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Bold))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciaitalico") Then
                        vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Italic))
                    End If
                    If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("fonteReferenciasublinhado") Then
                        vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, Convert.ToSingle(vtamanhoreferencia), FontStyle.Underline))
                    End If
                End If

                ' Rotina de fonte específica para os campos
                Dim vfontetitulo_exame As Font
                ' The exam-name row (TAG 8) uses the fixed bold 10-point title font when
                ' vUsarfontepadraonomexame is set. Otherwise it uses the property's description
                ' font.
                vfontetitulo_exame = vFonteDescricao
                If vUsarfontepadraonomexame = True Then
                    vfontetitulo_exame = vFonteTitulo
                Else
                    vfontetitulo_exame = vFonteDescricao
                End If

                ' fim rotina

                ' Rotina que imprime os dados - baseada no TAG (tipo) da propriedade do exame
                ' ========================================================================================================================================================

                Select Case dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipo").ToString

                    Case "0"

                        ' The body font is resized to this row's size and set back to 10 points
                        ' after drawing. vAltura was measured earlier, so row spacing is
                        ' unchanged.
                        vFonteTexto = TrocarFonte(vFonteTexto, New Font(vNomeFonte, CSng(vTamanhofonteDadocaracter)))

                        ' Alignment 0 centers the description across the whole page width, from X
                        ' 0. Values 1 and others draw at the row's column.
                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Dim rectDescricao As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, vComecaImprimirResultadoNaLinha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim strFormatDescricao As StringFormat = New StringFormat
                            strFormatDescricao.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("descricao").ToString, vFonteDescricao, vPincelDescricao, rectDescricao, strFormatDescricao)
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("descricao").ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        Else
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("descricao").ToString & sbEspacos.ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If

                        vFonteTexto = TrocarFonte(vFonteTexto, New Font(vNomeFonte, 10))

                        '###########################################################
                        ' Campo Resultado - TAG 1 - Imprime o resultado propriamente dito

                    Case "1"

                        Dim vBklaudo As New clnPedidosexameslaudosresultados
                        ' The stored result is found by the laudo and property pair. When none is
                        ' found, the value text stays empty but the unit and reference are still
                        ' drawn.
                        vBklaudo.Buscar2("idpedidoexamelaudo", vIdPedidoExameLaudo, "idexamelaudopropriedade", vIdExameLaudoPropriedade)
                        vTextoImprimir = ""

                        ' Grandeza formatada -----------------------------------------------

                        Dim grandeza_formatada As Boolean = False
                        ' Tipo de dado númerica 0 
                        If vBklaudo.NumRegistros = 1 Then
                            If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipodado") = 0 Then
                                If IsDBNull(vBklaudo.resultadonumerico) = False Then
                                    Dim grandeza As Decimal = 2

                                    ' Decimal places come from the fractional part of tamanho: 6.2
                                    ' gives (6.2 − 6) × 10 = 2, so 12.5 prints as 12.50 with the
                                    ' current culture's separators.
                                    grandeza = (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Int((dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho")))) * 10

                                    vTextoImprimir = FormatNumber(vBklaudo.resultadonumerico, grandeza)
                                    ' A value that resultadoForaDoPadrao reports as outside the
                                    ' patient's range is drawn in red further down.
                                    grandeza_formatada =
                                    resultadoForaDoPadrao(objPaciente.idcliente, vIdExameLaudoPropriedade,
                                    vBklaudo.resultadonumerico, dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipodado"))

                                End If
                                ' Tipo de dado caracter 1
                            ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipodado") = 1 Then
                                If IsDBNull(vBklaudo.resultadotextopequeno) = False Then
                                    vTextoImprimir = vBklaudo.resultadotextopequeno.ToString
                                    ' In rows whose description starts with "OBS", a text result
                                    ' of "0" prints as a blank.
                                    If Mid(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("descricao"), 1, 3).ToUpper = "OBS" _
                                    And vTextoImprimir = "0" Then vTextoImprimir = " "
                                End If
                                'Tipo de dado data 2
                            ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tipodado") = 2 Then
                                If IsDBNull(vBklaudo.resultadodata) = False Then
                                    vTextoImprimir = vBklaudo.resultadodata.ToString
                                End If
                            End If
                        End If
                        ' Padding is the field width minus the text length, floored at 0 and
                        ' rounded to Integer. Width 8 with "12,50" gives 3.
                        vEspacoLinha = (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoImprimir.ToString))
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        ' variáveis com a unidade e seu alinhamento

                        Dim objunidade As New clnUnidades
                        ' Unit sigla for the unit text. vTextoDadoImpresso was emptied at the
                        ' start of the pass, so a missing unit prints nothing.
                        objunidade.Buscar("idunidade", dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("idunidade").ToString)
                        If objunidade.NumRegistros = 1 Then
                            vTextoDadoImpresso = objunidade.sigla
                        End If

                        Dim vcordododado As Color = vCorDadocaracter
                        If grandeza_formatada = True Then vcordododado = Color.Red
                        Dim vPincelDado As New SolidBrush(vcordododado)

                        ' Rotina de impressão dos dados caracter -*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodado") = 0 Then 'centralizado
                            vEspacoLinha = (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoImprimir.ToString))
                            If vEspacoLinha < 0 Then vEspacoLinha = 0

                            If vEspacoLinha >= 2 Then
                                vEspacoLinha = CInt(vEspacoLinha / 2)
                            End If
                            For I = 0 To vEspacoLinha
                                sbEspacos.Append(" ")
                            Next
                            Dim rectf As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, vComecaImprimirResultadoNaLinha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim strFormat As StringFormat = New StringFormat
                            strFormat.Alignment = StringAlignment.Center

                            Relatorio.Graphics.DrawString(vTextoImprimir, vFonteDado, vPincelDado, rectf, strFormat)

                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodado") = 1 Then       'direita
                            ' PadLeft pads to a total width of vEspacoLinha, so "5" with 7 becomes
                            ' six spaces and "5". The text is then right-aligned inside an 80 × 40
                            ' box at the row's column.
                            vTextoImprimir = vTextoImprimir.ToString.PadLeft(vEspacoLinha, " "c)

                            Dim rectf As System.Drawing.Rectangle = New System.Drawing.Rectangle(vColunaX, vComecaImprimirResultadoNaLinha, 80, 40)
                            Dim strFormat As StringFormat = New StringFormat
                            strFormat.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(vTextoImprimir, vFonteDado, vPincelDado, rectf, strFormat)
                        Else
                            ' alinhado a esquerda
                            vTextoImprimir = vTextoImprimir.ToString.PadRight(vEspacoLinha, " "c)
                            Relatorio.Graphics.DrawString(vTextoImprimir, vFonteDado, vPincelDado, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If

                        ' imprime a unidade
                        Relatorio.Graphics.DrawString(vTextoDadoImpresso, vFonteDado, vPincelDadocaracter, CSng(vColunaX + (dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") * 14)), vComecaImprimirResultadoNaLinha, New StringFormat)
                        vPincelDado.Dispose()

                        Dim bkderef As New clnExameslaudospropriedadesvlref
                        Dim vrefTexto As String = ""
                        ' The reference range is chosen by property, numeric age, sex code and
                        ' species.
                        bkderef.BuscarValorDeReferencia(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("idexamelaudopropriedade"),
                                                        vIdadeNumero, vGenero, vIdEspecie)
                        If bkderef.NumRegistros >= 1 Then
                            ' "#" and "|" in the stored reference text both become line breaks for
                            ' the multi-line box.
                            vrefTexto = bkderef.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                            Dim vrefTextoslit As String() = Split(vrefTexto, vbLf)
                            ' UBound of the split is the number of breaks, e.g. "A#B|C" gives 2.
                            ' vGrafPorcentagemLinhaExameGrafico is reset at the top of each loop
                            ' pass, so the box and row advance use only this line's breaks.
                            vGrafPorcentagemLinhaExameGrafico = vGrafPorcentagemLinhaExameGrafico + UBound(vrefTextoslit)

                        End If

                        ' For result lines the reference font is rebuilt from the per-property
                        ' reference font name and style chosen above, at the stored size, or at
                        ' 10 when the size is 0 or less.
                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanhofonteref") > 0 Then
                            vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, CSng(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanhofonteref")), vFonteReferencia.Style))
                        Else
                            vFonteReferencia = TrocarFonte(vFonteReferencia, New Font(vFontReferencia, 10, vFonteReferencia.Style))
                        End If
                        Dim vAlturaReferencia As Object = vFonteReferencia.GetHeight(Relatorio.Graphics)
                        Dim vTamanhoMaiorReferencia As Integer = CInt(IIf(vrefTexto.Length > 0, vrefTexto.Length, 1))
                        vTamanhoMaiorReferencia = bkderef.maiorTamanhoReferencia(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("idexamelaudo"), dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("coluna"))
                        bkderef = Nothing

                        ' Box width is the reference line height times the widest reference length
                        ' for this laudo column. A height of 16 and length 20 give 320, plus 4
                        ' when drawn.
                        Dim vTamanhoLinhaReferenciaImpressao As Integer = CInt(vAlturaReferencia * vTamanhoMaiorReferencia)
                        If (vrefTexto <> "") Then
                            If vTamanhoLinhaReferenciaImpressao < vTamanhoMaiorReferencia Then
                                vTamanhoLinhaReferenciaImpressao = vTamanhoMaiorReferencia
                            End If
                        End If

                        ' The box is as tall as this line's break count plus one line. For
                        ' example, a line height of 16 with 2 breaks gives 48.
                        Dim rectReferencia As System.Drawing.Rectangle = New System.Drawing.Rectangle(vcolunareferencia, vComecaImprimirResultadoNaLinha, vTamanhoLinhaReferenciaImpressao + 4, CInt(vAlturaReferencia * IIf(vGrafPorcentagemLinhaExameGrafico > 0, vGrafPorcentagemLinhaExameGrafico + 1, 1)))

                        Dim strFormatReferencia As StringFormat = New StringFormat
                        ' Reference alignment: 0 center, 1 right, 2 left. Any other value keeps
                        ' the StringFormat default, which is left (near).
                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentoref") = 0 Then
                            strFormatReferencia.Alignment = StringAlignment.Center
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentoref") = 1 Then
                            strFormatReferencia.Alignment = StringAlignment.Far
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentoref") = 2 Then
                            strFormatReferencia.Alignment = StringAlignment.Near
                        End If

                        If vrefTexto <> "" Then
                            Relatorio.Graphics.DrawString(vrefTexto, vFonteReferencia, vPincelReferencia, rectReferencia, strFormatReferencia)
                        End If

                        bkderef = Nothing

                        '###########################################################
                        ' Campo Branco - TAG 2 - Espaço em Branco

                    Case "2"

                        ' A blank row only takes up a row; it draws a single space.
                        Relatorio.Graphics.DrawString(" ", vFonteTexto, Brushes.Black, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        '###########################################################
                        ' Campo Limita - TAG 3 - Sublinhado

                    Case "3"

                        ' A divider row is a light rule across the whole frame at the row's Y.
                        Relatorio.Graphics.DrawLine(vCanetaNoFill, vCoordX1, vComecaImprimirResultadoNaLinha, vCoordX2, vComecaImprimirResultadoNaLinha)

                        '###########################################################
                        ' Campo Imagem - TAG 4

                    Case "4"

                        Dim vImagemHist As New clnPedidosexameslaudosresultados
                        vImagemHist.Buscar2("idpedidoexamelaudo", vIdPedidoExameLaudo, "idexamelaudopropriedade", vIdExameLaudoPropriedade)

                        vTextoImprimir = ""
                        If vImagemHist.NumRegistros = 1 Then
                            If Not IsDBNull(vImagemHist.idimagem) Then
                                If (vImagemHist.idimagem > 0) Then
                                    Dim imgobj As New clnImagens

                                    imgobj.Buscar("idimagem", vImagemHist.idimagem)
                                    If imgobj.NumRegistros = 1 Then
                                        Dim idados As New clsDados
                                        Dim imagemNova As MemoryStream = Nothing

                                        imagemNova = idados.retornaBlobDeArquivoMyEmStream("tbimagens", "idimagem", vImagemHist.idimagem, "imagem", "")
                                        If Not imagemNova Is Nothing Then
                                            ' The image is drawn at its own size from the row's
                                            ' column and Y. Its title, when present, prints at the
                                            ' same Y.
                                            Relatorio.Graphics.DrawImage(Image.FromStream(imagemNova), vColunaX, vComecaImprimirResultadoNaLinha)
                                        End If

                                        vLinha = CInt(dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("linha") - 3) - vLinhaInicial

                                        vComecaImprimirResultadoNaLinha = CInt(vColunaLaudo + ((vLinha) * vAltura))
                                        If Not IsDBNull(imgobj.titulo) Then
                                            Relatorio.Graphics.DrawString(imgobj.titulo, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                                        End If

                                        imgobj = Nothing
                                    End If
                                End If
                            End If



                        End If
                        ' An image row advances by one row only, whatever the image height.
                        vImagemHist = Nothing

                        '###########################################################
                        ' Campo Metodologia - TAG 5

                    Case "5"
                        ' Metodologia, material, footnote and collection rows share this padding.
                        ' The loop appends tamanho − length + 1 spaces, so width 30 with a
                        ' 16-character text gives 15. Alignment 0 adds one more space before the
                        ' text, 1 puts the spaces before it, and any other value puts them after.
                        vTextoDescricao = "Metodologia: " & vMetodologia
                        vEspacoLinha = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoDescricao)
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        For I = 0 To vEspacoLinha
                            sbEspacos.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & " " & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            ' direita
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        Else
                            Relatorio.Graphics.DrawString(vTextoDescricao & sbEspacos.ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If

                        '###########################################################
                        ' Campo Material - TAG 6

                    Case "6"
                        vTextoDescricao = "Material: " & vMaterial
                        vEspacoLinha = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoDescricao)
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        For I = 0 To vEspacoLinha
                            sbEspacos.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & " " & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            ' direita
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        Else
                            Relatorio.Graphics.DrawString(vTextoDescricao & sbEspacos.ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If


                        '###########################################################
                        ' Campo Nota de rodapé do laudo - TAG 7

                    Case "7"

                        ' The footnote is the exam laudo's notaderodape, with "#" and "|" turned
                        ' into line breaks. The breaks count toward its length for padding.
                        vTextoDescricao = vMsgLaudo
                        vTextoDescricao = vTextoDescricao.Replace("#", vbLf).Replace("|", vbLf)

                        vEspacoLinha = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoDescricao)
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        For I = 0 To vEspacoLinha
                            sbEspacos.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & " " & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)

                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        Else
                            Relatorio.Graphics.DrawString(vTextoDescricao & sbEspacos.ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If

                        '###########################################################
                        ' Campo Nome do exame - TAG 8

                    Case "8"

                        ' The exam name is trimmed. Alignment 0, 1 and 2 draw at the column with
                        ' padding; any other value centers it across the page.
                        vTextoDescricao = vExame.ToString.Trim

                        vEspacoLinha = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoDescricao)
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        For I = 0 To vEspacoLinha
                            sbEspacos.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & " " & vTextoDescricao, vfontetitulo_exame, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & vTextoDescricao, vfontetitulo_exame, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(vTextoDescricao & sbEspacos.ToString, vfontetitulo_exame, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        Else
                            Dim rectExame As System.Drawing.Rectangle = New System.Drawing.Rectangle(0, vComecaImprimirResultadoNaLinha, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim strFormatExame As StringFormat = New StringFormat
                            strFormatExame.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(vTextoDescricao, vfontetitulo_exame, vPincelDescricao, rectExame, strFormatExame)
                        End If

                        '###########################################################
                        ' Campo Coleta - TAG 9

                    Case "9"

                        ' For example: "Coleta: 10/05/2023 08:30", built from the laudo row's
                        ' collection date and time.
                        vTextoDescricao = "Coleta: " & vDataColeta & " " & vHorarioColeta

                        vEspacoLinha = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("tamanho") - Len(vTextoDescricao)
                        If vEspacoLinha < 0 Then vEspacoLinha = 0

                        For I = 0 To vEspacoLinha
                            sbEspacos.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & " " & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        ElseIf dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("alinhamentodescricao") = 1 Then
                            Relatorio.Graphics.DrawString(sbEspacos.ToString & vTextoDescricao, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        Else
                            Relatorio.Graphics.DrawString(vTextoDescricao & sbEspacos.ToString, vFonteDescricao, vPincelDescricao, CSng(vColunaX), vComecaImprimirResultadoNaLinha, New StringFormat)
                        End If

                        '###########################################################
                        ' Campo Histórico de Resultados - Será tratado de forma especifica -10

                    Case "10"
                        ' The grafico flag is passed as the overlay option. historicoResultados
                        ' returns the row to continue from, which replaces vLinha.
                        Dim vlinhasobreposicao As Boolean = dsPrint.Tables(0).Rows(registroAtualPropriedades).Item("grafico")
                        If IsNumeric(vAtendimento) Then
                            vLinha = historicoResultados(objPaciente.idcliente, vColunaX, vComecaImprimirResultadoNaLinha, vColunaLaudo, vLinha, CInt(vCoordX1), CInt(vAtendimento), vnomeleiaute, vexameatual, vlinhasobreposicao, Relatorio)
                        End If

                        '###########################################################
                        ' Campo Gráfico de Resultados - Será tratado de forma especifica -11

                    Case "11"
                        If vJaImprimiuGrafico = False AndAlso IsNumeric(vAtendimento) Then
                            ' para evitar de ficar trazendo o nome dos outros itens  se ja trouxe uma vez retorna vazio
                            vLinha = resultadoGrafico(objPaciente.idcliente, vColunaX, vComecaImprimirResultadoNaLinha, vColunaLaudo, vLinha, CInt(vCoordX1), CInt(vAtendimento), vnomeleiaute, vexameatual, vIdadeNumero, vGenero, True, Relatorio, vIdEspecie)
                            vJaImprimiuGrafico = True
                        End If

                End Select
                ' Brushes are created per row, so they are released at the end of each printed
                ' row.
                vPincelDescricao.Dispose()
                vPincelDadocaracter.Dispose()
                vPincelReferencia.Dispose()
                ' fim Rotina ----------------------------------------------------------------------------------------------------------------------------
            End If
            ' When the exam laudo has naoincrementarlinharef set, no extra rows are added.
            ' Otherwise vLinha grows by vultimaLinhaGrafico, which is kept outside this method,
            ' plus this line's count of reference line breaks. vPorcentagemLinhaExame is also
            ' added and stays 0 throughout. vLinha is reloaded from the next property's stored row
            ' at the top of the loop, so this advance only affects the loop test, the footer
            ' position below and the paging test after the loop.
            If continuaagrupar = False Then
                vLinha = vLinha + (vultimaLinhaGrafico + vPorcentagemLinhaExame + vGrafPorcentagemLinhaExameGrafico)
            End If
            ' Advancing the index here is what lets a continued page resume past the last property
            ' drawn.
            registroAtualPropriedades += 1
            '################# FIM DO LAUDO #######################################

            If vexamepermiteagrupar = False Then
                ' Without grouping, the footer Y follows the row just finished. With grouping, it
                ' stays at that row's start.
                vComecaImprimirResultadoNaLinha = vColunaLaudo + (vLinha * vAltura)

            End If
            ' Together these two clamps keep the footer Y in the range from Y2 − 100 up to just
            ' below Y2. With Y2 1110: 500 becomes 1010, 1200 becomes 910 and then 1010, and 1050
            ' is kept.
            If vComecaImprimirResultadoNaLinha >= vCoordY2 Then
                vComecaImprimirResultadoNaLinha = CInt(vCoordY2 - 200)

            End If
            If vComecaImprimirResultadoNaLinha < (vCoordY2 - 100) Then
                vComecaImprimirResultadoNaLinha = CInt(vCoordY2 - 100)

            End If

            ' Ungrouped signatures: the footer text prints 50 above the footer Y, then only this
            ' laudo's own signature record is used.
            If vAgruparAssinaturas = False Then
                If vMsgRodape = False Then
                    If vTextoRodape <> "" Then
                        Relatorio.Graphics.DrawString(vTextoRodape, vFonteTextoRodape, Brushes.Black, vCoordX1, vComecaImprimirResultadoNaLinha - 50, New StringFormat)
                        vLinha = vLinha + 1
                    End If
                    Dim pedidoexameslaudoass As New clnPedidoexameslaudosass
                    ' The signature record is keyed by idpedidoexamelaudo. Without a record, no
                    ' signature, RT or release lines print, but the footer still counts as done.
                    pedidoexameslaudoass.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"))
                    If pedidoexameslaudoass.NumRegistros = 1 Then
                        If pedidoexameslaudoass.arquivoassinatura <> "" Then

                            Dim myinst As New clsDados
                            Dim arquivoLogo As MemoryStream = Nothing
                            arquivoLogo = myinst.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"), "assinatura", "")
                            If arquivoLogo IsNot Nothing Then
                                Dim vImagemAssinatura As Image = Image.FromStream(arquivoLogo)
                                Dim obj As New Bitmap(vImagemAssinatura)
                                vImagemAssinatura.Dispose()
                                ' The pixel at (1, 1) is taken as the background color and made
                                ' transparent. The image then goes to X2 / 2 + 150 plus the column
                                ' offset (575 for X2 850), at Y2 − 100 plus the row offset, scaled
                                ' to the stored width and height.
                                Dim pt As Color = obj.GetPixel(1, 1)
                                obj.MakeTransparent(pt)
                                Relatorio.Graphics.DrawImage(obj, vCoordX2 / 2 + 150 + vTextoRodapeBlobsqldiff, vCoordY2 - 100 + vTextoRodapeBlobposi, CSng(vTextoRodapeBloblargura), CSng(vtextoRodapeBlobtamanho))
                                obj.Dispose()
                                arquivoLogo.Dispose()
                            End If
                        End If

                        ' The RT name and registration print on the left at Y2 − 40 and Y2 − 30.
                        If vRtRodape = True Then
                            Relatorio.Graphics.DrawString("RT: " & vNomeTecnico, vfonte_assinatura, Brushes.Black, vCoordX1, CSng(vCoordY2 - 40), New StringFormat)
                            Relatorio.Graphics.DrawString(vRegistroTecnico, vfonte_assinatura, Brushes.Black, vCoordX1, CSng(vCoordY2 - 30), New StringFormat)
                        End If
                        ' The right-hand stack rises in steps of 10. With CNS shown, it runs name
                        ' Y2 − 50, registration −40, CNS −30, release −20. With CNS on but empty,
                        ' it runs name −40, registration −30, release −20. With CNS off, it runs
                        ' name −40, registration −30, release −30.
                        Dim ContadorCNS As Integer = 40
                        If vCNS <> "" And vImprimirCNS = True Then
                            ContadorCNS = 50
                        End If
                        If vNomeBio <> "" Then
                            Relatorio.Graphics.DrawString(vNomeBio, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                        End If
                        ContadorCNS = ContadorCNS - 10
                        If vRegistroBio <> "" Then
                            Relatorio.Graphics.DrawString(vRegistroBio, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                        End If
                        ContadorCNS = ContadorCNS - 10
                        If vImprimirCNS = True Then
                            If vCNS <> "" Then
                                Relatorio.Graphics.DrawString("CNS: " & vCNS.ToString, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                            End If
                            ContadorCNS = ContadorCNS - 10
                        End If
                        If vImprimirLiberacao = True Then
                            If sb.ToString <> "" Then
                                Relatorio.Graphics.DrawString(sb.ToString, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                            End If
                        End If
                    End If
                    pedidoexameslaudoass = Nothing
                    vMsgRodape = True
                End If
            Else
                ' Grouped signatures: the footer text goes 100 above the footer Y. A laudo's own
                ' signature record is used when it exists; otherwise every active
                ' biomedical/pharmacist employee is listed.
                If vMsgRodape = False Then
                    If vTextoRodape <> "" Then
                        Relatorio.Graphics.DrawString(vTextoRodape, vFonteTextoRodape, Brushes.Black, vCoordX1, vComecaImprimirResultadoNaLinha - 100, New StringFormat)
                        vLinha = vLinha + 1
                    End If
                    Dim pedidoexameslaudoass As New clnPedidoexameslaudosass
                    pedidoexameslaudoass.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"))
                    If pedidoexameslaudoass.NumRegistros = 1 Then

                        If pedidoexameslaudoass.arquivoassinatura <> "" Then

                            Dim myinst As New clsDados
                            Dim arquivoLogo As MemoryStream = Nothing
                            arquivoLogo = myinst.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"), "assinatura", "")
                            If arquivoLogo IsNot Nothing Then
                                Dim vImagemAssinatura As Image = Image.FromStream(arquivoLogo)
                                Dim obj As New Bitmap(vImagemAssinatura)
                                vImagemAssinatura.Dispose()
                                Dim pt As Color = obj.GetPixel(1, 1)
                                obj.MakeTransparent(pt)
                                Relatorio.Graphics.DrawImage(obj, vCoordX2 / 2 + 150 + vTextoRodapeBlobsqldiff, vCoordY2 - 100 + vTextoRodapeBlobposi, CSng(vTextoRodapeBloblargura), CSng(vtextoRodapeBlobtamanho))
                                obj.Dispose()
                                arquivoLogo.Dispose()
                            End If

                        End If

                        If vRtRodape = True Then
                            Relatorio.Graphics.DrawString("RT: " & vNomeTecnico, vfonte_assinatura, Brushes.Black, vCoordX1, CSng(vCoordY2 - 40), New StringFormat)

                            Relatorio.Graphics.DrawString(vRegistroTecnico, vfonte_assinatura, Brushes.Black, vCoordX1, CSng(vCoordY2 - 30), New StringFormat)
                        End If
                        Dim ContadorCNS As Integer = 40
                        If vCNS <> "" And vImprimirCNS = True Then
                            ContadorCNS = 50
                        End If
                        If vNomeBio <> "" Then
                            Relatorio.Graphics.DrawString(vNomeBio, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                        End If
                        ContadorCNS = ContadorCNS - 10
                        If vRegistroBio <> "" Then
                            Relatorio.Graphics.DrawString(vRegistroBio, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                        End If
                        ContadorCNS = ContadorCNS - 10
                        If vImprimirCNS = True Then
                            If vCNS <> "" Then
                                Relatorio.Graphics.DrawString("CNS: " & vCNS.ToString, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                            End If
                            ContadorCNS = ContadorCNS - 10
                        End If
                        If vImprimirLiberacao = True Then
                            If sb.ToString <> "" Then
                                Relatorio.Graphics.DrawString(sb.ToString, vfonte_assinatura, Brushes.Black, CSng((vCoordX2 / 2 + 150)), CSng((vCoordY2 - (ContadorCNS))), New StringFormat)
                            End If
                        End If
                        pedidoexameslaudoass = Nothing
                        vMsgRodape = True
                    Else
                        Dim numassperlinha As Integer = 3
                        Dim contadorass As Integer = 0
                        Dim contadorcolunaass As Integer = 40

                        Dim objfuncioSelecionado As New clnFuncionarios
                        ' Employees whose biomedicofarmaceutico equals −1 are listed. Only those
                        ' with status 0 are printed.
                        Dim dsFuncionarios As DataSet = objfuncioSelecionado.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")
                        ' With more than three candidates, names start higher, at Y2 − 80, to
                        ' leave room for a second row.
                        If dsFuncionarios.Tables(0).Rows.Count > numassperlinha Then contadorcolunaass = 80
                        For J As Integer = 0 To dsFuncionarios.Tables(0).Rows.Count - 1
                            If (dsFuncionarios.Tables(0).Rows(J).Item("status") = 0) Then
                                contadorass = contadorass + 1

                                ' The fourth active employee wraps to a new row with the counter
                                ' back at 1 and the offset back at 40. Five employees print three
                                ' names at Y2 − 80 and two at Y2 − 40.
                                If (contadorass = numassperlinha + 1) Then
                                    vLinha = vLinha + 5
                                    vComecaImprimirResultadoNaLinha = CInt(vColunaLaudo + ((vLinha) * vAltura) + 20)
                                    contadorass = 1
                                    contadorcolunaass = 40
                                End If
                                objfuncioSelecionado.Buscar("idfuncionario", dsFuncionarios.Tables(0).Rows(J).Item("idfuncionario"))
                                vNomeBio = objfuncioSelecionado.nome
                                vRegistroBio = objfuncioSelecionado.registrocompleto

                                ' Slots in a row: first at X1, second at X1 + 230, third at X1 +
                                ' 460. Each registration prints 10 below its name.
                                If contadorass = 1 Then
                                    vColunaX = CInt(vCoordX1)
                                ElseIf contadorass = 2 Then
                                    vColunaX = CInt(vCoordX1 + 180)
                                    vColunaX = vColunaX + 50
                                ElseIf contadorass = 3 Then
                                    vColunaX = CInt(vCoordX1 + 360)
                                    vColunaX = vColunaX + 100
                                ElseIf contadorass = 4 Then
                                    vColunaX = CInt(vCoordX1 + 600)
                                    vColunaX = vColunaX + 150
                                ElseIf contadorass = 5 Then
                                    vColunaX = CInt(vCoordX1 + 900)
                                    vColunaX = vColunaX + 200
                                End If

                                Relatorio.Graphics.DrawString(vNomeBio, vfonte_assinatura, Brushes.Black, CSng(vColunaX), CSng(vCoordY2 - (contadorcolunaass)), New StringFormat)
                                Relatorio.Graphics.DrawString(vRegistroBio, vfonte_assinatura, Brushes.Black, CSng(vColunaX), CSng(vCoordY2 - (contadorcolunaass - 10)), New StringFormat)
                            End If
                        Next
                        ' In the listed-employees case, the release line prints on the left at Y2
                        ' − 20.
                        If sb.ToString <> "" Then
                            Relatorio.Graphics.DrawString(sb.ToString, vfonte_assinatura, Brushes.Black, vCoordX1, CSng(vCoordY2 - 20), New StringFormat)
                        End If

                        dsFuncionarios = Nothing
                        objfuncioSelecionado = Nothing
                        vMsgRodape = True

                    End If
                End If

            End If

        Loop
        vColunaLaudo = CInt(vCoordY1)

        ' The closing light rule runs along the frame bottom, with the timestamp line printed just
        ' below it.
        Relatorio.Graphics.DrawLine(vCanetaNoFill, vCoordX1, vCoordY2, vCoordX2, vCoordY2)
        vCaneta.Dispose()
        vCanetaNoFill.Dispose()

        ' The timestamp carries the program name and vVersao. "Registrado para" plus the
        ' registered name is added only when the lab name is not printed under the logo.
        Relatorio.Graphics.DrawString(DateTime.Now.ToString & " - Jalnenex v" & vVersao & IIf(vimpnomeabaixologo = False, " Registrado para " & vNomeRazao, ""), vFonteDadosPaciente, Brushes.Black, vCoordX1, vCoordY2, New StringFormat)

        ' A laudo whose properties did not all fit goes on to the next page. Otherwise the call
        ' consumes it. After the last laudo the index goes back to 0, so the next print run starts
        ' from the first laudo again.
        paginaAtual += 1
        vColunaLaudo = CInt(vCoordY1)
        ' Properties remain: the same laudo continues on the next page. Returning here leaves
        ' registroAtualLaudo unchanged, so the next call redraws the header and resumes at the
        ' Static index.
        If registroAtualPropriedades <= qtdRegPropriedades - 1 Then
            Relatorio.HasMorePages = True
            Return
        End If
        registroAtualPropriedades = 0
        registroAtualLaudo += 1
        If registroAtualLaudo >= qtdRegLaudos Then
            registroAtualLaudo = 0
            Relatorio.HasMorePages = False
        Else

            ' Each laudo has a page of its own, so a new page follows while a laudo is left,
            ' whatever its exam.
            Relatorio.HasMorePages = True

            ' The next laudo's exam and model are stored before its page event. The model chooses
            ' the fonts and pens at the start of this method.
            vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexame")
            vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("modelo")

        End If

    End Sub

    ''' <summary>
    ''' Disposes the old font, when there is one, and returns the new one. The caller must assign
    ''' the result back to the same variable. The old font must not still be in use elsewhere, since
    ''' it is disposed here.
    ''' </summary>
    Private Shared Function TrocarFonte(ByVal vFonteAnterior As Font, ByVal vFonteNova As Font) As Font
        If vFonteAnterior IsNot Nothing Then vFonteAnterior.Dispose()
        Return vFonteNova
    End Function

End Class
