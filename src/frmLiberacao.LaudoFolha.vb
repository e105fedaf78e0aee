' Prints one page of the sheet-layout lab report through PrintPageEventArgs. Each page gets an
' optional laboratory header, the patient and order block, the exam title, the stored rich-text
' result, the signatures and a footer. Data comes from lookup classes keyed by ids: parameters row
' 1, the order in dspedidosexames row 0, and the dslaudo row at registroAtualLaudo; a lookup
' counts as found only when exactly one record matches. RichTextBoxPrintCtrl1 prints the result
' from checkPrint onward, so a long result continues on later pages, and the end of each call
' moves the record index and sets HasMorePages. Header positions and on/off switches come from
' fields outside the method, and an element whose line plus column is not positive is skipped.
Imports ClosedXML.Excel
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlTypes

Partial Public Class frmLiberacao
    Inherits Form

    ' Sub de impressão do relatório do laudo normal - tipo folha
    Private Sub rptLaudoFolha(sender As Object, Relatorio As PrintPageEventArgs)
        ' Runs once per printed page. Progress between pages lives in form fields:
        ' registroAtualLaudo, checkPrint, paginaAtual, vexameatual, vModelo, vTipoLeiaute and
        ' dsPrint. Those fields must be set before the first page and must not be reset between calls.
        Dim vMargemEsquerda As Single
        Dim vMargemTopo As Single
        Dim vMargemDireita As Single
        Dim vMargemInferior As Single

        Dim vFonteLaudoTitulo As Font
        Dim vFonteLaudoCabecalhoNegrito As Font
        Dim vFonteLaudoCabecalhoNegritoTitulo As Font
        Dim vFonteLaudoRodape As Font
        Dim vFonteLaudoCabecalho As Font
        Dim vFonteLaudoNotaRodape As Font
        Dim vfontecabecalho2 As Font
        Dim vFonteImpresso As Font

        Dim vPenPreta As Pen
        Dim vPenCinza As Pen
        Dim vMaxLinhas As Integer
        Dim vAssinaturasNaLinha As Integer
        Dim vLinhaAssinaturas As Integer
        Dim vTamFonteCabecalho As String
        Dim vTamFonteCabecalhoNegrito As String
        Dim vTamFonteCabecalhoNegritoTitulo As Integer
        Dim vTamFonteLaudoRodape As Integer


        ' The margins start from the shared module's values and are then widened: the top moves up
        ' by 60, the right by 50 and the bottom by 60. For example, a module bottom margin of 1000
        ' puts the footer line and signature rows against a bottom of 1060.
        vMargemEsquerda = modJalnenex.vMargemEsquerda
        vMargemTopo = modJalnenex.vMargemTopo - 60
        vMargemDireita = modJalnenex.vMargemDireita + 50
        vMargemInferior = modJalnenex.vMargemInferior + 60
        vPenPreta = New Pen(Color.Black, 1)
        vPenCinza = New Pen(Color.Gray, 1)
        ' vMaxLinhas is recomputed from the page height after the header is drawn.
        ' vAssinaturasNaLinha stays 3, and at the end of the page the two are only compared to
        ' decide whether another page follows.
        vMaxLinhas = 1
        vAssinaturasNaLinha = 3
        vLinhaAssinaturas = 0

        ' These two strings are font family names, not sizes. The first is used for regular and
        ' small text, the second for the bold header and title fonts built below.
        vTamFonteCabecalho = "Verdana"
        vTamFonteCabecalhoNegrito = "Arial"

        ' When vModelo is 1, both families switch to Courier New, so every font on this page is
        ' monospaced. At the end of a page vModelo is reloaded from the next record, so the choice
        ' follows the record being printed on the following page.
        If vModelo = 1 Then
            vTamFonteCabecalho = "Courier New"
            vTamFonteCabecalhoNegrito = "Courier New"
            vPenPreta.Dispose()
            vPenCinza.Dispose()
            vPenPreta = New Pen(Color.Black, 1)
            vPenCinza = New Pen(Color.Gray, 1)
        End If

        ' Body text is 10 pt, the bold title is 12 pt and the footer and signature texts are 6 pt.
        ' The 10 pt footnote font also sets the letter height used for vertical spacing.
        vFonteLaudoCabecalho = New Font(vTamFonteCabecalho, 10)
        vFonteLaudoCabecalhoNegrito = New Font(vTamFonteCabecalhoNegrito, 10, FontStyle.Bold)
        vFonteLaudoCabecalhoNegritoTitulo = New Font(vTamFonteCabecalhoNegrito, 12, FontStyle.Bold)
        vFonteLaudoRodape = New Font(vTamFonteCabecalho, 6)
        vFonteLaudoNotaRodape = New Font(vTamFonteCabecalho, 10)
        vfontecabecalho2 = New Font(vTamFonteCabecalho, 8)
        vFonteImpresso = New Font(vTamFonteCabecalho, 6)
        vFonteLaudoTitulo = New Font(vTamFonteCabecalho, 10, FontStyle.Bold)

        Dim vFontePadrao As Font = New Font(vTamFonteCabecalho, 10)
        Dim vFontedataliberacao As Font = New Font(vTamFonteCabecalho, 10)
        Dim vFontedatacoleta As Font

        vFonteLaudoCabecalho.Dispose()
        vFonteLaudoCabecalho = New Font(vTamFonteCabecalho, 10)

        ' calcula a altura das letras
        Dim vAlturaLetra
        ' vAlturaLetra is declared without a type, so it is an Object holding the Single line
        ' height for this Graphics. That height is the step used to stack the grouped header lines
        ' and the gap under the patient block.
        vAlturaLetra = vFonteLaudoNotaRodape.GetHeight(Relatorio.Graphics)

        Dim vNomeExame As String
        Dim vNomePaciente As String
        Dim vRG As String
        Dim vCPF As String
        Dim vCelular As String

        vNomeExame = ""
        vNomePaciente = ""
        vRG = ""
        vCPF = ""
        vCelular = ""

        Dim vProtocolo As String
        Dim vIdade As String
        Dim vIdadeInteiro As Integer


        vProtocolo = ""
        vIdade = ""
        vIdadeInteiro = 0

        Dim vData As String
        Dim vCodigoPedido As String
        Dim vSexo As String
        Dim vSexoInteiro As Integer = 2

        vData = ""
        vCodigoPedido = ""
        vSexo = ""

        Dim vRequisitante As String
        Dim vConvenio As String
        Dim vPlano As String

        vRequisitante = ""
        vConvenio = ""
        vPlano = ""

        Dim vExame As String
        Dim vMaterial As String

        vExame = ""
        vMaterial = ""


        Dim vTextoResultado As String

        vTextoResultado = ""

        Dim vidpedidoexamelaudo As Integer = CInt(lblidpedidoexamelaudo.Text)

        Dim vtextolaudo As StringBuilder
        vtextolaudo = New StringBuilder
        vtextolaudo.Append("")

        Dim vNomeRTPrincipal As String
        Dim vRegistroRTPrincipal As String


        Dim vSigla, vnumeroconselho, vnumeroconselhoant As String
        Dim vUFsigla As String

        Dim vCnes As String
        Dim vEndereco, vTelefone, vCelular2, vSiteWeb As String

        Dim vlogradouro As String
        Dim vBairro, vcep, vPontoreferencia As String

        Dim vemail As String
        Dim vcnpj As String
        Dim vAgruparEndereco As Boolean
        Dim vNumeroCNAE As String

        vcnes = ""
        vEndereco = ""
        vTelefone = ""
        vCelular2 = ""
        vSiteWeb = ""
        vUFsigla = ""
        vSigla = ""
        vnumeroconselho = ""

        vlogradouro = ""
        vBairro = ""
        vcep = ""
        vPontoreferencia = ""

        vemail = ""
        vcnpj = ""
        vAgruparEndereco = True
        vNumeroCNAE = ""

        Dim vNotaRodape As String
        Dim vNotaRodapeAnt As String
        Dim vNotaLinhas As Integer

        vNotaRodape = ""
        vNotaRodapeAnt = ""
        vNotaLinhas = 10

        Dim vlinhavazia As Boolean

        Dim vassinatura As String
        Dim vassinaturaant As String
        Dim vNomeResponsavel As String
        Dim vRegistroResponsavel As String

        vassinatura = ""
        vNomeResponsavel = ""
        vRegistroResponsavel = ""

        Dim vAssinaturasAnt As Integer = 0

        Dim vPosicaoHorizontalAssinaturas As Integer

        Dim vleiaute As String
        Dim vtipoleiaute As String
        Dim vpropriedade As Integer
        Dim vpropriedadeant As Integer
        Dim vImprimirPropriedade As Boolean

        Dim vintArquivo As Integer
        Dim vNomeArquivo As String
        Dim vIdExameLaudoAnt As Integer
        Dim vidconselho As Integer
        Dim vImprimirResult As Boolean
        Dim vIdpedidoexamelaudoresultado As Integer
        Dim vrt As String
        Dim vLinhasResultadoText As String
        Dim vResultadoText As String
        Dim vResultadol As Integer


        vRegistroRTPrincipal = ""
        vnumeroconselhoant = ""

        vLinhasResultadoText = ""
        vResultadoText = ""

        vPosicaoHorizontalAssinaturas = 0

        Dim objDSParametro As New clnParametros

        ' Parameter row 1 holds the laboratory identity. Its fields are copied into locals here
        ' before the header draws them.
        objDSParametro.Buscar("idparametro", 1)

        vcnes = objDSParametro.cnes
        vUFsigla = objDSParametro.ufconselho
        vEndereco = objDSParametro.endereco
        vTelefone = ""
        ' The telephone and cellphone are each used only when they differ from their blank mask
        ' literal. In the single-line nested If, the Else belongs to the inner If, so a cellphone
        ' is added after a slash when a telephone exists and stands alone otherwise.
        If objDSParametro.telefone <> "(  )     -" Then vTelefone = objDSParametro.telefone
        If objDSParametro.celular <> "(  )      -" Then If vTelefone <> "" Then vTelefone = vTelefone + "/" + objDSParametro.celular Else vTelefone = objDSParametro.celular
        vnumeroconselho = objDSParametro.numeroconselho
        vSiteWeb = objDSParametro.siteweb
        vNumeroCNAE = objDSParametro.cnae

        ' Street plus number and district, city and state feed the ungrouped address layout, while
        ' vEndereco carries the single address used when addresses are grouped.
        vlogradouro = objDSParametro.logradouro + ", " + objDSParametro.numero
        vBairro = objDSParametro.bairro + " - " + objDSParametro.municipio + "/" + objDSParametro.uf
        vcep = objDSParametro.cep
        vPontoreferencia = objDSParametro.pontoreferencia
        vemail = objDSParametro.emailprincipal
        vAgruparEndereco = objDSParametro.agruparendereco
        vcnpj = ""
        ' The CNPJ text is built only when the parameter has one, formatted by MascaraCpfCnpj with
        ' kind "J". Otherwise it stays empty and the header draws an empty string at its position.
        If objDSParametro.cnpj <> "" Then vcnpj = "CNPJ: " + MascaraCpfCnpj(objDSParametro.cnpj, "J")

        ' Registra as fontes dos dados do cabeçalho do laudo
        Dim vFontecabecalho1 = New Font(vTamFonteCabecalho, objDSParametro.tamfontfantasia)
        ' From here on each header element has its own point size read from the parameter row, all
        ' in the family chosen above. vfontecabecalho2 is rebuilt at the address size, replacing
        ' the fixed 8 pt font made earlier.
        vfontecabecalho2.Dispose()
        vfontecabecalho2 = New Font(vTamFonteCabecalho, objDSParametro.tamfontendereco)
        Dim vfontecabecalho3 = New Font(vTamFonteCabecalho, objDSParametro.tamfonttelefone)
        Dim vfontecabecalho4 = New Font(vTamFonteCabecalho, objDSParametro.tamfontrt)
        Dim vfontecabecalho5 = New Font(vTamFonteCabecalho, objDSParametro.tamfontnumreg)
        Dim vfontecabecalho6 = New Font(vTamFonteCabecalho, objDSParametro.tamfontidentificacao)
        Dim vfontecabecalho7 = New Font(vTamFonteCabecalho, objDSParametro.tamfontlogradouro)
        Dim vfontecabecalho8 = New Font(vTamFonteCabecalho, objDSParametro.tamfontbairrocidadeuf)
        Dim vfontecabecalho9 = New Font(vTamFonteCabecalho, objDSParametro.tamfontcep)
        Dim vfontecabecalho10 = New Font(vTamFonteCabecalho, objDSParametro.tamfontpontoref)
        Dim vfontecabecalho11 = New Font(vTamFonteCabecalho, objDSParametro.tamfontsite)
        Dim vfontecabecalho12 = New Font(vTamFonteCabecalho, objDSParametro.tamfontemail)
        Dim vfontecabecalho13 = New Font(vTamFonteCabecalho, objDSParametro.tamfontecnpj)

        ' The RT name and registration are filled only when the employee lookup returns exactly
        ' one record. Otherwise they stay empty and the "RT:" texts print without a name.
        If Not IsDBNull(objDSParametro.idfuncionariort) Then
            Dim objFNRT As New clnFuncionarios
            objFNRT.Buscar("idfuncionario", objDSParametro.idfuncionariort)
            If objFNRT.NumRegistros = 1 Then
                vNomeResponsavel = objFNRT.nome
                vRegistroResponsavel = objFNRT.registrocompleto
            End If
            objFNRT = Nothing

        End If

        ' The council abbreviation prefixes the laboratory registration number in the header. If
        ' there is not exactly one match it stays empty.
        Dim objConselhos As New clnConselhos
        objConselhos.Buscar("idconselho", objDSParametro.idconselho)
        If objConselhos.NumRegistros = 1 Then
            vSigla = objConselhos.sigla
        End If

        Dim objPedidos As New clnPedidos
        ' The order is always taken from the first row of dspedidosexames, so every page of the
        ' job shares one order's patient, requester and insurer. That table must have at least one
        ' row, or Rows(0) throws.
        objPedidos.Buscar("idpedido", dspedidosexames.Tables(0).Rows(0).Item("idpedido"))
        vIdade = ""
        If objPedidos.NumRegistros = 1 Then
            vCodigoPedido = objPedidos.idpedido
            vData = objPedidos.data
            If Not IsDBNull(objPedidos.protocolo) Then vProtocolo = objPedidos.protocolo
            ' The age text stored on the order takes priority. The client's age text is used below
            ' only when the order supplied none.
            If Not IsDBNull(objPedidos.idadestr) Then vIdade = objPedidos.idadestr
        Else
            vCodigoPedido = "NÃO ENC."
            vData = ""
        End If


        Dim objClientes As New clnClientes
        Dim objArquivo As IO.MemoryStream
        ' Patient, requester, insurer and plan each come from one lookup keyed by the order's ids.
        ' Any result other than exactly one record prints "NÃO ENCONTRADO" in that header slot.
        objClientes.Buscar("idcliente", objPedidos.idcliente)
        objArquivo = Nothing

        If objClientes.NumRegistros = 1 Then
            vNomePaciente = objClientes.nome
            If vIdade = "" Then
                vIdade = objClientes.idadestr
            End If
            vSexo = objClientes.sexostr
            vIdadeInteiro = objClientes.idadeint
            vSexoInteiro = objClientes.sexo
            vRG = objClientes.rg
            If Not IsDBNull(objClientes.cpf) Then vCPF = objClientes.cpf
            If Not IsDBNull(objClientes.telefonecelular) Then vCelular = objClientes.telefonecelular

            ' The photo blob is read only when header photos are enabled and the client has a
            ' stored photo file name. Otherwise objArquivo stays Nothing and no photo is drawn.
            If vMostraFotoCabecalho Then
                If objClientes.arquivofoto <> "" Then

                    Dim data As New clsDados
                    objArquivo = data.retornaBlobDeArquivoMyEmStream("tbclientes", "idcliente", objClientes.idcliente, "foto", "")

                End If
            End If
        Else
            vNomePaciente = "NÃO ENCONTRADO"
        End If

        Dim objRequisitantes As New clnRequisitantes
        objRequisitantes.Buscar("idrequisitante", objPedidos.idrequisitante)

        If objRequisitantes.NumRegistros = 1 Then
            vRequisitante = objRequisitantes.nome
        Else
            vRequisitante = "NÃO ENCONTRADO"
        End If

        ' Convenio
        Dim objConvenios As New clnConvenios
        objConvenios.Buscar("idconvenio", objPedidos.idconvenio)
        If objConvenios.NumRegistros = 1 Then
            vConvenio = objConvenios.nome
        Else
            vConvenio = "NÃO ENCONTRADO"
        End If

        'plano
        Dim objConvenioplano As New clnConvenioplanos
        objConvenioplano.Buscar("idconvenioplano", objPedidos.idconvenioplano)
        If objConvenioplano.NumRegistros = 1 Then
            vPlano = objConvenioplano.descricao
        Else
            vPlano = "NÃO ENCONTRADO"
        End If

        Dim vy As Integer = CInt(vMargemTopo)

        Dim vColunaAtual = vMargemEsquerda

        Dim vMaiorAltura As Integer = 0
        ' The laboratory header (logo, address, contacts and registrations) is drawn on each page
        ' only when vusarcabelcalho is set. The parameter row is read again here only to fetch the
        ' logo blob.
        If vusarcabelcalho Then
            Dim objRDSParametro As New clnParametros
            Dim objArquivoLogo As IO.MemoryStream = Nothing

            objRDSParametro.Buscar("idparametro", 1)
            If objRDSParametro.NumRegistros = 1 Then
                If objRDSParametro.arquivofoto <> "" Then
                    Dim data1 As New clsDados
                    objArquivoLogo = data1.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")

                End If
            End If

            objRDSParametro = Nothing

            ' The logo's left edge is the left margin plus vColunaLogo, while vLinhaLogo is used
            ' as an absolute y. The Using block disposes the image right after drawing.
            If Not objArquivoLogo Is Nothing Then
                Using vImagemLogo As Drawing.Image = Drawing.Image.FromStream(objArquivoLogo)
                    Relatorio.Graphics.DrawImage(vImagemLogo, vMargemEsquerda + CInt(vColunaLogo), CInt(vLinhaLogo))
                End Using
            End If

            If vAgruparEndereco Then
                If (vColunaEndereco + vLinhaEndereco > 0) Then Relatorio.Graphics.DrawString(vEndereco, vfontecabecalho2, Brushes.Black, vMargemEsquerda + vColunaEndereco, vLinhaEndereco, New StringFormat())
            Else
                If (vLinhalogradouro + vColunalogradouro > 0) Then Relatorio.Graphics.DrawString(vlogradouro, vfontecabecalho7, Brushes.Black, vMargemEsquerda + vColunalogradouro, vLinhalogradouro, New StringFormat())
                If (vLinhabairrocidadeuf + vColunabairrocidadeuf > 0) Then Relatorio.Graphics.DrawString(vBairro, vfontecabecalho8, Brushes.Black, vMargemEsquerda + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat())
                If (vLinhacep + vColunacep > 0) Then Relatorio.Graphics.DrawString(vcep, vfontecabecalho9, Brushes.Black, vMargemEsquerda + vColunacep, vLinhacep, New StringFormat())
            End If

            If (vLinhapontoref + vColunapontoref > 0) Then Relatorio.Graphics.DrawString(vPontoreferencia, vfontecabecalho10, Brushes.Black, vMargemEsquerda + vColunapontoref, vLinhapontoref, New StringFormat())
            If (vLinhasite + vColunasite > 0) Then Relatorio.Graphics.DrawString(vSiteWeb, vfontecabecalho11, Brushes.Black, vMargemEsquerda + vColunasite, vLinhasite, New StringFormat())
            If (vLinhaemail + vColunaemail > 0) Then Relatorio.Graphics.DrawString(vemail, vfontecabecalho12, Brushes.Black, vMargemEsquerda + vColunaemail, vLinhaemail, New StringFormat())
            If (vLinhacnpj + vColunacnpj > 0) Then Relatorio.Graphics.DrawString(vcnpj, vfontecabecalho13, Brushes.Black, vMargemEsquerda + vColunacnpj, vLinhacnpj, New StringFormat())

            ' In grouped mode the telephone, RT and registration lines sit 1, 2 and 3 letter
            ' heights below their configured lines. For example, a letter height of 16 and
            ' vLinhaRt 40 put the RT line at 72. Here the telephone is gated on the address
            ' position rather than its own.
            If vAgruparEndereco Then

                If (vColunaEndereco + vLinhaEndereco > 0) Then Relatorio.Graphics.DrawString("Telefone: " + vTelefone + " ", vfontecabecalho3, Brushes.Black, vMargemEsquerda + vColunaTelefone, vLinhaTelefone + 1 * vAlturaLetra, New StringFormat())
                If (vColunaRt + vLinhaRt > 0) Then Relatorio.Graphics.DrawString("RT: " + vNomeResponsavel + " Registro: " + vRegistroResponsavel, vfontecabecalho4, Brushes.Black, vMargemEsquerda + vColunaRt, vLinhaRt + 2 * vAlturaLetra, New StringFormat())
                ' The registration text is the council abbreviation and number, then a CNES part
                ' only when the CNES is not empty, then a CNAE part unless the number equals the
                ' literal it is compared with. IIf evaluates both branches, which here are only
                ' string joins.
                If (vColunaRegistro + vLinhaRegistro > 0) Then Relatorio.Graphics.DrawString("Reg. Lab.: " + vSigla + " " + vnumeroconselho & IIf(vcnes <> "", " CNES Nº " + vcnes + " ", " ") & IIf(vNumeroCNAE <> "0000000", " CNAE Nº " + vNumeroCNAE, ""), vfontecabecalho5, Brushes.Black, vMargemEsquerda + vColunaRegistro, vLinhaRegistro + 3 * vAlturaLetra, New StringFormat())
            Else
                If (vLinhaTelefone + vColunaTelefone > 0) Then Relatorio.Graphics.DrawString("Telefone: " + vTelefone + " ", vfontecabecalho3, Brushes.Black, vMargemEsquerda + vColunaTelefone, vLinhaTelefone, New StringFormat())
                If (vColunaRt + vLinhaRt > 0) Then Relatorio.Graphics.DrawString("RT: " + vNomeResponsavel + " Registro: " + vRegistroResponsavel, vfontecabecalho4, Brushes.Black, vMargemEsquerda + vColunaRt, vLinhaRt, New StringFormat())
                If (vColunaRegistro + vLinhaRegistro > 0) Then Relatorio.Graphics.DrawString("Reg. Lab.: " + vSigla + " " + vnumeroconselho & IIf(vcnes <> "", " CNES Nº " + vcnes + " ", " ") & IIf(vNumeroCNAE <> "0000000", " CNAE Nº " + vNumeroCNAE, ""), vfontecabecalho5, Brushes.Black, vMargemEsquerda + vColunaRegistro, vLinhaRegistro, New StringFormat())
            End If


            vy = vy + vAlturaLetra
            vy = vy + 70
        End If



        'colunas do cabeçalho
        Dim vRotuloPaciente As String
        Dim vRotuloCodigo As String
        Dim vRotuloMedico As String
        Dim vRotuloData As String
        Dim vRotuloIdade As String
        Dim vRotuloConvenio As String
        Dim vRotuloPlano As String
        Dim vRotuloProtocolo As String
        Dim vRotuloSexo As String
        Dim vRotuloCPF As String
        Dim vRotuloRG As String
        Dim vRotuloCelular As String

        vRotuloPaciente = ""
        vRotuloCodigo = ""
        vRotuloMedico = ""
        vRotuloData = ""
        vRotuloIdade = ""
        vRotuloConvenio = ""
        vRotuloPlano = ""
        vRotuloProtocolo = ""
        vRotuloSexo = ""
        vRotuloCPF = ""
        vRotuloRG = ""
        vRotuloCelular = ""

        ' Each label prefix is printed only when its switch is on; when it is off, the value
        ' prints without a label.
        If modJalnenex.vRotuloPaciente Then vRotuloPaciente = "Paciente: "
        If modJalnenex.vRotuloCodigo Then vRotuloCodigo = "Código: "
        If modJalnenex.vRotuloMedico Then vRotuloMedico = "Dr(a). : "
        If modJalnenex.vRotuloData Then vRotuloData = "Data: "
        If modJalnenex.vRotuloConvenio Then vRotuloConvenio = "Convênio: "
        If modJalnenex.vRotuloPlano Then vRotuloPlano = "Plano: "
        If modJalnenex.vRotuloRG Then vRotuloRG = "RG/Identidade: "
        If modJalnenex.vRotuloProtocolo Then vRotuloProtocolo = "Protocolo: "
        If modJalnenex.vRotuloCPF Then vRotuloCPF = "CPF: "
        If modJalnenex.vRotuloCelular Then vRotuloCelular = "Celular: "

        ' With header photos on, the 80 by 80 photo is drawn 30 units right of vColunaData. Age,
        ' code, sex, date, protocol and plan then shift 90 units left, while patient, requester,
        ' insurer, RG, CPF and cellphone keep their columns.
        Dim vAdd As Integer = 0
        If vMostraFotoCabecalho Then vAdd = 90


        If vMostraFotoCabecalho Then
            If Not objArquivo Is Nothing Then
                Using vImagemFoto As Drawing.Image = Drawing.Image.FromStream(objArquivo)
                    Relatorio.Graphics.DrawImage(vImagemFoto, CInt(vColunaData + 30), CInt(vLinhaPaciente), 80, 80)
                End Using
            End If
        End If

        ' Patient block positions are absolute page coordinates, unlike the laboratory header,
        ' which adds the left margin. Mid keeps only the first 55 characters of the patient name.
        Relatorio.Graphics.DrawString(vRotuloPaciente + Mid(vNomePaciente, 1, 55), vfontecabecalho6, Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat())
        If vLinhaPaciente > vMaiorAltura Then vMaiorAltura = vLinhaPaciente

        Relatorio.Graphics.DrawString(vIdade, vfontecabecalho6, Brushes.Black, vColunaIdade - vAdd, vLinhaIdade, New StringFormat())
        If vLinhaIdade > vMaiorAltura Then vMaiorAltura = vLinhaIdade

        Relatorio.Graphics.DrawString(vRotuloCodigo + vCodigoPedido, vfontecabecalho6, Brushes.Black, vColunaCodigo - vAdd, vLinhaCodigo, New StringFormat())
        If vLinhaCodigo > vMaiorAltura Then vMaiorAltura = vLinhaCodigo

        Relatorio.Graphics.DrawString(vRotuloMedico + vRequisitante, vfontecabecalho6, Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat())
        If vLinhaMedico > vMaiorAltura Then vMaiorAltura = vLinhaMedico

        Relatorio.Graphics.DrawString(vSexo, vfontecabecalho6, Brushes.Black, vColunaSexo - vAdd, vLinhaSexo, New StringFormat())
        If vLinhaSexo > vMaiorAltura Then vMaiorAltura = vLinhaSexo


        Relatorio.Graphics.DrawString(vRotuloData + vData, vfontecabecalho6, Brushes.Black, vColunaData - vAdd, vLinhaData, New StringFormat())
        If vLinhaData > vMaiorAltura Then vMaiorAltura = vLinhaData

        Relatorio.Graphics.DrawString(vRotuloProtocolo + vProtocolo, vfontecabecalho6, Brushes.Black, vColunaProtocolo - vAdd, vLinhaProtocolo, New StringFormat())
        If vLinhaProtocolo > vMaiorAltura Then vMaiorAltura = vLinhaProtocolo

        Relatorio.Graphics.DrawString(vRotuloConvenio + vConvenio, vfontecabecalho6, Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat())
        If vLinhaConvenio > vMaiorAltura Then vMaiorAltura = vLinhaConvenio

        Relatorio.Graphics.DrawString(vRotuloPlano + vPlano, vfontecabecalho6, Brushes.Black, vColunaPlano - vAdd, vLinhaPlano, New StringFormat())
        If vLinhaPlano > vMaiorAltura Then vMaiorAltura = vLinhaPlano

        ' The RG line counts toward the lowest line even when its position hides it. CPF and
        ' cellphone count only when they have a value, and the cellphone must also differ from its
        ' blank mask.
        If vColunaRG + vLinhaRG > 0 Then
            Relatorio.Graphics.DrawString(vRotuloRG + vRG, vfontecabecalho6, Brushes.Black, vColunaRG, vLinhaRG, New StringFormat())
        End If
        If vLinhaRG > vMaiorAltura Then vMaiorAltura = vLinhaRG

        If vCPF <> "" Then
            If vColunaCPF + vLinhaCPF > 0 Then
                Relatorio.Graphics.DrawString(vRotuloCPF + vCPF, vfontecabecalho6, Brushes.Black, vColunaCPF, vLinhaCPF, New StringFormat())
            End If
            If vLinhaCPF > vMaiorAltura Then vMaiorAltura = vLinhaCPF
        End If

        If vCelular <> "" And vCelular <> "(  )      -" Then
            If vColunaCelular + vLinhaCelular > 0 Then
                Relatorio.Graphics.DrawString(vRotuloCelular + vCelular, vfontecabecalho6, Brushes.Black, vColunaCelular, vLinhaCelular, New StringFormat())
            End If
            If vLinhaCelular > vMaiorAltura Then vMaiorAltura = vLinhaCelular
        End If


        ' The rule under the patient block becomes the vertical origin for the exam title and the
        ' result text that follow.
        vy = vMaiorAltura
        vy = vy + vAlturaLetra
        Relatorio.Graphics.DrawLine(vPenPreta, vMargemEsquerda, vy, vMargemDireita, vy)

        ' The page's margin height is measured in footnote-font lines, less 4. For example, a
        ' height of 900 and a line height of 16 give CInt(56.25 - 4) = 52.
        vMaxLinhas = CInt(Relatorio.MarginBounds.Height / vFonteLaudoNotaRodape.GetHeight(Relatorio.Graphics) - 4)

        Dim vDataLiberacao As String
        Dim vHorarioLiberacao As String
        Dim vResponsavelLiberacao As String
        Dim vDiliberacaodata As StringBuilder
        Dim vCtr As Integer

        Dim vNomeRTAnt As String

        Dim vNomeRTAnt2 As String
        Dim vRegistroRTAnt2 As String
        Dim vContarAssinaturas As Integer

        Dim vNomeRTAnt3 As String
        Dim vRegistroRTAnt3 As String

        Dim vRespLiberacao As Boolean
        Dim vResp3 As MsgBoxResult

        vNomeRTAnt = ""

        vNomeRTAnt2 = "special"
        vRegistroRTAnt2 = ""

        vNomeRTAnt3 = "sp"
        vRegistroRTAnt3 = ""

        vContarAssinaturas = 0


        vDiliberacaodata = New StringBuilder

        vDataLiberacao = ""

        vHorarioLiberacao = ""
        vResponsavelLiberacao = ""
        vDiliberacaodata = New StringBuilder
        vNomeRTPrincipal = ""

        vCtr = 0

        ' Imprime a data de liberação do laudo
        Dim vNomeLiberacao As String
        Dim vRegistroLiberacao As String

        vNomeLiberacao = ""
        vRegistroLiberacao = ""

        ' A release text is built only for a non-null release date whose year is after 1900,
        ' giving "Liberação: date" plus the time when one is stored. Otherwise vDiliberacaodata
        ' stays empty and no release line is printed.
        If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao")) Then
            If (Year(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao")) > 1900) Then
                vDiliberacaodata.Append("Liberação: " & dslaudo.Tables(0).Rows(registroAtualLaudo).Item("dataliberacao"))
                If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("horarioliberacao")) Then vDiliberacaodata.Append(" " & dslaudo.Tables(0).Rows(registroAtualLaudo).Item("horarioliberacao"))
                ' The releasing user's name is used by default. It is replaced by the employee's
                ' name and full registration only when exactly one employee is linked to that user
                ' and that employee has a signature file. An unknown user gives "NÃO ENCONTRADO!".
                If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("usuarioliberacao")) Then

                    Dim objUsuarios As New clnUsuarios
                    objUsuarios.Buscar("idusuario", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("usuarioliberacao"))

                    If objUsuarios.NumRegistros = 1 Then
                        vNomeLiberacao = objUsuarios.nome
                        Dim objFuncionarios As New clnFuncionarios
                        objFuncionarios.Buscar("idusuario", objUsuarios.idusuario)
                        If objFuncionarios.NumRegistros = 1 Then

                            If objFuncionarios.arquivoassinatura <> "" Then
                                vNomeLiberacao = objFuncionarios.nome
                                vRegistroLiberacao = objFuncionarios.registrocompleto
                            End If

                        End If


                    Else
                        vNomeLiberacao = "NÃO ENCONTRADO!"

                    End If

                End If
            End If
        End If


        Dim vFontetextoliberacao As Font

        ' Both the release font and the collection font refer to the 12 pt bold title font itself,
        ' not to copies. They are therefore released along with it at the end and never disposed
        ' on their own.
        vFontetextoliberacao = vFonteLaudoCabecalhoNegritoTitulo

        vFontedatacoleta = vFontetextoliberacao

        Dim vDatacoleta As String

        Dim vNotaderodapeAgrupar As String
        Dim videxamelaudo As Integer
        Dim vPermiteAgrupar As Boolean

        vNotaderodapeAgrupar = ""

        ' Obtém o tipo de leiaute do laudo (Leiaute genérico ou leiaute de folha)
        Dim vTipoLeiauteImpresaoLaudo As String
        vTipoLeiauteImpresaoLaudo = ""

        Dim vMetodologia As String
        vMetodologia = ""
        Dim vIdpropriedade As Integer
        Dim vTranscreverResultado As Boolean
        videxamelaudo = 0


        ' The report definition maps layout code 0, 1 or 2 to Genérico, Folha or Específico in the
        ' form field vTipoLeiaute. Any other code leaves the previous value, and that value then
        ' filters the property search below.
        Dim objExamelaudo As New clnExameslaudos
        objExamelaudo.Buscar("idexamelaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo"))
        If objExamelaudo.NumRegistros = 1 Then
            vNotaderodapeAgrupar = objExamelaudo.notaderodape
            If objExamelaudo.tipoleiaute = 0 Then
                vTipoLeiaute = "Genérico"
            ElseIf objExamelaudo.tipoleiaute = 1 Then
                vTipoLeiaute = "Folha"
            ElseIf objExamelaudo.tipoleiaute = 2 Then
                vTipoLeiaute = "Específico"
            End If

            Dim objMetodologia As New clnMetodologias

            objMetodologia.Buscar("idmetodologia", objExamelaudo.idmetodologia)
            If objMetodologia.NumRegistros = 1 Then
                vMetodologia = objMetodologia.descricao
            End If
            objMetodologia = Nothing

        End If

        ' The exam's permiteagrupar flag decides whether the exam name and its rule are printed
        ' above the result. With grouping allowed, the result starts right under the patient
        ' block.
        Dim objExames As New clnExames
        objExames.Buscar("idexame", objExamelaudo.idexame, "", "", False)

        vPermiteAgrupar = objExames.permiteagrupar

        objExamelaudo = Nothing
        objExames = Nothing

        Dim objExameslaudospropriedades As New clnExameslaudospropriedades

        ' dsPrint is reloaded on each page with the properties of the current record's report,
        ' filtered by layout, and qtdRegPropriedades receives their count. The first property's
        ' id, or 0 when there is none, selects the stored result.
        dsPrint = objExameslaudospropriedades.Pesquisar("idexamelaudo", "=", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo"), "System.String", vTipoLeiaute)

        qtdRegPropriedades = dsPrint.Tables(0).Rows.Count

        vidpropriedade = 0

        If dsPrint.Tables(0).Rows.Count > 0 Then
            vidpropriedade = dsPrint.Tables(0).Rows(0).Item("idexamelaudopropriedade")
        End If
        ' Exame, material and datacoleta must be non-null in the current row, because converting
        ' DBNull to String throws.
        vExame = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("exame")
        vMaterial = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("material")
        vDatacoleta = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("datacoleta")

        ' The title is drawn at the current vy. vy then moves down one title-font line and a
        ' full-width rule is drawn, so the result text starts below it.
        If Not vPermiteAgrupar Then
            Relatorio.Graphics.DrawString(vExame, vFonteLaudoCabecalhoNegritoTitulo, Brushes.Black, vMargemEsquerda, vy, New StringFormat())

            vy = CInt(vy + vFonteLaudoCabecalhoNegritoTitulo.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawLine(vPenPreta, vMargemEsquerda, vy, vMargemDireita, vy)

        End If

        Dim objIDPedidosexameslaudosresultados As New clnPedidosexameslaudosresultados


        ' The result is looked up by the record's id together with the selected property. When
        ' none exists, a message box is shown, only the header is drawn, and HasMorePages keeps
        ' its default of False, ending the job without advancing registroAtualLaudo.
        objIDPedidosexameslaudosresultados.Buscar2("idpedidoexamelaudo", CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo")), "idexamelaudopropriedade", vidpropriedade)

        Dim vLinhasTexto As String
        vLinhasTexto = ""

        If objIDPedidosexameslaudosresultados.NumRegistros = 0 Then
            MsgBox("Nada para imprimir...", MsgBoxStyle.Information, Me.Text)
        Else
            txtresultadofolha.Text = objIDPedidosexameslaudosresultados.resultadotextogrande
            txtresultadofolha.Text = objIDPedidosexameslaudosresultados.resultadotextogrande

            ' Each £ becomes a backslash and each ¥ an apostrophe before the text is assigned as
            ' RTF, whose control words begin with backslashes.
            txtresultadofolha.Rtf = Replace(Replace(objIDPedidosexameslaudosresultados.resultadotextograndertf, "£", "\"), "¥", "'")

            ' The print control receives the same plain text and RTF as the visible box. Only its
            ' content is measured and printed on the page.
            RichTextBoxPrintCtrl1.Text = objIDPedidosexameslaudosresultados.resultadotextogrande

            RichTextBoxPrintCtrl1.Rtf = Replace(Replace(objIDPedidosexameslaudosresultados.resultadotextograndertf, "£", "\"), "¥", "'")

            ' The rich text is laid out starting 75 units above the current vertical position, from
            ' checkPrint (0 for a new record, else where the previous page stopped). The return
            ' value is the character position where printing stopped.
            checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint, RichTextBoxPrintCtrl1.TextLength, Relatorio, CInt(vy - 75))

            ' This is a provisional value; the block at the end of the page sets HasMorePages
            ' again from checkPrint and the record index.
            If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
                Relatorio.HasMorePages = True
            Else
                Relatorio.HasMorePages = False
            End If
            If Not vPermiteAgrupar Then
                vLinhaAssinaturas = vy + vAssinaturasNaLinha * vAlturaLetra
            End If
            If vLinhaAssinaturas >= vMargemInferior Then

                vLinhaAssinaturas = vMargemInferior - 200

            End If
            If vLinhaAssinaturas < vMargemInferior - 100 Then vLinhaAssinaturas = vMargemInferior - 100

            ' vAgruparAssinaturas picks the id used to find the signature record. When it is off,
            ' the form label's id is used; when it is on, the current row's idpedidoexamelaudo is
            ' used. Only the second path falls back to listing staff when no record exists.
            If Not vAgruparAssinaturas Then

                Dim objAssinaturas As New clnPedidoexameslaudosass

                objAssinaturas.Buscar("idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text))

                If objAssinaturas.NumRegistros = 1 Then

                    ' The signature image's top-left corner is half the right margin plus 150, and
                    ' 100 above the bottom. With right 800 and bottom 1000 that is (550, 900); the
                    ' name, registration and release lines go 40, 30 and 20 above the bottom in
                    ' that same column.
                    If objAssinaturas.arquivoassinatura <> "" Then

                        Dim objArquivoAssinatura As IO.MemoryStream = Nothing

                        Dim data As New clsDados

                        objArquivoAssinatura = data.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text), "assinatura", "")

                        If Not objArquivoAssinatura Is Nothing Then
                            Using vImagemAssinatura As Drawing.Image = Drawing.Image.FromStream(objArquivoAssinatura)
                                Relatorio.Graphics.DrawImage(vImagemAssinatura, CSng(vMargemDireita / 2) + 150, CSng(vMargemInferior - 100))
                            End Using
                        End If
                    End If

                    ' The RT name and registration print at the bottom left only when the RT
                    ' header position is configured, the same test the header uses.
                    If vColunaRt + vLinhaRt > 0 Then
                        Relatorio.Graphics.DrawString("RT: " + vNomeResponsavel, vFonteImpresso, Brushes.Black, vMargemEsquerda, vMargemInferior - 40, New StringFormat())
                        Relatorio.Graphics.DrawString(vRegistroResponsavel, vFonteImpresso, Brushes.Black, vMargemEsquerda, vMargemInferior - 30, New StringFormat())
                    End If

                    If vNomeLiberacao <> "" Then Relatorio.Graphics.DrawString(vNomeLiberacao, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 40, New StringFormat())

                    If vNomeLiberacao <> "" Then Relatorio.Graphics.DrawString(vRegistroLiberacao, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 30, New StringFormat())
                    ' The release date and time line is printed only when vImprimirLiberacao is
                    ' set and a release text was built above.
                    If vImprimirLiberacao Then
                        If vDiliberacaodata.ToString <> "" Then Relatorio.Graphics.DrawString(vDiliberacaodata.ToString, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 20, New StringFormat())

                    End If
                End If
                objAssinaturas = Nothing

            Else
                Dim objpropriedades As New clnPedidoexameslaudosass
                objpropriedades.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"))
                If objpropriedades.NumRegistros = 1 Then

                    If objpropriedades.arquivoassinatura <> "" Then
                        Dim objArquivoAssinatura As IO.MemoryStream = Nothing

                        Dim data As New clsDados

                        ' The image is fetched by the current row's idpedidoexamelaudo, the same
                        ' id used by the record check above.
                        objArquivoAssinatura = data.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo")), "assinatura", "")

                        If Not objArquivoAssinatura Is Nothing Then
                            Using vImagemAssinatura As Drawing.Image = Drawing.Image.FromStream(objArquivoAssinatura)
                                Relatorio.Graphics.DrawImage(vImagemAssinatura, CSng(vMargemDireita / 2) + 150, CSng(vMargemInferior - 100))
                            End Using
                        End If
                    End If

                    If vColunaRt + vLinhaRt > 0 Then
                        Relatorio.Graphics.DrawString("RT: " + vNomeResponsavel, vFonteImpresso, Brushes.Black, vMargemEsquerda, vMargemInferior - 40, New StringFormat())
                        Relatorio.Graphics.DrawString(vRegistroResponsavel, vFonteImpresso, Brushes.Black, vMargemEsquerda, vMargemInferior - 30, New StringFormat())
                    End If

                    If vNomeLiberacao <> "" Then Relatorio.Graphics.DrawString(vNomeLiberacao, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 40, New StringFormat())

                    If vNomeLiberacao <> "" Then Relatorio.Graphics.DrawString(vRegistroLiberacao, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 30, New StringFormat())

                    If vImprimirLiberacao Then
                        If vDiliberacaodata.ToString <> "" Then Relatorio.Graphics.DrawString(vDiliberacaodata.ToString, vFonteImpresso, Brushes.Black, CSng(vMargemDireita / 2) + 150, vMargemInferior - 20, New StringFormat())

                    End If
                    objpropriedades = Nothing

                Else
                    ' Imprime as assinaturas 
                    Dim objFuncionariosAss As New clnFuncionarios

                    ' When no signature record exists, each employee with biomedicofarmaceutico -1
                    ' is fetched, and those with status 0 are printed side by side at the bottom.
                    ' The release text goes to the left edge beneath them, whatever
                    ' vImprimirLiberacao holds.
                    Dim dsparametros As DataSet = objFuncionariosAss.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")

                    Dim vColunaAss As Integer = 0
                    For i As Integer = 0 To dsparametros.Tables(0).Rows.Count - 1
                        If dsparametros.Tables(0).Rows(i).Item("status") = 0 Then
                            ' Buscar reloads the same object for each row, so the name and
                            ' registration read right after it belong to that row's employee.
                            objFuncionariosAss.Buscar("idfuncionario", dsparametros.Tables(0).Rows(i).Item("idfuncionario"))
                            vNomeLiberacao = objFuncionariosAss.nome
                            vRegistroLiberacao = objFuncionariosAss.registrocompleto

                            ' The column follows the count of active names already printed, and
                            ' a fifth active one ends the loop. Slots are left, +160, +318 (303 +
                            ' 15) and +469 (444 + 25).
                            If vColunaAss = 0 Then
                                vPosicaoHorizontalAssinaturas = vMargemEsquerda

                            ElseIf vColunaAss = 1 Then
                                vPosicaoHorizontalAssinaturas = vMargemEsquerda + 160

                            ElseIf vColunaAss = 2 Then
                                vPosicaoHorizontalAssinaturas = vMargemEsquerda + 303
                                vPosicaoHorizontalAssinaturas = vPosicaoHorizontalAssinaturas + 15

                            ElseIf vColunaAss = 3 Then
                                vPosicaoHorizontalAssinaturas = vMargemEsquerda + 444
                                vPosicaoHorizontalAssinaturas = vPosicaoHorizontalAssinaturas + 25
                            Else
                                Exit For
                            End If
                            Relatorio.Graphics.DrawString(vNomeLiberacao, vFonteImpresso, Brushes.Black, vPosicaoHorizontalAssinaturas, vMargemInferior - 40, New StringFormat())
                            Relatorio.Graphics.DrawString(vRegistroLiberacao, vFonteImpresso, Brushes.Black, vPosicaoHorizontalAssinaturas, vMargemInferior - 30, New StringFormat())
                            vColunaAss = vColunaAss + 1
                        End If
                    Next

                    If vDiliberacaodata.ToString <> "" Then Relatorio.Graphics.DrawString(vDiliberacaodata.ToString, vFonteImpresso, Brushes.Black, vMargemEsquerda, vMargemInferior - 20, New StringFormat())
                    dsparametros = Nothing
                    objFuncionariosAss = Nothing
                End If
            End If
            ' The footer is a gray line on the bottom margin with the print date and time plus
            ' version text under it at the left, and the page number 50 units left of the right
            ' margin.
            vy = CInt(vMargemTopo)
            Relatorio.Graphics.DrawLine(vPenCinza, vMargemEsquerda, vMargemInferior, vMargemDireita, vMargemInferior)
            Relatorio.Graphics.DrawString(DateTime.Now.ToString() + " - Jalnenex v" + vVersao, vFonteLaudoRodape, Brushes.Gray, vMargemEsquerda, vMargemInferior, New StringFormat())
            Relatorio.Graphics.DrawString("Pag. " + (paginaAtual).ToString, vFonteLaudoRodape, Brushes.Gray, vMargemDireita - 50, vMargemInferior, New StringFormat())
            ' paginaAtual grows by one for each page that reaches the footer and is not reset
            ' here, so numbering runs on across records in one job.
            paginaAtual += 1

            vy = CInt(vMargemTopo)
            ' Only a record whose result text is all printed is left; the next one starts at its
            ' first character.
            If checkPrint >= RichTextBoxPrintCtrl1.TextLength Then
                checkPrint = 0
                registroAtualLaudo += 1
            End If
            ' While result text remains, the next page goes on with this record. Past the last
            ' record, the index wraps to 0 so the next print job starts at the first record.
            If checkPrint > 0 Then
                Relatorio.HasMorePages = True
            ElseIf registroAtualLaudo >= (qtdRegLaudos) Then
                registroAtualLaudo = 0
                Relatorio.HasMorePages = False
            Else
                ' VB And binds tighter than Or. A new page therefore follows either when 3 exceeds
                ' vMaxLinhas, which needs a margin height of about 6.5 footnote lines or less, or
                ' when the next record's exam differs from vexameatual. For example, vexameatual
                ' 12 and a next idexame of 15 start a new page, store 15, and load that row's
                ' modelo for the next page's fonts.
                If (vAssinaturasNaLinha > vMaxLinhas) And (registroAtualLaudo <= (qtdRegLaudos - 1)) Or (vexameatual <> dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexame")) Then
                    Relatorio.HasMorePages = True
                    vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexame")
                    vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("modelo")
                Else
                    Relatorio.HasMorePages = False
                End If
            End If
        End If

        ' Every font and pen created in this call is disposed here, on both the result path and
        ' the nothing-to-print path. The release and collection font aliases go with the title
        ' font.
        vFonteLaudoTitulo.Dispose()
        vFonteLaudoCabecalhoNegrito.Dispose()
        vFonteLaudoCabecalhoNegritoTitulo.Dispose()
        vFonteLaudoRodape.Dispose()
        vFonteLaudoCabecalho.Dispose()
        vFonteLaudoNotaRodape.Dispose()
        vfontecabecalho2.Dispose()
        vFonteImpresso.Dispose()
        vFontePadrao.Dispose()
        vFontedataliberacao.Dispose()
        vFontecabecalho1.Dispose()
        vfontecabecalho3.Dispose()
        vfontecabecalho4.Dispose()
        vfontecabecalho5.Dispose()
        vfontecabecalho6.Dispose()
        vfontecabecalho7.Dispose()
        vfontecabecalho8.Dispose()
        vfontecabecalho9.Dispose()
        vfontecabecalho10.Dispose()
        vfontecabecalho11.Dispose()
        vfontecabecalho12.Dispose()
        vfontecabecalho13.Dispose()
        vPenPreta.Dispose()
        vPenCinza.Dispose()

    End Sub

End Class ' FIM DA DECLARAÇÃO DO FORMULÁRIO 
