' Prints laudos as a PrintPage handler, one laudo per page run. It builds the letterhead from the
' laboratory parameters, or from the request's institution when that option is on, and looks up
' the request, patient, requester, convênio and plan. Each header element is drawn only at its
' configured position. It then loads the laudo's stored RTF result into RichTextBoxPrintCtrl1 and
' prints it from checkPrint, so a long result spreads over several PrintPage calls, with
' signatures and a footer drawn after it. The form-level registroAtualLaudo, checkPrint,
' qtdRegLaudos and vModelo carry the state between calls: registroAtualLaudo must index a row of
' dslaudo, and the method advances it, resets it to 0 after the last laudo and sets HasMorePages
' to match.
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO
Imports System.Text

Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page for the laudo at registroAtualLaudo. The page holds the letterhead, the
    ''' patient and request block, the exam's rich-text result, the signatures and the footer. It
    ''' then sets HasMorePages so the next PrintPage call continues with the rest of the result
    ''' (checkPrint) or, once it is all printed, with the following laudo (registroAtualLaudo).
    ''' </summary>
    Private Sub rptLaudoFolha(sender As Object,
                          Relatorio As System.Drawing.Printing.PrintPageEventArgs)

        ' Page geometry comes from the form's margin fields. The drawing start sits 60 units above
        ' the top margin, the footer rule 60 below the bottom margin, and the right end of
        ' horizontal rules 50 beyond the right margin. For example, with vMargemTopo 100 and
        ' vMargemInferior 1000, drawing starts at 40 and the footer line is at 1060.
        Dim vnCol As Single = vMargemEsquerda
        Dim vnLin As Single = vMargemTopo - 60
        Dim vnLinRodape As Single = vMargemInferior + 60
        Dim vnColFimRodape As Single = vMargemDireita + 50

        Dim vnFonte As Font,
            vnFonteTitulo As Font,
            vnFonteNormal As Font,
            vnFonteDetalhe As Font,
            vnFonteDetalheNegrito As Font,
            vnFonteDetalheMenor As Font,
            vnFonteData As Font,
            vnFonteCodigoBarras As Font

        Dim vnPen As New Pen(Color.Black, 1)
        Dim vnPenTracejado As New Pen(Color.LightGray, 0.5)

        ' vnTotaLinhas is the number of normal-font line heights between the exam title and the
        ' signature row. The grouped-signature branch raises it by 5 for each extra row of
        ' signers.
        Dim vnLinhas = 1, vnTotaLinhas = 3
        Dim vnLinhafotoassinatura = 0

        ' vModelo is read before any font is built, so the modelo of the current laudo decides the
        ' whole font set of this page. Modelo 1 switches both families to Courier New and makes
        ' the dashed footer pen a darker, thicker gray.
        Dim vModeloFonte = "Verdana"
        Dim vModeloFonteLinho = "Arial"
        If vModelo = 1 Then
            vModeloFonte = "Courier New"
            vModeloFonteLinho = "Courier New"
            vnPen = New Pen(Color.Black, 1)
            vnPenTracejado = New Pen(Color.Gray, 1)
        End If

        vnFonteCodigoBarras = New Font(vModeloFonte, 10)
        vnFonte = New Font(vModeloFonteLinho, 10, FontStyle.Bold)
        vnFonteTitulo = New Font(vModeloFonteLinho, 12, FontStyle.Bold)
        vnFonteData = New Font(vModeloFonte, 6)
        vnFonteNormal = New Font(vModeloFonte, 10)
        vnFonteDetalhe = New Font(vModeloFonte, 8)
        vnFonteDetalheMenor = New Font(vModeloFonte, 6)
        vnFonteDetalheNegrito = New Font(vModeloFonte, 10, FontStyle.Bold)
        Dim vnfontegrande = New Font(vModeloFonte, 10)
        Dim vnfontegrandenegrito = New Font(vModeloFonte, 10)

        ' This is the height of one line of the 10-point normal font, measured on the printer
        ' Graphics. It is held as Object, so expressions such as 2 * vnaltura and the additions to
        ' vLinha are resolved at run time. It is the unit used for header offsets and for the gap
        ' under the patient block.
        Dim vnaltura As Object = vnFonteNormal.GetHeight(Relatorio.Graphics)

        ' variaveis a serem usadas na impressão
        Dim vPaciente As String = ""
        Dim vAdm As String = ""
        Dim vNasc As String = ""
        Dim vIdade As Integer = 0
        Dim vCodigo As String = ""
        Dim vSexo As String = ""
        Dim vSexoInt As Integer = 2
        Dim vEncaminhante As String = ""
        Dim vDataPedido As String = ""
        Dim vExame As String = ""
        Dim vMaterial As String = ""
        Dim vconvenio As String = ""
        Dim vplano As String = ""
        Dim vRG As String = ""
        Dim vMatricula As String = ""
        Dim vdatacoleta As String = ""
        Dim vhoracoleta As String = ""
        Dim vCPFs As String = ""
        Dim vCelular As String = ""
        Dim vNomeUsuarioLiberacao As String = ""
        Dim vCNSUsuarioLiberacao As String = ""
        Dim vRegUsuarioLiberacao As String = ""
        Dim vNotaderodape As String = ""
        Dim vnaoincrementarLinhaRef = False

        ' This first value only needs lblidpedidoexamelaudo to hold an integer, because CInt
        ' throws otherwise. It is replaced further down with the id from the current dslaudo row,
        ' and that id is the one used to find the result and the signature.
        Dim vIdPedidoCab = CInt(lblidpedidoexamelaudo.Text)

        Dim vIdPropriedadeAtual = 0

        Dim vMetologia = ""

        Dim vTextoImprimir As System.Text.StringBuilder = New System.Text.StringBuilder

        ' The builder stays empty unless the laudo has a release date. The signature blocks test
        ' for an empty builder to decide whether a release line is printed at all.
        vTextoImprimir.Append("")

        'dados da empresa
        Dim vLogradouro = ""
        Dim vBairroMinCidadeuf = ""
        Dim vCep = ""
        Dim vPontoRef = ""
        Dim vEmailPrincipal = ""
        Dim vAgruparEndereco = True
        Dim nomeRazao = ""
        Dim nomeFantasia = ""
        Dim endereco = ""
        Dim telefone = ""
        Dim sitewebfooter = ""
        Dim cnes = ""
        Dim vTextoConselho = ""
        Dim numeroconselho = ""
        Dim ufconselho = ""
        Dim vNumeroQTR = ""
        Dim vLocPaciente = ""

        Dim vnnumerolinharef As Integer = 0
        Dim vTextoAssinaturas As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim vChaveCab = ""
        Dim vLeiaute = 10

        Dim vImpExameagrupado = False

        Dim vrtnome = ""
        Dim vrtreg = ""
        Dim vrtCNS = ""
        ' Visual Basic names are case-insensitive, so the vCNAE assignments below write to this
        ' local. Clearing it for an institution header therefore only affects the current page.
        Dim vcnae = ""
        Dim li2 = 0

        Dim vquantidadeLinhasAssin = 0
        Dim vquantidadeColunasAssin = 0
        Dim vLinhaTextoAss = 130
        Dim vColunaTextoAss = 130

        Dim vProtocoloCab = ""

        Dim vAusarCabecalhoInst = False
        Dim vIdinstituicao = 0

        ' The laboratory settings always come from the parameters row with id 1. Several fields
        ' assigned from it, such as vRtRodape, vNascimento and vImpNomeAbaixoLogo, are not
        ' declared here, so every page refreshes them from the database.
        Dim parametros = New clnParametros
        parametros.Buscar("idparametro", 1)
        cnes = parametros.cnes
        ufconselho = parametros.ufconselho
        endereco = parametros.endereco
        vRtRodape = parametros.rtrodape

        vAusarCabecalhoInst = parametros.usarcabinstituicoes

        telefone = ""

        ' Phones equal to the unfilled mask pattern count as absent. When both numbers are filled
        ' they are joined by a slash, for example "(11) 1234-5678/(11) 91234-5678". When only the
        ' mobile is filled it stands alone.
        If parametros.telefone <> "(  )     -" Then telefone = parametros.telefone

        If parametros.celular <> "(  )      -" Then
            If telefone <> "" Then
                telefone = telefone + "/" + parametros.celular
            Else
                telefone = parametros.celular
            End If
        End If

        numeroconselho = parametros.numeroconselho
        sitewebfooter = parametros.siteweb
        vCNAE = parametros.cnae
        vNascimento = parametros.nascimento

        vImpNomeAbaixoLogo = parametros.impnomeabaixologo

        nomeRazao = parametros.nomerazao
        nomeFantasia = parametros.nomefantasia
        vLogradouro = parametros.logradouro + ", " + parametros.numero
        vBairroMinCidadeuf = parametros.bairro + " - " + parametros.municipio + "/" + parametros.uf
        vCep = parametros.cep
        vPontoRef = parametros.pontoreferencia
        vEmailPrincipal = parametros.emailprincipal
        Dim vcnpj = ""

        If parametros.cnpj <> "" Then
            vcnpj = "CNPJ: " + MascaraCpfCnpj(parametros.cnpj, "J")
        End If

        ' The signature font defaults to 6 points and takes the configured size only when it is
        ' present and at least 5. A stored 4 still prints at 6, while 8 prints at 8.
        Dim tamassinatura As Integer = 6
        If Not IsDBNull(parametros.tamfontassinatura) Then
            If parametros.tamfontassinatura >= 5 Then
                tamassinatura = parametros.tamfontassinatura
            End If

        End If

        Dim vTamfonteAss As Font = New Font(vModeloFonte, tamassinatura)

        ' Every header font is sized from its own parameter column. A Font constructor rejects
        ' sizes that are not positive, so each of these columns needs a size above zero.
        Dim tamfontfantasia As Object = New Font(vModeloFonte, parametros.tamfontfantasia)
        Dim tamfontendereco As Object = New Font(vModeloFonte, parametros.tamfontendereco)
        Dim tamfonttelefone As Object = New Font(vModeloFonte, parametros.tamfonttelefone)
        Dim tamfontrt As Object = New Font(vModeloFonte, parametros.tamfontrt)
        Dim tamfontlogradouro As Object
        Dim tamfontbairrocidadeuf As Object
        Dim tamfontcep As Object
        Dim tamfontpontoref As Object
        Dim tamfontemail As Object
        Dim tamfontsite As Object
        Dim tamfontecnpj As Object
        Dim tamfontnumreg As Object
        Dim tamfontidentificacao As Object

        tamfontnumreg = New Font(vModeloFonte, parametros.tamfontnumreg)
        tamfontidentificacao = New Font(vModeloFonte, parametros.tamfontidentificacao)
        vAgruparEndereco = parametros.agruparendereco

        tamfontlogradouro = New Font(vModeloFonte, parametros.tamfontlogradouro)
        tamfontbairrocidadeuf = New Font(vModeloFonte, parametros.tamfontbairrocidadeuf)
        tamfontcep = New Font(vModeloFonte, parametros.tamfontcep)
        tamfontpontoref = New Font(vModeloFonte, parametros.tamfontpontoref)
        tamfontsite = New Font(vModeloFonte, parametros.tamfontsite)
        tamfontemail = New Font(vModeloFonte, parametros.tamfontemail)
        tamfontecnpj = New Font(vModeloFonte, parametros.tamfontecnpj)


        'carrega o nome do RT
        If Not IsDBNull(parametros.idfuncionariort) Then

            Dim enumFuncionariosRT As New clnFuncionarios()
            enumFuncionariosRT.Buscar("idfuncionario", parametros.idfuncionariort)

            If enumFuncionariosRT.NumRegistros = 1 Then
                vrtnome = enumFuncionariosRT.nome
                vrtreg = enumFuncionariosRT.registrocompleto

                If Not IsDBNull(enumFuncionariosRT.cns) Then

                    If enumFuncionariosRT.cns <> "" Then

                        vrtCNS = " CNS: " + enumFuncionariosRT.cns

                    End If

                End If

            End If

            enumFuncionariosRT = Nothing

        End If


        Dim enumConselhos = New clnConselhos()
        enumConselhos.Buscar("idconselho", parametros.idconselho)
        If enumConselhos.NumRegistros = 1 Then
            vTextoConselho = enumConselhos.sigla
        End If

        Dim enumPedidos As New clnPedidos()
        ' The request is always taken from the first row of dspedidosexames, not from the current
        ' laudo row. Every laudo printed in this job therefore shares the same request, patient
        ' and requester header.
        enumPedidos.Buscar("idpedido", dspedidosexames.Tables(0).Rows(0)("idpedido"))
        vAdm = ""


        ' When the request is not found, the code reads "NÃO ENC." and vIdinstituicao keeps 0, so
        ' the institution header is never used for that page.
        If enumPedidos.NumRegistros = 1 Then
            vCodigo = CStr(enumPedidos.idpedido)
            vDataPedido = CStr(enumPedidos.data)
            If Not IsDBNull(enumPedidos.idadestr) Then
                vAdm = enumPedidos.idadestr
            End If

            vNumeroQTR = enumPedidos.numeroquarto
            vLocPaciente = enumPedidos.localizacaopaciente

            If Not IsDBNull(enumPedidos.protocolo) Then
                vProtocoloCab = enumPedidos.protocolo

            End If

            vIdinstituicao = enumPedidos.idinstituicao

        Else
            vCodigo = "NÃO ENC."
            vDataPedido = ""
        End If

        ' usar cabecalho das instituições e existir uma instituição associada ao pedido
        If vAusarCabecalhoInst And vIdinstituicao > 0 Then

            Dim enumInstituicoes = New clnInstituicoes
            enumInstituicoes.Buscar("idinstituicao", vIdinstituicao)
            If enumInstituicoes.NumRegistros = 1 Then

                nomeRazao = enumInstituicoes.razaosocial
                nomeFantasia = enumInstituicoes.razaosocial

                endereco = enumInstituicoes.endereco
                vLogradouro = enumInstituicoes.logradouro + ", " + enumInstituicoes.numero
                vBairroMinCidadeuf = enumInstituicoes.bairro + " - " + enumInstituicoes.municipio + "/" + enumInstituicoes.uf
                vCep = "CEP: " + enumInstituicoes.cep
                vPontoRef = ""
                vEmailPrincipal = enumInstituicoes.email
                vcnpj = ""

                If enumInstituicoes.cnpj <> "" Then
                    vcnpj = "CNPJ: " + MascaraCpfCnpj(enumInstituicoes.cnpj, "J")

                End If

                numeroconselho = enumInstituicoes.numeroconselho
                ufconselho = enumInstituicoes.ufconselho

                If enumInstituicoes.idconselho > 0 Then

                    enumConselhos.Buscar("idconselho", enumInstituicoes.idconselho)

                    If enumConselhos.NumRegistros = 1 Then
                        vTextoConselho = enumConselhos.sigla
                    End If

                Else
                    vColunaRegistro = 0
                    vLinhaRegistro = 0
                End If

                cnes = enumInstituicoes.cnes
                vCNAE = ""
                vColunaRt = 0
                vLinhaRt = 0
            End If
            enumInstituicoes = Nothing
        End If

        Dim enumClientes = New clnClientes()
        enumClientes.Buscar("idcliente", enumPedidos.idcliente)

        Dim vIMG As System.IO.MemoryStream = Nothing

        vNasc = ""

        ' The vet flag is read once before the record-count check and read again after it, inside
        ' the found branch, where the species and breed lookups use it.
        Dim vVetPedido As Boolean = enumClientes.vet

        'verifica se é pedido vet
        Dim vdescespecie = ""
        Dim videspecie = 0
        Dim vdescraca = ""

        Dim vNomeResponsavel = ""


        If enumClientes.NumRegistros = 1 Then
            vPaciente = enumClientes.nome

            ' The age text stored on the request takes precedence; the patient's own age text is
            ' used only when the request supplied none.
            If vAdm = "" Then
                vAdm = enumClientes.idadestr
            End If

            If Not IsDBNull(enumClientes.datanascimento) Then
                vNasc = "Nasc.: " + FormatDateTime(enumClientes.datanascimento, DateFormat.ShortDate)
            End If

            vSexo = enumClientes.sexostr
            vIdade = enumClientes.idadeint
            vSexoInt = enumClientes.sexo

            vRG = enumClientes.rg

            If Not IsDBNull(enumClientes.matriculaconvenio) Then
                vMatricula = enumClientes.matriculaconvenio
            End If

            If Not IsDBNull(enumClientes.cpf) Then
                vCPFs = enumClientes.cpf
            End If

            If Not IsDBNull(enumClientes.telefonecelular) Then
                vCelular = enumClientes.telefonecelular
            End If

            ' The patient photo is fetched only when the photo option is on and the patient row
            ' names a photo file. The blob comes from the foto column of tbclientes and stays
            ' Nothing otherwise, which suppresses the drawing further down.
            If vMostraFotoCabecalho Then

                If enumClientes.arquivofoto <> "" Then

                    'pesquisar arquivo
                    Dim dados As New clsDados

                    vIMG = dados.retornaBlobDeArquivoMyEmStream("tbclientes", "idcliente", enumClientes.idcliente, "foto", "")

                End If

            End If


            'verifica se é pedido vet
            vVetPedido = enumClientes.vet
            ' Species and breed descriptions are looked up only for vet patients whose ids are not
            ' null. A lookup that does not return exactly one row leaves the description empty.
            If vVetPedido And Not IsDBNull(enumClientes.idespecie) Then
                Dim regEspecie As New clnEspecie
                regEspecie.Buscar("idespecie", enumClientes.idespecie)
                If regEspecie.NumRegistros = 1 Then
                    vdescespecie = regEspecie.descricao
                    videspecie = regEspecie.idespecie
                End If

            End If

            If vVetPedido And Not IsDBNull(enumClientes.idraca) Then
                Dim regraca As New clnRacas
                regraca.Buscar("idraca", enumClientes.idraca)
                If regraca.NumRegistros = 1 Then
                    vdescraca = regraca.descricao
                End If

            End If

            vNomeResponsavel = IIf(Not IsDBNull(enumClientes.nomeresponsavel), enumClientes.nomeresponsavel, "")

        Else
            vPaciente = "NÃO ENCONTRADO"
        End If

        Dim enumRequisitantes = New clnRequisitantes()
        enumRequisitantes.Buscar("idrequisitante", enumPedidos.idrequisitante)
        If enumRequisitantes.NumRegistros = 1 Then

            vEncaminhante = enumRequisitantes.nome

            ' The requester's council number and state are appended only when a number other than
            ' "0" exists. For example, name N with number 12345 and state SP gives "N 12345/SP",
            ' and an institution adds " - " and its corporate name after that.
            If Not IsDBNull(enumRequisitantes.numeronoconselho) Then
                If enumRequisitantes.numeronoconselho <> "0" Then
                    vEncaminhante = vEncaminhante + " " + enumRequisitantes.numeronoconselho & IIf(Not IsDBNull(enumRequisitantes.ufconselhodeclasse), "/" + enumRequisitantes.ufconselhodeclasse, "")
                End If

            End If
        Else
            vEncaminhante = "NÃO ENCONTRADO"
        End If

        If enumPedidos.idinstituicao <> 0 Then
            Dim enumInst = New clnInstituicoes
            enumInst.Buscar("idinstituicao", enumPedidos.idinstituicao)
            If enumInst.NumRegistros = 1 Then
                vEncaminhante = vEncaminhante + " - " + enumInst.razaosocial
            End If
            enumInst = Nothing
        End If

        ' A convênio or plan that cannot be found prints as "NÃO ENCONTRADO" instead of an empty
        ' field.
        Dim enumConvenios = New clnConvenios()
        enumConvenios.Buscar("idconvenio", enumPedidos.idconvenio)
        If enumConvenios.NumRegistros = 1 Then

            vconvenio = enumConvenios.nome

        Else
            vconvenio = "NÃO ENCONTRADO"
        End If

        Dim enumConveniosplanos = New clnConvenioplanos()
        enumConveniosplanos.Buscar("idconvenioplano", enumPedidos.idconvenioplano)
        If enumConveniosplanos.NumRegistros = 1 Then

            vplano = enumConveniosplanos.descricao
        Else
            vplano = "NÃO ENCONTRADO"
        End If

        ' vLinhamaior records the lowest row used by the patient block. The separator line and the
        ' exam title are placed one line height under it.
        Dim vLinhamaior As Integer = 0
        Dim vLinha As Integer = vnLin

        ' verifica se é para usar o cabeçalho impresso
        If (vusarcabelcalho Or Me.chkEmail.Checked) Then

            Dim vIMGCab As System.IO.MemoryStream

            ' The laboratory logo comes from parameters row 1. With the institution header active,
            ' an institution that has its own logo file replaces it.
            Dim parametrosCab = New clnParametros
            vIMGCab = Nothing
            parametrosCab.Buscar("idparametro", 1)

            If parametrosCab.NumRegistros = 1 Then
                If parametrosCab.arquivofoto <> "" Then

                    'pesquisar arquivo
                    Dim dados As New clsDados
                    vIMGCab = dados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")

                End If
            End If
            parametrosCab = Nothing

            ' usar cabecalho das instituições e existir uma instituição associada ao pedido
            If vAusarCabecalhoInst And vIdinstituicao > 0 Then
                Dim enumInstituicoes = New clnInstituicoes
                enumInstituicoes.Buscar("idinstituicao", vIdinstituicao)
                If enumInstituicoes.NumRegistros = 1 Then
                    If enumInstituicoes.arquivofoto <> "" Then

                        'pesquisar arquivo
                        Dim dados As New clsDados
                        vIMGCab = dados.retornaBlobDeArquivoMyEmStream("tbinstituicoes", "idinstituicao", vIdinstituicao, "logo", "")

                    End If
                End If
                enumInstituicoes = Nothing
            End If

            Dim vLinhalogo As Decimal = 0

            ' The logo is placed at the configured logo column and row. vLinhalogo becomes the
            ' logo's pixel height divided by 2.54 and is used as the row for the name printed
            ' under the logo. Without a logo it stays 0, and that name is printed at the top of
            ' the page.
            If vIMGCab IsNot Nothing Then

                Using vImagemLogo As Image = Image.FromStream(vIMGCab)
                Relatorio.Graphics.DrawImage(vImagemLogo, vnCol + CInt(vColunaLogo), CInt(vLinhaLogo))

                vLinhalogo = vImagemLogo.Height / 2.54
                End Using

            End If

            If vImpNomeAbaixoLogo Then
                Relatorio.Graphics.DrawString(nomeRazao, vnFonteNormal, Brushes.Black, vnCol + CInt(vColunaLogo), vLinhalogo, New StringFormat)
            End If

            If vImpFantasia Then

                ' Each letterhead item follows the same rule: it is drawn only when its configured
                ' row plus column is above zero. Leaving both at 0 hides the item. A column of 0
                ' with a row of 50 still draws it at the left margin.
                If vColunaFantasia + vLinhaFantasia > 0 Then
                    Relatorio.Graphics.DrawString(nomeFantasia, tamfontfantasia, Brushes.Black, vnCol + vColunaFantasia, vLinhaFantasia, New StringFormat)
                End If

            End If

            ' In grouped mode a single full address string is printed. Otherwise street and
            ' number, district with city and state, and CEP each get their own position and font.
            If vAgruparEndereco Then

                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString(endereco, tamfontendereco, Brushes.Black, vnCol + vColunaEndereco, vLinhaEndereco, New StringFormat)
                End If

            Else

                If vLinhalogradouro + vColunalogradouro > 0 Then
                    Relatorio.Graphics.DrawString(vLogradouro, tamfontlogradouro, Brushes.Black, vnCol + vColunalogradouro, vLinhalogradouro, New StringFormat)
                End If

                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then
                    Relatorio.Graphics.DrawString(vBairroMinCidadeuf, tamfontbairrocidadeuf, Brushes.Black, vnCol + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat)
                End If

                If vLinhacep + vColunacep > 0 Then
                    Relatorio.Graphics.DrawString(vCep, tamfontcep, Brushes.Black, vnCol + vColunacep, vLinhacep, New StringFormat)
                End If
            End If

            If vLinhapontoref + vColunapontoref > 0 Then
                Relatorio.Graphics.DrawString(vPontoRef, tamfontpontoref, Brushes.Black, vnCol + vColunapontoref, vLinhapontoref, New StringFormat)
            End If

            If vLinhasite + vColunasite > 0 Then
                Relatorio.Graphics.DrawString(sitewebfooter, tamfontsite, Brushes.Black, vnCol + vColunasite, vLinhasite, New StringFormat)

            End If

            If vLinhaemail + vColunaemail > 0 Then
                Relatorio.Graphics.DrawString(vEmailPrincipal, tamfontemail, Brushes.Black, vnCol + vColunaemail, vLinhaemail, New StringFormat)
            End If


            If vLinhacnpj + vColunacnpj > 0 Then
                Relatorio.Graphics.DrawString(vcnpj, tamfontecnpj, Brushes.Black, vnCol + vColunacnpj, vLinhacnpj, New StringFormat)
            End If

            ' CASO o cabeçalho NÃO INCLUIR o RT Registro, Conselho e CNES deve-se chamar aqui
            Dim vcabrt = "RT: " + vrtnome + " Registro: " + vrtreg + vrtCNS

            ' In grouped mode, telephone, RT and laboratory registry are stacked one, two and
            ' three line heights below their configured rows. For example, with vLinhaRt at 100
            ' and a line height of 15, the RT line lands at 130. The telephone here depends on the
            ' address position and on a non-empty number.
            If vAgruparEndereco Then

                If vColunaEndereco + vLinhaEndereco > 0 And telefone <> "" Then
                    Relatorio.Graphics.DrawString("Telefone: " + telefone + " ", tamfonttelefone, Brushes.Black, vnCol + vColunaTelefone, vLinhaTelefone + (1 * vnaltura), New StringFormat)
                End If

                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString(vcabrt, tamfontrt, Brushes.Black, vnCol + vColunaRt, vLinhaRt + (2 * vnaltura), New StringFormat)
                End If

                If vColunaRegistro + vLinhaRegistro > 0 Then

                    ' The registry line joins the council acronym and number, then the CNES and
                    ' the CNAE parts. The CNAE part is left out when the code is seven zeros. With
                    ' acronym XX, number 123, CNES 456 and CNAE 1234567 it reads "Reg. Lab.: XX
                    ' 123 CNES Nº 456  CNAE Nº 1234567". With no CNES it reads "Reg. Lab.: XX 123
                    ' " followed by the CNAE part.
                    Relatorio.Graphics.DrawString("Reg. Lab.: " + vTextoConselho + " " + numeroconselho & IIf(cnes <> "", " CNES Nº " + cnes + " ", " ") & IIf(vCNAE <> "0000000", " CNAE Nº " + vCNAE, ""), tamfontnumreg, Brushes.Black, vnCol + vColunaRegistro, vLinhaRegistro + (3 * vnaltura), New StringFormat)
                End If

            Else

                ' In separate mode, telephone, RT and registry are drawn exactly at their
                ' configured rows. The telephone line is gated only by its own position.
                If vLinhaTelefone + vColunaTelefone > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " + telefone + " ", tamfonttelefone, Brushes.Black, vnCol + vColunaTelefone, vLinhaTelefone, New StringFormat)
                End If

                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString(vcabrt, tamfontrt, Brushes.Black, vnCol + vColunaRt, vLinhaRt, New StringFormat)
                End If

                If vColunaRegistro + vLinhaRegistro > 0 Then
                    Relatorio.Graphics.DrawString("Reg. Lab.: " + vTextoConselho + " " + numeroconselho & IIf(cnes <> "", " CNES Nº " + cnes + " ", " ") & IIf(vCNAE <> "0000000", " CNAE Nº " + vCNAE, ""), tamfontnumreg, Brushes.Black, vnCol + vColunaRegistro, vLinhaRegistro, New StringFormat)
                End If

            End If

            vLinha = vLinha + vnaltura
            vLinha = vLinha + 70

        End If


        Dim rotuloP = ""
        Dim rotuloC = ""
        Dim rotuloMed = ""
        Dim rotuloD = ""
        Dim rotuloPr = ""
        Dim rotuloEx = ""

        Dim rotuloConvenio = ""
        Dim rotuloPlano = ""
        Dim rotuloRG = ""
        Dim rotuloProtocolo = ""
        Dim rotuloMatricula = ""
        Dim rotuloLocalizacaopaciente = ""
        Dim rotuloNumeroquarto = ""
        Dim rotuloCPFs = ""
        Dim rotuloCelular = ""

        ' Field labels are printed only when their option is on; otherwise the bare value is
        ' printed. Vet requests label the first field "Animal:" instead of "Paciente: ".
        If vRotuloPaciente Then
            rotuloP = IIf(Not vVetPedido, "Paciente: ", "Animal:")
        End If

        If vRotuloCodigo Then
            rotuloC = "Código: "
        End If

        If vRotuloMedico Then
            rotuloMed = "Dr(a).  : "
        End If

        If vRotuloData Then
            rotuloD = "Data: "
        End If

        If vRotuloConvenio Then
            rotuloConvenio = "Convênio: "
        End If

        If vRotuloPlano Then
            rotuloPlano = "Plano: "
        End If

        If vRotuloRG Then
            rotuloRG = "RG/Identidade: "
        End If

        If vRotuloMatricula Then
            rotuloMatricula = "Matrícula: "
        End If

        If vRotuloLocalizacaopaciente Then
            rotuloLocalizacaopaciente = "Localização paciente: "
        End If

        If vRotulonumeroquarto Then
            rotuloNumeroquarto = "Nº Quarto/Enfermaria: "
        End If


        If vRotuloCPF Then
            rotuloCPFs = "CPF: "
        End If


        If vRotuloCelular Then
            rotuloCelular = "Celular: "
        End If

        If vRotuloProtocolo Then
            rotuloPr = "Protocolo: "
        End If


        ' With the header photo enabled, age, code, sex, date, protocol and plan shift 90 units
        ' left. The 80 by 80 photo itself is drawn 30 units right of the date column, at the
        ' patient row.
        Dim vaumentarColPaciente = 0

        If vMostraFotoCabecalho Then
            vaumentarColPaciente = 90
        End If

        If vMostraFotoCabecalho Then
            If Not vIMG Is Nothing Then
                Relatorio.Graphics.DrawImage(Image.FromStream(vIMG), CInt(vColunaData + 30), CInt(vLinhaPaciente), 80, 80)
            End If

        End If

        If vColunaPaciente + vLinhaPaciente > 0 Then
            ' The patient name is cut to its first 55 characters so that it does not run into the
            ' next column.
            Relatorio.Graphics.DrawString(rotuloP + Mid(vPaciente, 1, 55), tamfontidentificacao, Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat)
        End If
        ' For patient, age, code, requester, sex, date, protocol, convênio and plan, the row
        ' counts toward vLinhamaior even when the item is hidden by a zero position. Location and
        ' room count only when they are actually drawn.
        If vLinhaPaciente > vLinhamaior Then
            vLinhamaior = vLinhaPaciente
        End If

        If vColunaIdade + vLinhaIdade > 0 Then
            ' The birth-date option decides whether the date of birth ("Nasc.: " plus the short
            ' date) or the age text is printed in the age slot.
            If vNascimento Then
                Relatorio.Graphics.DrawString(vNasc, tamfontidentificacao, Brushes.Black, vColunaIdade - vaumentarColPaciente, vLinhaIdade, New StringFormat)
            Else
                Relatorio.Graphics.DrawString(vAdm, tamfontidentificacao, Brushes.Black, vColunaIdade - vaumentarColPaciente, vLinhaIdade, New StringFormat)
            End If

            If vLinhaIdade > vLinhamaior Then
                vLinhamaior = vLinhaIdade
            End If
        End If


        If vColunaCodigo + vLinhaCodigo > 0 Then
            Relatorio.Graphics.DrawString(rotuloC + vCodigo, tamfontidentificacao, Brushes.Black, vColunaCodigo - vaumentarColPaciente, vLinhaCodigo, New StringFormat)
        End If
        If vLinhaCodigo > vLinhamaior Then
            vLinhamaior = vLinhaCodigo
        End If

        If vColunaMedico + vLinhaMedico > 0 Then
            Relatorio.Graphics.DrawString(rotuloMed + vEncaminhante, tamfontidentificacao, Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat)
        End If
        If vLinhaMedico > vLinhamaior Then
            vLinhamaior = vLinhaMedico
        End If

        If vColunaSexo + vLinhaSexo > 0 Then
            Relatorio.Graphics.DrawString(vSexo, tamfontidentificacao, Brushes.Black, vColunaSexo - vaumentarColPaciente, vLinhaSexo, New StringFormat)
        End If
        If vLinhaSexo > vLinhamaior Then
            vLinhamaior = vLinhaSexo
        End If

        If vColunaData + vLinhaData > 0 Then
            Relatorio.Graphics.DrawString(rotuloD & vDataPedido, tamfontidentificacao, Brushes.Black, vColunaData - vaumentarColPaciente, vLinhaData, New StringFormat)
        End If
        If vLinhaData > vLinhamaior Then
            vLinhamaior = vLinhaData
        End If

        If vColunaProtocolo + vLinhaProtocolo > 0 Then
            Relatorio.Graphics.DrawString(rotuloPr + vProtocoloCab, tamfontidentificacao, Brushes.Black, vColunaProtocolo - vaumentarColPaciente, vLinhaProtocolo, New StringFormat)
        End If
        If vLinhaProtocolo > vLinhamaior Then
            vLinhamaior = vLinhaProtocolo
        End If

        If vColunaConvenio + vLinhaConvenio > 0 Then
            Relatorio.Graphics.DrawString(rotuloConvenio + vconvenio, tamfontidentificacao, Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat)
        End If
        If vLinhaConvenio > vLinhamaior Then
            vLinhamaior = vLinhaConvenio
        End If


        If vColunaPlano + vLinhaPlano > 0 Then

            Relatorio.Graphics.DrawString(rotuloPlano + vplano, tamfontidentificacao, Brushes.Black, vColunaPlano - vaumentarColPaciente, vLinhaPlano, New StringFormat)
        End If
        If vLinhaPlano > vLinhamaior Then
            vLinhamaior = vLinhaPlano
        End If

        ' RG, registration number, location, room, CPF and mobile are printed only when they have
        ' a value, so empty data never leaves a bare label behind.
        If vRG <> "" Then

            If vColunaRG + vLinhaRG > 0 Then
                Relatorio.Graphics.DrawString(rotuloRG + vRG, tamfontidentificacao, Brushes.Black, vColunaRG, vLinhaRG, New StringFormat)
            End If
            If vLinhaRG > vLinhamaior Then
                vLinhamaior = vLinhaRG
            End If
        End If

        If vMatricula <> "" Then

            If vColunaMatricula + vLinhaMatricula > 0 Then
                Relatorio.Graphics.DrawString(rotuloMatricula + vMatricula, tamfontidentificacao, Brushes.Black, vColunaMatricula, vLinhaMatricula, New StringFormat)
            End If
            If vLinhaMatricula > vLinhamaior Then
                vLinhamaior = vLinhaMatricula
            End If
        End If

        If vLocPaciente <> "" Then

            If vLinhaLocalizacaopaciente + vColunaLocalizacaopaciente > 0 Then
                Relatorio.Graphics.DrawString(rotuloLocalizacaopaciente + vLocPaciente, tamfontidentificacao, Brushes.Black, vColunaLocalizacaopaciente, vLinhaLocalizacaopaciente, New StringFormat)
                If vLinhaLocalizacaopaciente > vLinhamaior Then
                    vLinhamaior = vLinhaLocalizacaopaciente
                End If
            End If
        End If

        If vNumeroQTR <> "" Then
            If vLinhanumeroquarto + vColunanumeroquarto > 0 Then
                Relatorio.Graphics.DrawString(rotuloNumeroquarto + vNumeroQTR, tamfontidentificacao, Brushes.Black, vColunanumeroquarto, vLinhanumeroquarto, New StringFormat)
                If vLinhanumeroquarto > vLinhamaior Then
                    vLinhamaior = vLinhanumeroquarto
                End If
            End If
        End If

        If vVetPedido Then
            Dim vcolunaespecia As Double = IIf(vColunaSexo > 0, vColunaSexo, 511.8110236220472)
            Dim vcolunaraca As Double = IIf(vColunaData > 0, vColunaData, 629.9212598425197)


            vLinhamaior = vLinhamaior + 1

            vLinhamaior = vLinhamaior + vnaltura

            Relatorio.Graphics.DrawString("Responsável: " + vNomeResponsavel, tamfontidentificacao, Brushes.Black, vMargemEsquerda, vLinhamaior, New StringFormat)
            Relatorio.Graphics.DrawString("Espécie: " + vdescespecie, tamfontidentificacao, Brushes.Black, vcolunaespecia, vLinhamaior, New StringFormat)
            Relatorio.Graphics.DrawString("Raça: " + vdescraca, tamfontidentificacao, Brushes.Black, vcolunaraca, vLinhamaior, New StringFormat)
        End If

        If vCPFs <> "" Then

            If vColunaCPF + vLinhaCPF > 0 Then
                Relatorio.Graphics.DrawString(rotuloCPFs + vCPFs, tamfontidentificacao, Brushes.Black, vColunaCPF, vLinhaCPF, New StringFormat)
            End If
            If vLinhaCPF > vLinhamaior Then
                vLinhamaior = vLinhaCPF
            End If
        End If

        If vCelular <> "" Then

            If vColunaCelular + vLinhaCelular > 0 Then
                Relatorio.Graphics.DrawString(rotuloCelular + vCelular, tamfontidentificacao, Brushes.Black, vColunaCelular, vLinhaCelular, New StringFormat)
            End If
            If vLinhaCelular > vLinhamaior Then
                vLinhamaior = vLinhaCelular
            End If
        End If

        ' Whatever row the header reached before, the separator line is placed one line height
        ' below the lowest patient row.
        vLinha = vLinhamaior

        vLinha = vLinha + vnaltura


        Relatorio.Graphics.DrawLine(vnPen, vnCol, vLinha, vnColFimRodape, vLinha)

        ' From here on vIdPedidoCab holds the current laudo row's id, and the result and signature
        ' lookups use it.
        vIdPedidoCab = CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idpedidoexamelaudo"))

        vnLinhas = Relatorio.MarginBounds.Height / vnFonteNormal.GetHeight(Relatorio.Graphics) - 4

        ' The release line is built only for a non-null release date with a year after 1900,
        ' giving "Liberação: <date> <time>" when a release time exists.
        If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("dataliberacao")) Then
            If Year(dslaudo.Tables(0).Rows(registroAtualLaudo)("dataliberacao")) > 1900 Then
                vTextoImprimir.Append("Liberação: " & dslaudo.Tables(0).Rows(registroAtualLaudo)("dataliberacao"))

                If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("horarioliberacao")) Then
                    vTextoImprimir.Append(" " & dslaudo.Tables(0).Rows(registroAtualLaudo)("horarioliberacao"))
                End If

                If Not IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao")) Then


                    ' The releasing user's name is the default signer. If that user has an
                    ' employee record with a signature file, the employee's name, CNS, registry,
                    ' signature offsets and signature size replace the defaults: offsets 0 and
                    ' size 130 by 130. An unknown user prints "NÃO ENCONTRADO!".
                    Dim enumUsuarios = New clnUsuarios
                    enumUsuarios.Buscar("idusuario", dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao"))

                    If enumUsuarios.NumRegistros = 1 Then
                        vNomeUsuarioLiberacao = enumUsuarios.nome

                        Dim vBio = New clnFuncionarios
                        vBio.Buscar("idusuario", enumUsuarios.idusuario)

                        If vBio.NumRegistros = 1 Then

                            If vBio.arquivoassinatura <> "" Then
                                vNomeUsuarioLiberacao = vBio.nome

                                If Not IsDBNull(vBio.cns) Then
                                    vCNSUsuarioLiberacao = vBio.cns
                                End If

                                vRegUsuarioLiberacao = vBio.registrocompleto

                                vquantidadeLinhasAssin = vBio.somalinhaass
                                vquantidadeColunasAssin = vBio.somacolunaass

                                vLinhaTextoAss = vBio.alturaass
                                vColunaTextoAss = vBio.larguraass
                            End If
                        End If
                    Else
                        vNomeUsuarioLiberacao = "NÃO ENCONTRADO!"


                    End If


                End If
            End If
        End If

        Dim enumExLaudos As New clnExameslaudos()
        enumExLaudos.Buscar("idexamelaudo", dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo"))
        If enumExLaudos.NumRegistros = 1 Then
            vNotaderodape = enumExLaudos.notaderodape

            vnaoincrementarLinhaRef = enumExLaudos.naoincrementarlinharef

            ' The layout code maps 0, 1 and 2 to "Genérico", "Folha" and "Específico". Any other
            ' value keeps the previous vTipoLeiaute, which is then passed to the properties query
            ' below.
            If enumExLaudos.tipoleiaute = 0 Then
                vTipoLeiaute = "Genérico"
            ElseIf enumExLaudos.tipoleiaute = 1 Then
                vTipoLeiaute = "Folha"
            ElseIf enumExLaudos.tipoleiaute = 2 Then
                vTipoLeiaute = "Específico"
            End If

            Dim enumMetodologia As New clnMetodologias()
            enumMetodologia.Buscar("idmetodologia", enumExLaudos.idmetodologia)
            If enumMetodologia.NumRegistros = 1 Then
                vMetologia = enumMetodologia.descricao
            End If
            enumMetodologia = Nothing
        End If

        ' When the exam allows grouping, no exam title or title rule is drawn on this page.
        Dim enumExames = New clnExames()
        enumExames.Buscar("idexame", enumExLaudos.idexame, "", "", False)
        vImpExameagrupado = enumExames.permiteagrupar

        enumExLaudos = Nothing
        enumExames = Nothing


        ' Only the first property row's id is used to find the text result. With no property rows
        ' the id stays 0, and the result lookup then uses that 0.
        Dim enumExLaudosPropriedades As New clnExameslaudospropriedades()
        dsPrint = enumExLaudosPropriedades.Pesquisar("idexamelaudo", "=", dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo"), "System.String", vTipoLeiaute)
        qtdRegPropriedades = dsPrint.Tables(0).Rows.Count


        If dsPrint.Tables(0).Rows.Count > 0 Then
            vIdPropriedadeAtual = CInt(dsPrint.Tables(0).Rows(0)("idexamelaudopropriedade"))
        End If

        'carrega vexame, vmaterial, vdata, serve apenas para exibir na tela
        vExame = CStr(dslaudo.Tables(0).Rows(registroAtualLaudo)("exame"))
        vMaterial = CStr(dslaudo.Tables(0).Rows(registroAtualLaudo)("material"))
        vdatacoleta = CStr(dslaudo.Tables(0).Rows(registroAtualLaudo)("datacoleta"))
        vhoracoleta = CStr(dslaudo.Tables(0).Rows(registroAtualLaudo)("horariocoleta"))

        If Not vImpExameagrupado Then

            Relatorio.Graphics.DrawString(vExame, vnFonteTitulo, Brushes.Black, vnCol, vLinha, New StringFormat)
            vLinha = vLinha + vnFonteTitulo.GetHeight(Relatorio.Graphics)
            Relatorio.Graphics.DrawLine(vnPen, vnCol, vLinha, vnColFimRodape, vLinha)

        End If

        'Exibe resultados

        Dim enumResultadosTxt As New clnPedidosexameslaudosresultados
        enumResultadosTxt.Buscar2("idpedidoexamelaudo", vIdPedidoCab, "idexamelaudopropriedade", vIdPropriedadeAtual)

        Dim vUnidadoDeMedida = ""

        ' With no result the method shows a message and draws nothing else for this laudo. The
        ' job goes on with the next laudo, or ends after the last one.
        If enumResultadosTxt.NumRegistros = 0 Then

            MsgBox("Nada para imprimir...", vbInformation, Me.Text)
            registroAtualLaudo += 1
            ' More pages are requested only while laudo rows remain. After the last one the index
            ' goes back to 0, so the next print job starts from the first laudo.
            Relatorio.HasMorePages = registroAtualLaudo < qtdRegLaudos
            If Relatorio.HasMorePages Then vModelo = CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("modelo")) Else registroAtualLaudo = 0


        Else

            txtresultadofolha.Text = enumResultadosTxt.resultadotextogrande
            txtresultadofolha.Text = enumResultadosTxt.resultadotextogrande

            ' The stored RTF holds "£" in place of backslashes and "¥" in place of apostrophes.
            ' Both are restored before assigning Rtf; for example "£b x£b0" becomes "\b x\b0".
            ' Assigning Rtf replaces the plain text set just before it.
            txtresultadofolha.Rtf = Replace(Replace(enumResultadosTxt.resultadotextograndertf,
                                                "£", "\"), "¥", "'")

            RichTextBoxPrintCtrl1.Text = enumResultadosTxt.resultadotextogrande

            RichTextBoxPrintCtrl1.Rtf = Replace(Replace(enumResultadosTxt.resultadotextograndertf,
                                                "£", "\"), "¥", "'")

            ' Print returns the index of the first character it did not fit on this page. If it
            ' stopped before TextLength, more pages are requested and checkPrint keeps that index,
            ' so the next page goes on with this laudo from there. It is 0 again once the text is
            ' all printed.
            checkPrint = RichTextBoxPrintCtrl1.Print(checkPrint,
                                                     RichTextBoxPrintCtrl1.TextLength,
                                                     Relatorio, vLinha - 75)

            If checkPrint < RichTextBoxPrintCtrl1.TextLength Then
                Relatorio.HasMorePages = True
            Else
                Relatorio.HasMorePages = False
                checkPrint = 0
            End If

            If Not vImpExameagrupado Then

                vnLinhafotoassinatura = vLinha + (vnTotaLinhas * vnaltura)

            End If

            If vnLinhafotoassinatura >= vnLinRodape Then
                vnLinhafotoassinatura = vnLinRodape - 200
            End If

            If vnLinhafotoassinatura < vnLinRodape - 100 Then
                vnLinhafotoassinatura = vnLinRodape - 100
            End If

            If Not vAgruparAssinaturas Then


                Dim enumexlassinaturas = New clnPedidoexameslaudosass

                ' This path finds the signature record through the current laudo row's id
                ' (vIdPedidoCab), as the grouped path below does.
                enumexlassinaturas.Buscar("idpedidosexameslaudo", vIdPedidoCab)
                ' Signature block for one laudo: the image, the RT in the footer, then the
                ' signer's text stacked upward from the footer line.
                If enumexlassinaturas.NumRegistros = 1 Then
                    If enumexlassinaturas.arquivoassinatura <> "" Then

                        'pesquisar arquivo
                        Dim dados As New clsDados

                        Dim vIMGass As System.IO.MemoryStream = Nothing


                        vIMGass = dados.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", vIdPedidoCab, "assinatura", "")
                        If vIMGass IsNot Nothing Then
                            ' The image is copied into a Bitmap because MakeTransparent exists
                            ' only on Bitmap. The colour of pixel (1, 1) is taken as background
                            ' and made transparent. The image is drawn 150 units right of half the
                            ' rule width, moved by the signer's offsets and stretched to the
                            ' signer's size. With vnColFimRodape at 800 and no offsets, that puts
                            ' it at column 550, 100 above the footer line.
                            Using vImagemAss As Image = Image.FromStream(vIMGass), imag As New Bitmap(vImagemAss)

                            Dim cor As Color = imag.GetPixel(1, 1)
                            imag.MakeTransparent(cor)

                            Relatorio.Graphics.DrawImage(imag, (vnColFimRodape / 2) + 150 + vquantidadeColunasAssin, vnLinRodape - 100 + vquantidadeLinhasAssin, vColunaTextoAss, vLinhaTextoAss)
                            End Using

                        End If
                    End If

                    If vRtRodape Then
                        Relatorio.Graphics.DrawString("RT: " + vrtnome, vTamfonteAss, Brushes.Black, vnCol, vnLinRodape - 40, New StringFormat)
                        Relatorio.Graphics.DrawString(vrtreg, vTamfonteAss, Brushes.Black, vnCol, vnLinRodape - 30, New StringFormat)
                    End If

                    ' The signer's lines go downward in steps of 10: name, registry, CNS, then
                    ' release. With CNS printing on and a CNS present they sit at 50, 40, 30 and
                    ' 20 above the footer. With CNS printing off they sit at 40, 30 and 20. With
                    ' printing on but no CNS, the slot is still used up and the release line drops
                    ' to 10 above the footer.
                    Dim vlinhaass As Integer = 40

                    If vCNSUsuarioLiberacao <> "" And vImprimirCNS Then
                        vlinhaass = 50
                    End If
                    If vNomeUsuarioLiberacao <> "" Then
                        Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao,
                                                vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)
                    End If

                    vlinhaass = vlinhaass - 10

                    If vRegUsuarioLiberacao <> "" Then

                        Relatorio.Graphics.DrawString(vRegUsuarioLiberacao,
                                                vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)

                    End If

                    vlinhaass = vlinhaass - 10


                    If vImprimirCNS Then

                        If vCNSUsuarioLiberacao <> "" Then
                            Relatorio.Graphics.DrawString("CNS: " + vCNSUsuarioLiberacao.ToString, vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)
                        End If

                        vlinhaass = vlinhaass - 10


                    End If

                    If vImprimirLiberacao Then

                        If vTextoImprimir.ToString <> "" Then

                            Relatorio.Graphics.DrawString(vTextoImprimir.ToString, vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)

                        End If


                    End If

                End If

                enumexlassinaturas = Nothing

            Else

                Dim enumexlassinaturas = New clnPedidoexameslaudosass

                ' The record is read through the current row's id column, which holds the same
                ' value as vIdPedidoCab. The drawing that follows matches the single-signature
                ' block.
                enumexlassinaturas.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo)("idpedidoexamelaudo"))
                If enumexlassinaturas.NumRegistros = 1 Then
                    If enumexlassinaturas.arquivoassinatura <> "" Then

                        'pesquisar arquivo
                        Dim dados As New clsDados

                        Dim vIMGass As System.IO.MemoryStream = Nothing


                        vIMGass = dados.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", vIdPedidoCab, "assinatura", "")
                        If vIMGass IsNot Nothing Then
                            Using vImagemAss As Image = Image.FromStream(vIMGass), imag As New Bitmap(vImagemAss)

                            Dim cor As Color = imag.GetPixel(1, 1)
                            imag.MakeTransparent(cor)

                            Relatorio.Graphics.DrawImage(imag, (vnColFimRodape / 2) + 150 + vquantidadeColunasAssin, vnLinRodape - 100 + vquantidadeLinhasAssin, vColunaTextoAss, vLinhaTextoAss)
                            End Using

                        End If
                    End If

                    If vRtRodape Then
                        Relatorio.Graphics.DrawString("RT: " + vrtnome, vTamfonteAss, Brushes.Black, vnCol, vnLinRodape - 40, New StringFormat)
                        Relatorio.Graphics.DrawString(vrtreg, vTamfonteAss, Brushes.Black, vnCol, vnLinRodape - 30, New StringFormat)
                    End If

                    Dim vlinhaass As Integer = 40

                    If vCNSUsuarioLiberacao <> "" And vImprimirCNS Then
                        vlinhaass = 50
                    End If
                    If vNomeUsuarioLiberacao <> "" Then
                        Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao,
                                                vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)
                    End If

                    vlinhaass = vlinhaass - 10

                    If vRegUsuarioLiberacao <> "" Then

                        Relatorio.Graphics.DrawString(vRegUsuarioLiberacao,
                                                vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)

                    End If

                    vlinhaass = vlinhaass - 10


                    If vImprimirCNS Then

                        If vCNSUsuarioLiberacao <> "" Then
                            Relatorio.Graphics.DrawString("CNS: " + vCNSUsuarioLiberacao.ToString, vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)
                        End If

                        vlinhaass = vlinhaass - 10


                    End If

                    If vImprimirLiberacao Then

                        If vTextoImprimir.ToString <> "" Then

                            Relatorio.Graphics.DrawString(vTextoImprimir.ToString, vTamfonteAss, Brushes.Black, (vnColFimRodape / 2) + 150, vnLinRodape - vlinhaass, New StringFormat)

                        End If


                    End If

                    enumexlassinaturas = Nothing

                Else

                    ' Without a signature record, every active employee flagged with -1 as
                    ' biomedicofarmaceutico is printed as a signer, three per row. Columns are the
                    ' left margin, +230 and +460. The first row starts 80 above the footer when
                    ' the query returned more than three employees, counted before the status
                    ' filter. Each later row starts 40 above it, with the registry 10 units lower.
                    Dim vColunapage As Integer = 3
                    Dim li As Integer = 0

                    Dim vlinhaass = 40

                    Dim enumFuncionariosAss = New clnFuncionarios
                    Dim dtFuncionarios As DataSet

                    dtFuncionarios = enumFuncionariosAss.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")

                    If dtFuncionarios.Tables(0).Rows.Count > vColunapage Then
                        vlinhaass = 80
                    End If

                    For f As Integer = 0 To dtFuncionarios.Tables(0).Rows.Count - 1


                        If dtFuncionarios.Tables(0).Rows(f)("status") = 0 Then

                            li = li + 1

                            ' On the fourth active signer li goes back to 1, so the loop never
                            ' reaches the fourth and fifth column branches.
                            If li = vColunapage + 1 Then

                                vnTotaLinhas = vnTotaLinhas + 5

                                vnLinhafotoassinatura = vLinha + (vnTotaLinhas * vnaltura) + 20

                                li = 1
                                vlinhaass = 40
                            End If

                            enumFuncionariosAss.Buscar("idfuncionario", dtFuncionarios.Tables(0).Rows(f)("idfuncionario"))


                            vNomeUsuarioLiberacao = enumFuncionariosAss.nome

                            vRegUsuarioLiberacao = enumFuncionariosAss.registrocompleto

                            If li = 1 Then
                                li2 = vnCol
                            ElseIf li = 2 Then

                                li2 = vnCol + 180

                                li2 = li2 + 50

                            ElseIf li = 3 Then

                                li2 = vnCol + 360

                                li2 = li2 + (50 * 2)
                            ElseIf li = 4 Then

                                li2 = vnCol + 600
                                li2 = li2 + (50 * 3)

                            ElseIf li = 5 Then

                                li2 = vnCol + 900
                                li2 = li2 + (50 * 4)

                            End If

                            Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao, vTamfonteAss, Brushes.Black, li2, vnLinRodape - vlinhaass, New StringFormat)


                            Relatorio.Graphics.DrawString(vRegUsuarioLiberacao, vTamfonteAss, Brushes.Black, li2, vnLinRodape - (vlinhaass - 10), New StringFormat)

                        End If

                    Next

                    ' In this branch the release text is printed at the left margin, 20 above the
                    ' footer, whenever it is not empty.
                    If vTextoImprimir.ToString <> "" Then

                        Relatorio.Graphics.DrawString(vTextoImprimir.ToString, vTamfonteAss, Brushes.Black, vnCol, vnLinRodape - 20, New StringFormat)

                    End If

                    dtFuncionarios = Nothing
                    enumFuncionariosAss = Nothing

                End If

            End If


            vLinha = vnLin

            ' The footer on every result page is a dashed rule, then the print time and program
            ' version. "Registrado para" with the vNomeRazao field is added only when the name is
            ' not already printed under the logo.
            Relatorio.Graphics.DrawLine(vnPenTracejado, vnCol, vnLinRodape, vnColFimRodape, vnLinRodape)

            Relatorio.Graphics.DrawString(Date.Now.ToString + " - Jalnenex v" + vVersao & IIf(vImpNomeAbaixoLogo = False, " Registrado para " + vNomeRazao, ""), vnFonteData, Brushes.Black, vnCol, vnLinRodape, New StringFormat)

            paginaAtual += 1


            vLinha = vnLin
            ' While result text is left (checkPrint), the next page continues this laudo.
            If checkPrint > 0 Then Return
            ' A laudo whose text is all printed moves on to the next row. After the last row the
            ' index goes back to 0 and the print job ends.
            registroAtualLaudo += 1
            If registroAtualLaudo >= qtdRegLaudos Then
                registroAtualLaudo = 0
                Relatorio.HasMorePages = False
                Return

            End If


            ' Each laudo has a page of its own, so another page is requested while a laudo is
            ' left, whatever its exam. vexameatual and vModelo are taken from the next row, so the
            ' next page picks its font set from that laudo's modelo.
            Relatorio.HasMorePages = True

            vexameatual = CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexame"))
            vModelo = CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("modelo"))


        End If

    End Sub

End Class
