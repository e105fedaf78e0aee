' Draws one printed page of an exam report onto the PrintPageEventArgs it receives, working from
' the report id in lblidpedidoexamelaudo and the layout rows in dsPrint.Tables(0). It first loads
' the laboratory parameters, the release data, the order, patient, requester, insurer, plan and
' exam layout. It then draws an optional letterhead and a patient identification block whose
' positions and labels come from form-level settings. The layout rows are placed one by one on the
' line given by their linha column, each drawn according to its tipo, until the page's line budget
' is used or the rows run out. A signature block and footer close the page, while the two fields
' below carry the resume point between calls and HasMorePages tells the print system to call
' again.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class frmLiberacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index in dsPrint.Tables(0).Rows of the first row the next page must draw. It is set to the
    ''' first undrawn row when another page is requested. It goes back to 0 on the last page, so a
    ''' new print job starts from the top.
    ''' </summary>
    Private registroInicialPagina As Integer = 0
    Private linhaInicialPagina As Integer = 0

    ''' <summary>
    ''' Runs once per printed page. Each call rebuilds every lookup and font from scratch and relies
    ''' only on the two fields above, the form-level settings and dsPrint to know where it is.
    ''' lblidpedidoexamelaudo.Text has to hold an integer, since it is converted to Integer on entry
    ''' and again when the signature is loaded.
    ''' </summary>
    Private Sub rptLaudo(sender As Object, Relatorio As PrintPageEventArgs)
        Dim linhaAdicional As Integer
        ' Page frame used by every draw below: lnOffset is the left edge, tpOffset sits 60 above
        ' the top margin, rtOffset 50 past the right margin and bmOffset 60 below the bottom
        ' margin. bmOffset is the baseline of the footer rule, and the signature lines sit 40, 30
        ' and 20 units above it.
        Dim lnOffset As Single = vMargemEsquerda
        Dim tpOffset As Single = vMargemTopo - 60
        Dim rtOffset As Single = vMargemDireita + 50
        Dim bmOffset As Single = vMargemInferior + 60
        ' Offsets and size of the signature image. They default to no shift and a 130 by 130 box,
        ' and are replaced by the releasing employee's own values only when that employee has a
        ' signature file.
        Dim linhacabeca As Integer = 0
        Dim colunacabeca As Integer = 0
        Dim alturacabeca As Integer = 130
        Dim larguracabeca As Integer = 130

        Dim f10n, f12n, f8, f10, f12, f14, f15, f10f, fReferencia As Font
        ' penMidGray (black, half width) draws the rule under the identification block;
        ' penLightGray draws type 3 separator rows and the footer rule.
        Dim penMidGray As New Pen(Color.Black, 1 / 2)
        Dim penLightGray As New Pen(Color.Gray, 1 / 2)
        ' QtdeLinhas is recomputed from the page margins before the row loop. line keeps its
        ' starting value of 3 only when no row is drawn, and that value must be below QtdeLinhas
        ' for the loop to start at all.
        Dim QtdeLinhas As Integer = 1   ' Number of lines per page
        Dim line As Integer = 3         ' Set initial line
        Dim linhas As Integer = 0
        Dim fonteDescricao As String = "Verdana"
        Dim fonteDado As String = "Arial"
        fReferencia = New Font(fonteDescricao, 10)
        Dim iIdCliente As Integer = 0
        Dim iIdExame As Integer = 0

        '---------Calculo das colunas e fontes----------'
        fonteDescricao = "Verdana"
        fonteDado = "Arial"
        f10n = New Font(fonteDado, 10, FontStyle.Bold)
        f12n = New Font(fonteDado, 12, FontStyle.Bold)
        ' f8 and f15 (both 6 pt) serve the footer stamp and the signature lines, f12 (8 pt) the
        ' footer message, and f10 (10 pt) sets the height of one layout line.
        f8 = New Font(fonteDescricao, 6)
        f10 = New Font(fonteDescricao, 10)
        f12 = New Font(fonteDescricao, 8)
        f15 = New Font(fonteDescricao, 6)
        f14 = New Font(fonteDescricao, 10, FontStyle.Bold)
        Dim f10Descricao As Font = New Font(fonteDescricao, 10)
        fReferencia = New Font(fonteDescricao, 10)
        ' Height of one 10 pt line on this page's Graphics, in the Graphics' units. Every layout
        ' line number is turned into a y position by multiplying by this value, so the row pitch
        ' follows this font and not the fonts the rows actually use.
        Dim AlturaPadraoLinha As Object = f10.GetHeight(Relatorio.Graphics)
        ' img holds the patient photo stream until the identification block draws and disposes it;
        ' iGrafico limits chart rows to one per page.
        Dim img As System.IO.MemoryStream = Nothing
        Dim iGrafico As Boolean = False

        Dim paciente As String = ""
        Dim vvidade As String = ""
        Dim nasc As String = ""
        Dim idade As Integer = 0
        Dim vvcodigo As String = ""
        Dim vrg As String = ""
        Dim vcpf As String = ""
        Dim vcelular As String = ""
        Dim sexo As String = ""
        ' 2 is the sex code passed to the reference-value and chart lookups when no patient record
        ' is found; otherwise it is replaced by the patient's own sexo.
        Dim iSexo As Integer = 2
        Dim idespecie As Integer = 0
        Dim medico As String = ""
        Dim vdata As String = ""
        Dim vvprotocolo As String = ""
        ' Exam name shown on the form, printed by legend rows (tipo 8).
        Dim NomeExame As String = lblDescExame.Text
        Dim material As String = ""
        Dim convenio As String = ""
        Dim plano As String = ""
        Dim datacoleta As String = ""
        Dim sNome As String = ""
        Dim sRegistroCompleto As String = ""
        Dim TextoNotaRodape As String = ""
        ' Set from the exam layout's naoincrementarlinharef. When true, the extra lines of
        ' multi-line reference texts are not added to line after each row.
        Dim naoIncrementarLinha As Boolean = False

        Dim idpedidoexamelaudo As Integer = lblidpedidoexamelaudo.Text
        Dim idexamelaudopropriedade As Integer = 0

        Dim metodologia As String = ""

        ' Collects the release text, "Liberação: <date> <time>". It stays empty when the report
        ' has no release date and is printed under the signature only when non-empty.
        Dim s As New StringBuilder()
        s.Append("")
        Dim rtnome As String = ""
        Dim rtregistro As String = ""
        Dim cnae As String = ""
        Dim vmatricula As String = ""
        Dim especie As String = ""
        Dim raca As String = ""
        Dim responsavel As String = ""
        Dim vet As Boolean = False
        Dim oLaudo As New clnPedidosexameslaudos
        Dim razaosocial As String = ""
        Dim endereco As String = ""
        Dim nomefantasia As String = ""
        Dim fones As String = ""
        Dim siteweb As String = ""
        Dim cnes As String = ""
        Dim sigladoconselho As String = ""
        Dim numeroconselho As String = ""
        Dim uf As String = ""
        Dim permiteAgrupar As Boolean = False
        ' Disabled on every page and enabled again only when the report turns out to be released,
        ' so printing an unreleased report leaves the button off.
        btnRemoverAss.Enabled = False
        Dim msg As String = ""
        Dim logradouro As String = ""
        Dim bairrocidade As String = ""
        Dim cep As String = ""
        Dim pontoref As String = ""
        Dim email As String = ""
        Dim agruparendereco As Boolean = True
        Dim nquarto As String = ""
        Dim localizacao As String = ""
        Dim LinhaCnpj As String = ""

        ' Laboratory parameters are always read from parameter row 1. Its font sizes drive every
        ' letterhead element and the identification block font.
        Dim oParametros As New clnParametros
        oParametros.Buscar("idparametro", 1)
        Dim FonteNomeFantasia As New Font(fonteDescricao, oParametros.tamfontfantasia)
        Dim FonteEndereco As New Font(fonteDescricao, oParametros.tamfontendereco)
        Dim FonteTelefone As New Font(fonteDescricao, oParametros.tamfonttelefone)
        Dim FonteRt As New Font(fonteDescricao, oParametros.tamfontrt)
        Dim FonteNumReg As New Font(fonteDescricao, oParametros.tamfontnumreg)
        Dim FonteDadosLaudo As New Font(fonteDescricao, oParametros.tamfontidentificacao)
        LinhaCnpj = ""
        ' The CNPJ line stays empty when no CNPJ is set, so the CNPJ letterhead slot then draws an
        ' empty string. Otherwise the value is masked as a company number with the "J" option.
        If oParametros.cnpj <> "" Then
            LinhaCnpj = "CNPJ: " & MascaraCpfCnpj(oParametros.cnpj, "J")
        End If
        Dim FonteLogradouro As New Font(fonteDescricao, oParametros.tamfontlogradouro)
        Dim FonteBairro As New Font(fonteDescricao, oParametros.tamfontbairrocidadeuf)
        Dim FonteCep As New Font(fonteDescricao, oParametros.tamfontcep)
        Dim FonteRef As New Font(fonteDescricao, oParametros.tamfontpontoref)
        Dim FonteSite As New Font(fonteDescricao, oParametros.tamfontsite)
        Dim FonteEmail As New Font(fonteDescricao, oParametros.tamfontemail)
        ' A CNPJ font size of zero or less falls back to 6.
        Dim FonteCnpj As New Font(fonteDescricao, CSng(IIf(oParametros.tamfontecnpj > 0, oParametros.tamfontecnpj, 6)))
        '---------------------- Carregamento dos dados ------------------------'

        oLaudo.Buscar("idpedidoexamelaudo", lblidpedidoexamelaudo.Text)
        ' All data loading hangs on finding exactly one report record. With zero or several
        ' matches every field keeps its empty default, and the page still prints with blank
        ' identification fields.
        If oLaudo.NumRegistros = 1 Then
            If Not IsDBNull(oLaudo.dataliberacao) Then
                ' A release date in 1900 or earlier is treated as no release. Only later dates
                ' fill the release text and enable signature removal.
                If oLaudo.dataliberacao.Year > 1900 Then
                    s.Append("Liberação: " & oLaudo.dataliberacao)
                    btnRemoverAss.Enabled = True
                    If Not IsDBNull(oLaudo.horarioliberacao) Then
                        s.Append(" " & oLaudo.horarioliberacao)
                    End If

                    ' The signer name comes from the user who released the report. If that user
                    ' has an employee record with a signature file, the employee's name, full
                    ' registration and signature position and size replace the defaults. A user id
                    ' with no user record gives "NÃO ENCONTRADO!", and a non-numeric label leaves
                    ' the name empty so no signer lines are printed.
                    If IsNumeric(lblusuarioliberacao.Text) Then
                        Dim ouser As New clnUsuarios
                        ouser.Buscar("idusuario", lblusuarioliberacao.Text)
                        If ouser.NumRegistros = 1 Then
                            sNome = ouser.nome
                            Dim ofun As New clnFuncionarios
                            ofun.Buscar("idusuario", ouser.idusuario)
                            If ofun.NumRegistros = 1 Then
                                If ofun.arquivoassinatura <> "" Then
                                    sNome = ofun.nome
                                    sRegistroCompleto = ofun.registrocompleto
                                    linhacabeca = ofun.somalinhaass
                                    colunacabeca = ofun.somacolunaass
                                    alturacabeca = ofun.alturaass
                                    larguracabeca = ofun.larguraass
                                End If
                            End If
                        Else
                            sNome = "NÃO ENCONTRADO!"
                        End If
                    End If
                End If
            End If
            cnes = oParametros.cnes
            uf = oParametros.ufconselho
            endereco = oParametros.endereco
            fones = ""
            ' The phone values are compared against the empty masked forms, so unfilled numbers
            ' are dropped. With both filled, fones becomes the landline and the mobile joined by
            ' "/", for example "(11) 1234-5678/(11) 91234-5678".
            If oParametros.telefone <> "(  )     -" Then
                fones = oParametros.telefone
            End If
            If oParametros.celular <> "(  )      -" Then
                If fones <> "" Then
                    fones = fones & "/" & oParametros.celular
                Else
                    fones = oParametros.celular
                End If
            End If
            numeroconselho = oParametros.numeroconselho

            siteweb = oParametros.siteweb

            cnae = oParametros.cnae

            ' vimpnomeabaixologo and vNascimento are form-level settings overwritten here on each
            ' page. They decide whether the legal name goes under the logo and whether the birth
            ' date replaces the age.
            vimpnomeabaixologo = oParametros.impnomeabaixologo
            nomefantasia = oParametros.nomefantasia
            razaosocial = oParametros.nomerazao
            vNascimento = oParametros.nascimento
            ' Split address parts used when agruparendereco is false: "street, number", "district
            ' - city/UF" and "CEP: code".
            logradouro = oParametros.logradouro & ", " & oParametros.numero
            bairrocidade = oParametros.bairro & " - " & oParametros.municipio & "/" & oParametros.uf
            cep = "CEP: " & oParametros.cep
            pontoref = oParametros.pontoreferencia
            email = oParametros.emailprincipal
            agruparendereco = oParametros.agruparendereco
            ' Footer message from the parameters, drawn above the signature block only when not
            ' empty.
            msg = oParametros.msgrodapelaudos
            FonteNomeFantasia = New Font(fonteDescricao, oParametros.tamfontfantasia)
            FonteEndereco = New Font(fonteDescricao, oParametros.tamfontendereco)
            FonteTelefone = New Font(fonteDescricao, oParametros.tamfonttelefone)
            FonteRt = New Font(fonteDescricao, oParametros.tamfontrt)
            FonteNumReg = New Font(fonteDescricao, oParametros.tamfontnumreg)
            FonteDadosLaudo = New Font(fonteDescricao, oParametros.tamfontidentificacao)
            ' The technical lead (RT) name and registration come from the employee set in the
            ' parameters; they stay empty when that employee is not found.
            If Not IsDBNull(oParametros.idfuncionariort) Then
                Dim oFuncionariort As New clnFuncionarios
                oFuncionariort.Buscar("idfuncionario", oParametros.idfuncionariort)
                If oFuncionariort.NumRegistros = 1 Then
                    rtnome = oFuncionariort.nome
                    rtregistro = oFuncionariort.registrocompleto
                End If
                oFuncionariort = Nothing
            End If
            Dim oConselho As New clnConselhos
            oConselho.Buscar("idconselho", oParametros.idconselho)
            If oConselho.NumRegistros = 1 Then
                sigladoconselho = oConselho.sigla
            End If
            Dim oPedidoExame As New clnPedidosexames
            ' Patient, order, requester, insurer, plan and layout data are loaded only when the
            ' report's order exam is found.
            oPedidoExame.Buscar("idpedidoexame", oLaudo.idpedidoexame)
            If oPedidoExame.NumRegistros = 1 Then
                Dim oMaterial As New clnMateriais
                oMaterial.Buscar("idmaterial", oPedidoExame.idmaterial)
                If oMaterial.NumRegistros = 1 Then
                    material = oMaterial.descricao
                Else
                    material = "NÃO ENCONTRADO"
                End If
                ' Kept as text and parsed back into a date by collection-date rows (tipo 9).
                datacoleta = CStr(oPedidoExame.datacoleta)
                Dim oPedido As New clnPedidos
                oPedido.Buscar("idpedido", oPedidoExame.idpedido)
                If oPedido.NumRegistros = 1 Then
                    vvcodigo = CStr(oPedido.idpedido)
                    vdata = CStr(oPedido.data)
                    ' The order's age text wins; the patient's own age text is used only when this
                    ' one is empty.
                    vvidade = oPedido.idadestr
                    If Not IsDBNull(oPedido.protocolo) Then
                        vvprotocolo = oPedido.protocolo
                    End If
                    nquarto = oPedido.numeroquarto
                    localizacao = oPedido.localizacaopaciente
                Else
                    ' The non-numeric code marks a missing order. It also keeps history and chart
                    ' rows (tipo 10 and 11) from running, since both test IsNumeric on this value.
                    vvcodigo = "NÃO ENC."
                    vdata = ""
                    vvidade = ""
                End If
                Dim oCliente As New clnClientes
                oCliente.Buscar("idcliente", oPedido.idcliente)
                ' iIdCliente is passed on to the out-of-range check, the history helper and the
                ' chart helper.
                iIdCliente = oPedido.idcliente
                nasc = ""
                vmatricula = ""
                If oCliente.NumRegistros = 1 Then
                    paciente = oCliente.nome
                    If vvidade = "" Then
                        vvidade = oCliente.idadestr
                    End If
                    sexo = oCliente.sexostr
                    ' idade and iSexo are the numeric age and sex code used to pick reference
                    ' values and charts, while vvidade and sexo are only display texts.
                    idade = oCliente.idadeint
                    iSexo = oCliente.sexo
                    vrg = oCliente.rg
                    vet = oCliente.vet
                    If Not IsDBNull(oCliente.cpf) Then
                        vcpf = oCliente.cpf
                    End If
                    If Not IsDBNull(oCliente.telefonecelular) Then
                        vcelular = oCliente.telefonecelular
                    End If
                    If Not IsDBNull(oCliente.datanascimento) Then
                        ' Printed in place of the age when vNascimento is set. The date uses the
                        ' short date pattern of the current culture.
                        nasc = "Nasc.: " & FormatDateTime(oCliente.datanascimento, DateFormat.ShortDate)
                    End If
                    If Not IsDBNull(oCliente.matriculaconvenio) Then
                        vmatricula = oCliente.matriculaconvenio
                    End If
                    ' The patient photo is loaded only when the header is set to show photos and
                    ' the patient has a photo file. The stream is drawn and disposed in the
                    ' identification block.
                    If vMostraFotoCabecalho Then
                        If oCliente.arquivofoto <> "" Then
                            Dim odadosFoto As New clsDados
                            img = odadosFoto.retornaBlobDeArquivoMyEmStream("tbclientes", "idcliente", oCliente.idcliente, "foto", "")
                        End If
                    End If
                    vet = oCliente.vet
                    ' Species and breed are read only for veterinary patients. idespecie also
                    ' feeds the reference-value and chart lookups, so it stays 0 for human
                    ' patients.
                    If vet And Not IsDBNull(oCliente.idespecie) Then
                        Dim oEspecie As New clnEspecie
                        oEspecie.Buscar("idespecie", oCliente.idespecie)
                        If oEspecie.NumRegistros = 1 Then
                            especie = oEspecie.descricao
                            idespecie = oEspecie.idespecie
                        End If
                    End If
                    If vet And Not IsDBNull(oCliente.idraca) Then
                        Dim oRaca As New clnRacas
                        oRaca.Buscar("idraca", oCliente.idraca)
                        If oRaca.NumRegistros = 1 Then
                            raca = oRaca.descricao
                        End If
                    End If
                    ' IIf evaluates both branches before choosing, so nomeresponsavel is read
                    ' either way and a DBNull becomes an empty string.
                    responsavel = IIf(Not IsDBNull(oCliente.nomeresponsavel), oCliente.nomeresponsavel, "")
                Else
                    paciente = "NÃO ENCONTRADO"
                End If
                Dim oRequisitante As New clnRequisitantes
                oRequisitante.Buscar("idrequisitante", oPedido.idrequisitante)
                If oRequisitante.NumRegistros = 1 Then
                    medico = oRequisitante.nome
                    If Not IsDBNull(oRequisitante.numeronoconselho) Then
                        If oRequisitante.numeronoconselho <> "0" Then
                            ' The requester's council number is appended unless it is DBNull or
                            ' "0", followed by "/UF" when the council state is set. A number 12345
                            ' with state SP appends " 12345/SP" to the name.
                            medico = medico & " " & oRequisitante.numeronoconselho & IIf(Not IsDBNull(oRequisitante.ufconselhodeclasse), "/" & oRequisitante.ufconselhodeclasse, "")
                        End If
                    End If
                Else
                    medico = "NÃO ENCONTRADO"
                End If
                Dim oConvenio As New clnConvenios
                oConvenio.Buscar("idconvenio", oPedido.idconvenio)
                If oConvenio.NumRegistros = 1 Then
                    convenio = oConvenio.nome
                Else
                    convenio = "NÃO ENCONTRADO"
                End If
                Dim oPlano As New clnConvenioplanos
                oPlano.Buscar("idconvenioplano", oPedido.idconvenioplano)
                If oPlano.NumRegistros = 1 Then
                    plano = oPlano.descricao
                Else
                    plano = "NÃO ENCONTRADO"
                End If
                Dim oExameLaudo As New clnExameslaudos
                ' The layout is identified by the idexamelaudo of the first dsPrint row, so
                ' dsPrint must hold at least one row by the time a page is printed. The footnote,
                ' methodology and line-step settings read here then apply to every row on every
                ' page.
                oExameLaudo.Buscar("idexamelaudo", dsPrint.Tables(0).Rows(0).Item("idexamelaudo"))
                If oExameLaudo.NumRegistros = 1 Then
                    TextoNotaRodape = oExameLaudo.notaderodape
                    naoIncrementarLinha = oExameLaudo.naoincrementarlinharef
                    Dim oMetodologia As New clnMetodologias
                    oMetodologia.Buscar("idmetodologia", oExameLaudo.idmetodologia)
                    If oMetodologia.NumRegistros = 1 Then
                        metodologia = oMetodologia.descricao
                    End If
                    oMetodologia = Nothing
                End If
                Dim oExame As New clnExames
                ' permiteAgrupar and iIdExame come from the exam linked to this layout; iIdExame
                ' is passed to the history and chart helpers.
                oExame.Buscar("idexame", oExameLaudo.idexame, "", "", False)
                permiteAgrupar = oExame.permiteagrupar
                iIdExame = oExameLaudo.idexame
                oExameLaudo = Nothing
                oExame = Nothing
            End If
        End If

        oLaudo = Nothing

        ' Fim do carregamento dos dados'

        ' --------------------- Cabeçalho ------------------ '
        Dim l_Relatorio As Integer = CType(tpOffset, Integer)
        ' l_Relatorio is the running y of the body top; it starts at tpOffset and is later
        ' replaced by the bottom of the identification block. Numerolinhasreal tracks that bottom
        ' as the identification fields are drawn.
        Dim Numerolinhasreal As Integer = 0
        ' The letterhead is drawn only when vusarcabelcalho is set. Each element has its own
        ' configured column and line, and an element whose column plus line does not pass the test
        ' below (zero, or below zero for most) is skipped, which is how a slot is turned off.
        If vusarcabelcalho = True Then
            'imagen da logo
            Dim cParametros As New clnParametros
            Dim imgp As System.IO.MemoryStream = Nothing
            cParametros.Buscar("idparametro", 1)
            If cParametros.NumRegistros = 1 Then
                If cParametros.arquivofoto <> "" Then
                    Dim odados5 As New clsDados
                    imgp = odados5.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
                End If
            End If
            cParametros = Nothing
            ' Using disposes the logo Image after drawing. The stream is disposed only afterwards,
            ' because an Image read from a stream needs that stream open while it is alive.
            If Not imgp Is Nothing Then
                Using imgLogo As Image = Image.FromStream(imgp)
                    Relatorio.Graphics.DrawImage(imgLogo, lnOffset + CInt(vColunaLogo), CInt(vLinhaLogo))
                End Using
                imgp.Dispose()
            End If

            ' The legal name under the logo is placed three standard line heights below
            ' vLinhaRegistro, at the logo's column.
            If vimpnomeabaixologo Then
                Relatorio.Graphics.DrawString(razaosocial, f10, Brushes.Black, lnOffset + CInt(vColunaLogo), vLinhaRegistro + (3 * AlturaPadraoLinha), New StringFormat())
            End If

            If vImpFantasia Then
                If vColunaFantasia + vLinhaFantasia <> 0 Then
                    Relatorio.Graphics.DrawString(nomefantasia, FonteNomeFantasia, Brushes.Black, lnOffset + vColunaFantasia, vLinhaFantasia, New StringFormat())
                End If
            End If

            '-----------Endereço------------'
            If agruparendereco = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString(endereco, FonteEndereco, Brushes.Black, lnOffset + vColunaEndereco, vLinhaEndereco, New StringFormat())
                End If
            Else
                ' logradouro
                If vLinhalogradouro + vColunalogradouro > 0 Then
                    Relatorio.Graphics.DrawString(logradouro, FonteLogradouro, Brushes.Black, lnOffset + vColunalogradouro, vLinhalogradouro, New StringFormat())
                End If
                'bairro
                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then
                    Relatorio.Graphics.DrawString(bairrocidade, FonteBairro, Brushes.Black, lnOffset + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat())
                End If

                'CEP
                If vLinhacep + vColunacep > 0 Then
                    Relatorio.Graphics.DrawString(cep, FonteCep, Brushes.Black, lnOffset + vColunacep, vLinhacep, New StringFormat())
                End If
            End If

            'ponto de referencia
            If vLinhapontoref + vColunapontoref > 0 Then
                Relatorio.Graphics.DrawString(pontoref, FonteRef, Brushes.Black, lnOffset + vColunapontoref, vLinhapontoref, New StringFormat())
            End If
            'site
            If vLinhasite + vColunasite > 0 Then
                Relatorio.Graphics.DrawString(siteweb, FonteSite, Brushes.Black, lnOffset + vColunasite, vLinhasite, New StringFormat())
            End If

            'email
            If vLinhaemail + vColunaemail > 0 Then
                Relatorio.Graphics.DrawString(email, FonteEmail, Brushes.Black, lnOffset + vColunaemail, vLinhaemail, New StringFormat())
            End If
            'CNPJ
            If vLinhacnpj + vColunacnpj > 0 Then
                Relatorio.Graphics.DrawString(LinhaCnpj, FonteCnpj, Brushes.Black, lnOffset + vColunacnpj, vLinhacnpj, New StringFormat())
            End If

            ' In grouped-address mode the telephone, RT and laboratory registration lines are
            ' shifted down by one, two and three standard line heights from their configured
            ' lines. The telephone line is shown only when the address slot is on.
            If agruparendereco = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " & fones & " ", FonteTelefone, Brushes.Black, lnOffset + vColunaTelefone, vLinhaTelefone + (1 * AlturaPadraoLinha), New StringFormat())
                End If
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: " & rtnome & " Registro: " & rtregistro, FonteRt, Brushes.Black, lnOffset + vColunaRt, vLinhaRt + (2 * AlturaPadraoLinha), New StringFormat())
                End If

                If vColunaRegistro + vLinhaRegistro > 0 Then
                    ' Registration text is "Reg. Lab.: " then the council acronym and number, then
                    ' " CNES Nº <cnes> " when a CNES is set, then " CNAE Nº <cnae>" unless the
                    ' CNAE is "0000000".
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & sigladoconselho & " " & numeroconselho & IIf(cnes <> "", " CNES Nº " & cnes & " ", " ") & IIf(cnae <> "0000000", " CNAE Nº " & cnae, ""), FonteNumReg, Brushes.Black, lnOffset + vColunaRegistro, vLinhaRegistro + (3 * AlturaPadraoLinha), New StringFormat())
                End If
            Else
                'telefone
                If vLinhaTelefone + vColunaTelefone > 0 Then
                    Relatorio.Graphics.DrawString("Telefone: " & fones & " ", FonteTelefone, Brushes.Black, lnOffset + vColunaTelefone, vLinhaTelefone, New StringFormat())
                End If
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: " & rtnome & " Registro: " & rtregistro, FonteRt, Brushes.Black, lnOffset + vColunaRt, vLinhaRt, New StringFormat())
                End If
                If vColunaRegistro + vLinhaRegistro > 0 Then
                    'conselho
                    Relatorio.Graphics.DrawString("Reg. Lab.: " & sigladoconselho & " " & numeroconselho & IIf(cnes <> "", " CNES Nº " & cnes & " ", " ") & IIf(cnae <> "0000000", " CNAE Nº " & cnae, ""), FonteNumReg, Brushes.Black, lnOffset + vColunaRegistro, vLinhaRegistro, New StringFormat())
                End If
            End If

            l_Relatorio = CType((l_Relatorio + AlturaPadraoLinha), Integer)
            l_Relatorio = l_Relatorio + 70
        End If
        ' --------------------Fim do  Cabeçalho----------------'

        ' -----------------------------------Rodape dado da amostra desenhado com o relatorio do laudo ------------------------
        Dim rotuloPaciente As String = ""
        ' Each label is empty unless its vRotulo flag is set, so with the flag off only the bare
        ' value is printed.
        Dim rotuloCodigo As String = ""
        Dim rotuloMedico As String = ""
        Dim rotuloData As String = ""
        Dim rotuloProtocolo As String = ""
        Dim rotuloConvenio As String = ""
        Dim rotuloPlano As String = ""
        Dim rotuloRG As String = ""
        Dim rotuloMatricula As String = ""
        Dim rotuloLocalizacao As String = ""
        Dim rotuloQuarto As String = ""
        Dim rotuloCPF As String = ""
        Dim rotuloCelular As String = ""

        If vRotuloPaciente = True Then
            rotuloPaciente = "Paciente: "
        End If

        If vRotuloCodigo = True Then
            rotuloCodigo = "Código: "
        End If

        If vRotuloMedico = True Then
            rotuloMedico = "Dr(a). : "
        End If

        If vRotuloData = True Then
            rotuloData = "Data: "
        End If

        If vRotuloProtocolo = True Then
            rotuloProtocolo = "Protocolo: "
        End If

        If vRotuloConvenio = True Then
            rotuloConvenio = "Convênio: "
        End If

        If vRotuloPlano = True Then
            rotuloPlano = "Plano: "
        End If

        If vRotuloRG = True Then
            rotuloRG = "RG/Identidade: "
        End If

        If vRotuloMatricula = True Then
            rotuloMatricula = "Matrícula: "
        End If

        If vRotuloLocalizacaopaciente = True Then
            rotuloLocalizacao = "Localização paciente: "
        End If

        If vRotulonumeroquarto = True Then
            rotuloQuarto = "Nº Quarto/Enfermaria: "
        End If

        If vRotuloCPF = True Then
            rotuloCPF = "CPF: "
        End If

        If vRotuloCelular = True Then
            rotuloCelular = "Celular: "
        End If

        ' With the photo shown, the age, code, sex, date, protocol and plan fields move 90 units
        ' left to make room; vColunaIdade 400 is then drawn at 310. The photo itself is scaled to
        ' 80 by 80 at vColunaData plus 30, on the patient line.
        Dim vcorrecao As Integer = 0

        If vMostraFotoCabecalho = True Then
            vcorrecao = 90
        End If

        'com imagem'
        If vMostraFotoCabecalho = True Then
            If img IsNot Nothing Then
                Using imgFoto As Image = Image.FromStream(img)
                    Relatorio.Graphics.DrawImage(imgFoto, CInt(vColunaData + 30), CInt(vLinhaPaciente), 80, 80)
                End Using
                img.Dispose()
            End If
        End If
        'Nome sem imagem'
        If vColunaPaciente + vLinhaPaciente > 0 Then
            ' The patient name is cut to its first 55 characters.
            Relatorio.Graphics.DrawString(rotuloPaciente & Mid(paciente, 1, 55), FonteDadosLaudo, Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat())
        End If
        ' Numerolinhasreal keeps the largest line (y) among the identification fields, and that
        ' becomes the top of the body. Most fields raise it even when their slot is off, the date
        ' field never does, and location and room raise it only when drawn.
        If vLinhaPaciente > Numerolinhasreal Then
            Numerolinhasreal = vLinhaPaciente
        End If

        If vColunaIdade + vLinhaIdade > 0 Then
            ' With vNascimento set, the age slot shows the birth-date text instead, which is empty
            ' when the patient has no birth date.
            If vNascimento = True Then
                Relatorio.Graphics.DrawString(nasc, FonteDadosLaudo, Brushes.Black, vColunaIdade - vcorrecao, vLinhaIdade, New StringFormat())
            Else
                Relatorio.Graphics.DrawString(vvidade, FonteDadosLaudo, Brushes.Black, vColunaIdade - vcorrecao, vLinhaIdade, New StringFormat()) ' Idade
            End If
            If vLinhaIdade > Numerolinhasreal Then
                Numerolinhasreal = vLinhaIdade
            End If
        End If

        If vColunaCodigo + vLinhaCodigo > 0 Then
            Relatorio.Graphics.DrawString(rotuloCodigo & vvcodigo, FonteDadosLaudo, Brushes.Black, vColunaCodigo - vcorrecao, vLinhaCodigo, New StringFormat()) 'codigo
        End If
        If vLinhaCodigo > Numerolinhasreal Then
            Numerolinhasreal = vLinhaCodigo
        End If

        If vColunaMedico + vLinhaMedico > 0 Then
            Relatorio.Graphics.DrawString(rotuloMedico & medico, FonteDadosLaudo, Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat()) ' Medico
        End If
        If vLinhaMedico > Numerolinhasreal Then
            Numerolinhasreal = vLinhaMedico
        End If
        If vColunaSexo + vLinhaSexo > 0 Then
            Relatorio.Graphics.DrawString(sexo, FonteDadosLaudo, Brushes.Black, vColunaSexo - vcorrecao, vLinhaSexo, New StringFormat())
        End If
        If vLinhaSexo > Numerolinhasreal Then
            Numerolinhasreal = vLinhaSexo
        End If

        If vColunaData + vLinhaData > 0 Then
            Relatorio.Graphics.DrawString(rotuloData & vdata, FonteDadosLaudo, Brushes.Black, vColunaData - vcorrecao, vLinhaData, New StringFormat()) ' data
        End If

        If vColunaProtocolo + vLinhaProtocolo > 0 Then
            Relatorio.Graphics.DrawString(rotuloProtocolo & vvprotocolo, FonteDadosLaudo, Brushes.Black, vColunaProtocolo - vcorrecao, vLinhaProtocolo, New StringFormat())
        End If
        If vLinhaProtocolo > Numerolinhasreal Then
            Numerolinhasreal = vLinhaProtocolo
        End If
        If vColunaConvenio + vLinhaConvenio > 0 Then
            Relatorio.Graphics.DrawString(rotuloConvenio & convenio, FonteDadosLaudo, Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat()) ' Convenio
        End If
        If vLinhaConvenio > Numerolinhasreal Then
            Numerolinhasreal = vLinhaConvenio
        End If
        If vColunaPlano + vLinhaPlano > 0 Then
            Relatorio.Graphics.DrawString(rotuloPlano & plano, FonteDadosLaudo, Brushes.Black, vColunaPlano - vcorrecao, vLinhaPlano, New StringFormat()) 'plano
        End If
        If vLinhaPlano > Numerolinhasreal Then
            Numerolinhasreal = vLinhaPlano
        End If
        ' RG, insurance ID, location, room, CPF and mobile appear only when the patient has a
        ' value; the mobile is also skipped when it equals the empty masked form.
        If vrg <> "" Then
            If vColunaRG + vLinhaRG > 0 Then
                Relatorio.Graphics.DrawString(rotuloRG & vrg, FonteDadosLaudo, Brushes.Black, vColunaRG, vLinhaRG, New StringFormat())
            End If
            If vLinhaRG > Numerolinhasreal Then
                Numerolinhasreal = vLinhaRG
            End If
        End If
        If vmatricula <> "" Then
            If vColunaMatricula + vLinhaMatricula > 0 Then
                Relatorio.Graphics.DrawString(rotuloMatricula & vmatricula, FonteDadosLaudo, Brushes.Black, vColunaMatricula, vLinhaMatricula, New StringFormat())
            End If
            If vLinhaMatricula > Numerolinhasreal Then
                Numerolinhasreal = vLinhaMatricula
            End If
        End If
        If localizacao <> "" Then
            If vLinhaLocalizacaopaciente + vColunaLocalizacaopaciente > 0 Then
                Relatorio.Graphics.DrawString(rotuloLocalizacao & localizacao, FonteDadosLaudo, Brushes.Black, vColunaLocalizacaopaciente, vLinhaLocalizacaopaciente, New StringFormat())
                If vLinhaLocalizacaopaciente > Numerolinhasreal Then
                    Numerolinhasreal = vLinhaLocalizacaopaciente
                End If
            End If

        End If

        If nquarto <> "" Then
            If vLinhanumeroquarto + vColunanumeroquarto > 0 Then
                Relatorio.Graphics.DrawString(rotuloQuarto & nquarto, FonteDadosLaudo, Brushes.Black, vColunanumeroquarto, vLinhanumeroquarto, New StringFormat())
                If vLinhanumeroquarto > Numerolinhasreal Then
                    Numerolinhasreal = vLinhanumeroquarto
                End If
            End If

        End If

        If vcpf <> "" Then
            If vColunaCPF + vLinhaCPF > 0 Then
                Relatorio.Graphics.DrawString(rotuloCPF & vcpf, FonteDadosLaudo, Brushes.Black, vColunaCPF, vLinhaCPF, New StringFormat())
            End If
            If vLinhaCPF > Numerolinhasreal Then
                Numerolinhasreal = vLinhaCPF
            End If
        End If
        If vcelular <> "" And vcelular <> "(  )      -" Then
            If vColunaCelular + vLinhaCelular > 0 Then
                Relatorio.Graphics.DrawString(rotuloCelular & vcelular, FonteDadosLaudo, Brushes.Black, vColunaCelular, vLinhaCelular, New StringFormat())
            End If
            If vLinhaCelular > Numerolinhasreal Then
                Numerolinhasreal = vLinhaCelular
            End If
        End If

        ' For veterinary patients an extra line is written one unit plus one standard line height
        ' below the lowest identification line. The responsible person goes at the left margin,
        ' the species under the sex column and the breed under the date column, each falling back
        ' to a fixed column when its own is 0 or less. This line also pushes the body top down.
        If vet Then
            Dim sexorponsavel As Double = IIf(vColunaSexo > 0, vColunaSexo, 511.8110236220472) 'coluna para o sexo
            Dim dataresp As Double = IIf(vColunaData > 0, vColunaData, 629.9212598425197) 'coluna para a data
            Numerolinhasreal = Numerolinhasreal + 1
            Numerolinhasreal = Numerolinhasreal + AlturaPadraoLinha
            Relatorio.Graphics.DrawString("Responsável: " & responsavel, FonteDadosLaudo, Brushes.Black, vMargemEsquerda, Numerolinhasreal, New StringFormat())
            Relatorio.Graphics.DrawString("Espécie: " & especie, FonteDadosLaudo, Brushes.Black, sexorponsavel, Numerolinhasreal, New StringFormat())
            Relatorio.Graphics.DrawString("Raça: " & raca, FonteDadosLaudo, Brushes.Black, dataresp, Numerolinhasreal, New StringFormat())
        End If

        ' -----Fim do rodape ------------------------------------------------------------------

        l_Relatorio = Numerolinhasreal
        ' The body top is one standard line below the identification block, with a rule across the
        ' page there; the first layout line starts one bold 12 pt line lower.
        l_Relatorio = CType((l_Relatorio + AlturaPadraoLinha), Integer)
        Relatorio.Graphics.DrawLine(penMidGray, lnOffset, l_Relatorio, rtOffset, l_Relatorio)

        '-------------------------------------------
        'Fim desenho rodape amostra
        '-----------------------------------------------------

        l_Relatorio = CType(l_Relatorio + f12n.GetHeight(Relatorio.Graphics), Integer)

        ' Page line budget: margin height divided by the 10 pt line height, less 10, rounded to an
        ' integer. A margin height of 900 with a line height of 18 gives 900 / 18 - 10 = 40 lines.
        QtdeLinhas = CType(Relatorio.MarginBounds.Height / f10.GetHeight(Relatorio.Graphics) - 10, Integer)

        Dim sb As New StringBuilder
        Dim str2 As New StringBuilder
        Dim Imagem As String = ""
        Dim Tamdado As Integer = 10
        Dim i As Integer = registroInicialPagina
        Dim icolunadescricao As Integer = 0
        Dim iCont As Integer
        ' qtdRegistros is a form-level count shared with other code and refreshed here on every
        ' page.
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim linha As Integer = 0

        ' Rows are drawn in table order until the line counter reaches QtdeLinhas or the rows run
        ' out. i starts at the first row that the previous page did not print.
        While (line < QtdeLinhas) AndAlso (i <= qtdRegistros - 1)
            idexamelaudopropriedade = dsPrint.Tables(0).Rows(i).Item("idexamelaudopropriedade")
            Dim iFator As Integer = 0
            sb.Clear()
            linha = 0
            line = CType(dsPrint.Tables(0).Rows(i).Item("linha") - 3, Integer) - linhaInicialPagina
            linhas = CType(l_Relatorio + (line * AlturaPadraoLinha), Integer)
            Dim sResultado As String = ""
            icolunadescricao = 0
            Dim icolunadado As Integer = 1

            ' Rows with imprimir off draw nothing but still move line to their own linha.
            If CType(dsPrint.Tables(0).Rows(i).Item("imprimir"), Boolean) Then
                icolunadescricao = CType(lnOffset, Integer)

                ' The column code maps to an x offset from the left margin as the code times a
                ' per-code factor: 1.5 gives +75, 2 gives +160, 3 gives +300, 5 gives +555. Any
                ' other code leaves the description at the left margin.
                If dsPrint.Tables(0).Rows(i).Item("coluna") = 1.5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 50), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 2 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 80), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 2.5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 90), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 3 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 100), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 3.5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 105), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 4 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 110), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 4.5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 115), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 111), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("coluna") = 5.5 Then
                    icolunadescricao = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("coluna") * 116), Integer)
                End If

                ' Same mapping for the reference-value column. With no matching code, icolunadado
                ' stays at x 1.
                If dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 1.5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 50), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 2 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 80), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 2.5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 90), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 3 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 100), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 3.5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 105), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 4 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 110), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 4.5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 115), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 111), Integer)
                ElseIf dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") = 5.5 Then
                    icolunadado = CType(lnOffset + (dsPrint.Tables(0).Rows(i).Item("colunavlreferencia") * 116), Integer)
                End If

                Dim unidademedida As String = ""

                ' Description-type rows (tipo 0 and above 4) use the description size and data
                ' rows (1 to 4) the data size. Any size below 5, including 0, becomes 10.
                If (dsPrint.Tables(0).Rows(i).Item("tipo") = 0) Or (dsPrint.Tables(0).Rows(i).Item("tipo") > 4) Then
                    Tamdado = dsPrint.Tables(0).Rows(i).Item("tamanhofontedescricao")
                Else
                    Tamdado = dsPrint.Tables(0).Rows(i).Item("tamanhofontedado")
                End If
                If Tamdado < 5 Then
                    Tamdado = 10
                End If

                Dim corfonte As System.Drawing.Color = System.Drawing.Color.Black
                Dim corformula As System.Drawing.Color = System.Drawing.Color.Black
                Dim cordescricao As System.Drawing.Color = System.Drawing.Color.Black
                Dim corref As System.Drawing.Color = System.Drawing.Color.Black
                corfonte = ColourFromData(dsPrint.Tables(0).Rows(i).Item("fontedadocor"))
                corformula = ColourFromData(dsPrint.Tables(0).Rows(i).Item("fonteformulacor"))
                cordescricao = ColourFromData(dsPrint.Tables(0).Rows(i).Item("fontedescricaocor"))
                corref = ColourFromData(dsPrint.Tables(0).Rows(i).Item("fontereferenciacor"))
                ' Fonts are rebuilt for every printed row from its own name, size and style
                ' columns: one for the description, one for the result and one for the reference
                ' text.
                Dim nomfontedescricao As String = dsPrint.Tables(0).Rows(i).Item("fontedescricao")
                ' Style flags are tested from all three, through each pair, down to single flags.
                ' In the last branch at most one flag can be set, since every pair was ruled out,
                ' so the single-flag tests never overwrite each other; with no flag set this plain
                ' font stays.
                f10Descricao = New System.Drawing.Font(nomfontedescricao, Tamdado)
                'decidindo se descrição sera negrito, italico ou sublinhado
                If dsPrint.Tables(0).Rows(i).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedescricaoitalico") And dsPrint.Tables(0).Rows(i).Item("fontedescricaosublinhado") Then
                    f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedescricaoitalico") Then
                    f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Bold Or FontStyle.Italic)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedescricaonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedescricaosublinhado") Then
                    f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Bold Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedescricaoitalico") And dsPrint.Tables(0).Rows(i).Item("fontedescricaosublinhado") Then
                    f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Italic Or FontStyle.Underline)
                Else
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedescricaonegrito"), Boolean) = True Then
                        f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Bold)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedescricaoitalico"), Boolean) = True Then
                        f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Italic)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedescricaosublinhado"), Boolean) = True Then
                        f10Descricao = New Font(nomfontedescricao, Tamdado, FontStyle.Underline)
                    End If
                End If
                'resultado
                Dim nomfontedado As String = dsPrint.Tables(0).Rows(i).Item("fontedado")
                ' Rows marked usaformula draw their result in the formula font name, with the data
                ' style flags still applied.
                If CType(dsPrint.Tables(0).Rows(i).Item("usaformula"), Boolean) = True Then
                    nomfontedado = dsPrint.Tables(0).Rows(i).Item("fonteformula")
                End If
                f10f = New Font(nomfontedado, Tamdado)
                'decidindo se resultado sera negrito, italico ou sublinhado
                If dsPrint.Tables(0).Rows(i).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(i).Item("fontedadosublinhado") Then
                    f10f = New Font(nomfontedado, Tamdado, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedadoitalico") Then
                    f10f = New Font(nomfontedado, Tamdado, FontStyle.Bold Or FontStyle.Italic)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedadonegrito") And dsPrint.Tables(0).Rows(i).Item("fontedadosublinhado") Then
                    f10f = New Font(nomfontedado, Tamdado, FontStyle.Bold Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fontedadoitalico") And dsPrint.Tables(0).Rows(i).Item("fontedadosublinhado") Then
                    f10f = New Font(nomfontedado, Tamdado, FontStyle.Italic Or FontStyle.Underline)
                Else
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedadonegrito"), Boolean) = True Then
                        f10f = New Font(nomfontedado, Tamdado, FontStyle.Bold)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedadoitalico"), Boolean) = True Then
                        f10f = New Font(nomfontedado, Tamdado, FontStyle.Italic)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fontedadosublinhado"), Boolean) = True Then
                        f10f = New Font(nomfontedado, Tamdado, FontStyle.Underline)
                    End If
                End If
                Dim nomfontereferencia As String = dsPrint.Tables(0).Rows(i).Item("fonteReferencia")
                Dim tamanhofontereferencia As Decimal = dsPrint.Tables(0).Rows(i).Item("tamanhofonteref")
                ' A reference font size of 0 falls back to 10.
                If tamanhofontereferencia = 0 Then
                    tamanhofontereferencia = 10
                End If
                fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia)
                If dsPrint.Tables(0).Rows(i).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(i).Item("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(i).Item("fonteReferenciasublinhado") Then
                    fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(i).Item("fonteReferenciaitalico") Then
                    fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Bold Or FontStyle.Italic)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fonteReferencianegrito") And dsPrint.Tables(0).Rows(i).Item("fonteReferenciasublinhado") Then
                    fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Bold Or FontStyle.Underline)
                ElseIf dsPrint.Tables(0).Rows(i).Item("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(i).Item("fonteReferenciasublinhado") Then
                    fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Italic Or FontStyle.Underline)
                Else
                    If CType(dsPrint.Tables(0).Rows(i).Item("fonteReferencianegrito"), Boolean) = True Then
                        fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Bold)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fonteReferenciaitalico"), Boolean) = True Then
                        fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Italic)
                    End If
                    If CType(dsPrint.Tables(0).Rows(i).Item("fonteReferenciasublinhado"), Boolean) = True Then
                        fReferencia = New System.Drawing.Font(nomfontereferencia, tamanhofontereferencia, FontStyle.Underline)
                    End If
                End If

                'fonte da descrição dos exames'
                Dim f10ADdescricao As Font = New System.Drawing.Font(fonteDescricao, 10)
                f10ADdescricao = f10Descricao
                If vUsarfontepadraonomexame Then
                    f10ADdescricao = f10Descricao
                Else
                    f10ADdescricao = f10Descricao
                End If

                ' Chamada aos tipos de registro para montagem do Layout do Relatório.
                '--------------------------------------------------------------------------------------'
                Select Case dsPrint.Tables(0).Rows(i).Item("tipo").ToString
                    '--------------------------------------------------------------------------------------'
                    Case "0" ' Nome do exame'
                        ' f10 is resized to the row's size while the exam name is drawn and set
                        ' back to 10 pt afterwards, so blank rows (tipo 2) keep a 10 pt font.
                        f10 = New Font(fonteDescricao, Tamdado)
                        ' Alignment codes shared by the description-style rows: 0 centers in an 80
                        ' by 40 box at x 0, 1 right-aligns in an 80 by 40 box at the row's column,
                        ' 2 draws left-aligned at the column with sb's padding appended, and any
                        ' other value centers across the full page width.
                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Dim centralizeRect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(i).Item("descricao").ToString(), f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(i).Item("descricao").ToString(), f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(i).Item("descricao").ToString() + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(i).Item("descricao").ToString(), f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If
                        f10 = New Font(fonteDescricao, 10)
                        '--------------------------------------------------------------------------------------'
                    Case "1" ' Resultado do teste '
                        Dim clnPedidosExamesresultados3 As New clnPedidosexameslaudosresultados
                        ' The stored result is found by this report and the row's property. With
                        ' no single match sResultado stays empty, and only padding, unit and
                        ' reference text are drawn.
                        clnPedidosExamesresultados3.Buscar2("idpedidoexamelaudo", idpedidoexamelaudo, "idexamelaudopropriedade", idexamelaudopropriedade)
                        sResultado = ""
                        Dim vforaVlref As Boolean = False
                        If clnPedidosExamesresultados3.NumRegistros = 1 Then
                            ' tipodado selects the stored result column: 0 numeric, 1 short text,
                            ' 2 date. Other values leave the result empty.
                            If dsPrint.Tables(0).Rows(i).Item("tipodado") = 0 Then
                                If Not IsDBNull(clnPedidosExamesresultados3.resultadonumerico) Then
                                    Dim iTamDado As Decimal = 2D
                                    ' The fractional part of tamanho gives the decimal places and
                                    ' its integer part the width. For tamanho 8.2, (8.2 - 8) * 10
                                    ' is about 2 and CType rounds it to 2, so 12.5 prints with two
                                    ' decimals in the current culture's number format.
                                    iTamDado = (dsPrint.Tables(0).Rows(i).Item("tamanho") - Int(dsPrint.Tables(0).Rows(i).Item("tamanho"))) * 10
                                    sResultado = FormatNumber(clnPedidosExamesresultados3.resultadonumerico, CType(iTamDado, Integer))
                                    ' A numeric result that resultadoForaDoPadrao judges outside
                                    ' the range for this patient and property is drawn in red
                                    ' instead of the data colour.
                                    vforaVlref = resultadoForaDoPadrao(iIdCliente, idexamelaudopropriedade, clnPedidosExamesresultados3.resultadonumerico, CType(dsPrint.Tables(0).Rows(i).Item("tipodado"), Integer))
                                End If
                            ElseIf dsPrint.Tables(0).Rows(i).Item("tipodado") = 1 Then
                                If Not IsDBNull(clnPedidosExamesresultados3.resultadotextopequeno) Then
                                    sResultado = clnPedidosExamesresultados3.resultadotextopequeno.ToString
                                    ' A text result of "0" on a row whose description starts with
                                    ' OBS is printed as a blank.
                                    If Mid(dsPrint.Tables(0).Rows(i).Item("descricao"), 1, 3).ToUpper = "OBS" And sResultado = "0" Then
                                        sResultado = " "
                                    End If

                                End If
                            ElseIf dsPrint.Tables(0).Rows(i).Item("tipodado") = 2 Then ' data
                                If Not IsDBNull(clnPedidosExamesresultados3.resultadodata) Then
                                    sResultado = clnPedidosExamesresultados3.resultadodata.ToString
                                End If
                            End If
                        End If
                        ' Padding is tamanho minus the result length, and the loop adds that many
                        ' spaces plus one; a negative value adds none. With tamanho 8.2 and a
                        ' 5-character result, 3.2 becomes 3 on assignment and 4 spaces follow the
                        ' result in left-aligned mode.
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(sResultado.ToString)
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next
                        Dim ounidade As New clnUnidades()
                        ounidade.Buscar("idunidade", dsPrint.Tables(0).Rows(i).Item("idunidade").ToString)
                        If ounidade.NumRegistros = 1 Then
                            unidademedida = ounidade.sigla
                        End If
                        'Fim unidade
                        Dim corresultado As System.Drawing.Color = corfonte
                        If vforaVlref = True Then
                            corresultado = Color.Red
                        End If
                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodado") = 0 Then
                            Dim rect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(sResultado, f10f, New SolidBrush(corresultado), rect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodado") = 1 Then
                            Dim rect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(sResultado, f10f, New SolidBrush(corresultado), rect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodado") = 2 Then
                            Relatorio.Graphics.DrawString(sResultado + sb.ToString(), f10f, New SolidBrush(corresultado), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim rect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(sResultado, f10f, New SolidBrush(corresultado), rect1, centraliza)
                        End If

                        ' The unit abbreviation goes to the right of the result at tamanho times
                        ' 14 from the row's column, e.g. 114.8 units for tamanho 8.2. It stays in
                        ' the data colour even when the result is red.
                        Relatorio.Graphics.DrawString(unidademedida, f10f, New SolidBrush(corfonte), icolunadescricao + (dsPrint.Tables(0).Rows(i).Item("tamanho") * 14), linhas, New StringFormat())

                        '@@@@@@  Impressão do resultado com observação
                        Dim clnPedidosExamesPropvlref As New clnExameslaudospropriedadesvlref
                        Dim StrObservacao As String = ""
                        ' The reference text is chosen by property, patient age, sex code and
                        ' species; "#" and "|" in it become line breaks.
                        clnPedidosExamesPropvlref.BuscarValorDeReferencia(dsPrint.Tables(0).Rows(i).Item("idexamelaudopropriedade"), idade, iSexo, idespecie)
                        If clnPedidosExamesPropvlref.NumRegistros >= 1 Then
                            StrObservacao = clnPedidosExamesPropvlref.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                            Dim array As String() = Split(StrObservacao, vbLf)
                            ' UBound of the split gives the number of breaks, which is lines minus
                            ' one, so a three-line reference text adds 2. The count is kept in
                            ' linha for this row.
                            linha = linha + UBound(array)
                        End If

                        Dim alturafonte As Object = fReferencia.GetHeight(Relatorio.Graphics)
                        Dim n As Integer = 0
                        n = IIf(StrObservacao.Length > 0, StrObservacao.Length, 1)
                        n = clnPedidosExamesPropvlref.maiorTamanhoReferencia(dsPrint.Tables(0).Rows(i).Item("idexamelaudo"), dsPrint.Tables(0).Rows(i).Item("coluna"))
                        clnPedidosExamesPropvlref = Nothing
                        Dim tvlref As Integer = 0
                        tvlref = alturafonte * n
                        If StrObservacao <> "" Then
                            If tvlref < n Then
                                tvlref = n
                            End If
                        End If
                        ' The reference box starts at the reference column on this row's line. Its
                        ' width is 4 plus the reference font height times n, where n comes from
                        ' maiorTamanhoReferencia for this layout and column, raised to n when the
                        ' text is not empty and the product is smaller. Its height is one font
                        ' height per text line, so a three-line text (linha 2) gets three.
                        Dim rect2 As New Rectangle(icolunadado, linhas, tvlref + 4, CType(alturafonte * IIf(linha > 0, linha + 1, 1), Integer))
                        Dim centraliza2 As New StringFormat
                        ' Reference alignment: 0 centers, 1 right-aligns, 2 left-aligns; other
                        ' values keep StringFormat's default left alignment.
                        If dsPrint.Tables(0).Rows(i).Item("alinhamentoref") = 0 Then
                            centraliza2.Alignment = StringAlignment.Center
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentoref") = 1 Then
                            centraliza2.Alignment = StringAlignment.Far
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentoref") = 2 Then
                            centraliza2.Alignment = StringAlignment.Near
                        End If
                        If (StrObservacao <> "") Then
                            Relatorio.Graphics.DrawString(StrObservacao, fReferencia, New SolidBrush(corref), rect2, centraliza2)
                        End If

                    ' Blank rows draw a single space, so they only occupy their line; rule rows
                    ' draw from the left margin to rtOffset on the row's line.
                    Case "2" ' Se existir, uma linha em branco.
                        Relatorio.Graphics.DrawString(" ", f10, Brushes.Black, icolunadescricao, linhas, New StringFormat())
                        '--------------------------------------------------------------------------------------'
                    Case "3" ' Linha
                        Relatorio.Graphics.DrawLine(penLightGray, lnOffset, linhas, rtOffset, linhas)

                        '--------------------------------------------------------------------------------------'
                    Case "4" ' Imagem
                        ' Image rows load the stored image by the id saved in the result and draw
                        ' it at full size at the row's column and line, then its title when set.
                        Dim ClnPedidosExamesResultados10 As New clnPedidosexameslaudosresultados
                        ClnPedidosExamesResultados10.Buscar2("idpedidoexamelaudo", idpedidoexamelaudo, "idexamelaudopropriedade", idexamelaudopropriedade)
                        sResultado = ""
                        If ClnPedidosExamesResultados10.NumRegistros = 1 Then
                            If Not IsDBNull(ClnPedidosExamesResultados10.idimagem) Then
                                If ClnPedidosExamesResultados10.idimagem > 0 Then
                                    Dim clnimg As New clnImagens
                                    clnimg.Buscar("idimagem", ClnPedidosExamesResultados10.idimagem)

                                    If clnimg.NumRegistros = 1 Then
                                        Dim odados9 As New clsDados
                                        Dim vimg2 As System.IO.MemoryStream = Nothing
                                        vimg2 = odados9.retornaBlobDeArquivoMyEmStream("tbimagens", "idimagem", ClnPedidosExamesResultados10.idimagem, "imagem", "")
                                        If vimg2 IsNot Nothing Then
                                            Using imgResultado As Image = Image.FromStream(vimg2)
                                                Relatorio.Graphics.DrawImage(imgResultado, icolunadescricao, linhas)
                                            End Using
                                            vimg2.Dispose()
                                        End If
                                        line = dsPrint.Tables(0).Rows(i).Item("linha") - 3 - linhaInicialPagina
                                        linhas = CType(l_Relatorio + line * AlturaPadraoLinha, Integer)
                                        If Not IsDBNull(clnimg.titulo) Then
                                            Relatorio.Graphics.DrawString(clnimg.titulo, f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                                        End If
                                        clnimg = Nothing
                                    End If
                                End If
                            End If
                            ' Ten lines are added whenever a result record exists, with or without
                            ' an image. Because the next row recomputes line from its own linha,
                            ' this only changes the page-break test and, for the last row, where
                            ' the signature block goes.
                            line = line + 10 '10 linhas para cada imagem
                        End If

                        ClnPedidosExamesResultados10 = Nothing
                        '--------------------------------------------------------------------------------------'
                    Case "5" ' Metodologia
                        ' Methodology, material, footnote, legend and collection-date rows build a
                        ' text, pad it toward tamanho with at least one space, and reuse the
                        ' alignment codes above.
                        Imagem = "Metodologia: " + metodologia
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(Imagem)
                        If iFator < 0 Then
                            iFator = 0
                        End If
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Dim centralizeRect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(Imagem + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If
                        '--------------------------------------------------------------------------------------'
                    Case "6" ' Material
                        Imagem = "Material: " + material
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(Imagem)
                        If iFator < 0 Then
                            iFator = 0
                        End If
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Dim centralizeRect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(Imagem + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If
                        '--------------------------------------------------------------------------------------'
                    Case "7" ' Observacao (nota de rodapé)
                        Imagem = TextoNotaRodape
                        ' "#" and "|" in the footnote become line breaks, so one footnote row can
                        ' span several printed lines without moving the rows after it.
                        Imagem = Imagem.Replace("#", vbLf).Replace("|", vbLf)
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(Imagem)
                        If iFator < 0 Then
                            iFator = 0
                        End If
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next
                        ' For footnotes, code 0 draws the padding before the text, left-aligned at
                        ' the row's column, instead of centering it.
                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Relatorio.Graphics.DrawString(sb.ToString() + " " + Imagem, f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(Imagem + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If
                        '--------------------------------------------------------------------------------------'
                    Case "8" ' Legenda
                        ' Legend rows print the exam name from the form label, trimmed.
                        Imagem = NomeExame.ToString.Trim
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(Imagem)
                        If iFator < 0 Then
                            iFator = 0
                        End If
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next
                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Dim centralizeRect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(Imagem + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If

                    Case "9" ' Data de coleta
                        ' The collection date text is parsed back into a date and shown in short
                        ' format, without the time part.
                        Imagem = "Coleta: " + FormatDateTime(datacoleta, DateFormat.ShortDate)
                        iFator = dsPrint.Tables(0).Rows(i).Item("tamanho") - Len(Imagem)
                        If iFator < 0 Then
                            iFator = 0
                        End If
                        For iCont = 0 To iFator
                            sb.Append(" ")
                        Next

                        If dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 0 Then
                            Dim centralizeRect1 As New Rectangle(0, linhas, 80, 40)
                            Dim centraliza As New StringFormat With
                            {
                                .Alignment = StringAlignment.Center
                            }
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 1 Then
                            Dim centralizeRect1 As New Rectangle(icolunadescricao, linhas, 80, 40)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Far
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        ElseIf dsPrint.Tables(0).Rows(i).Item("alinhamentodescricao") = 2 Then
                            Relatorio.Graphics.DrawString(Imagem + sb.ToString(), f10Descricao, New SolidBrush(cordescricao), icolunadescricao, linhas, New StringFormat())
                        Else
                            Dim centralizeRect1 As New Rectangle(0, linhas, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                            Dim centraliza As New StringFormat
                            centraliza.Alignment = StringAlignment.Center
                            Relatorio.Graphics.DrawString(Imagem, f10Descricao, New SolidBrush(cordescricao), centralizeRect1, centraliza)
                        End If

                        '--------------------------------------------------------------------------------------'
                    Case "10" ' Historico
                        Dim historico As Boolean = dsPrint.Tables(0).Rows(i).Item("grafico")
                        ' The helper runs only with the numeric order code set when the order was
                        ' found. Whatever the helper returns replaces line.
                        If IsNumeric(vvcodigo) Then
                            line = historicoResultados(iIdCliente, icolunadescricao, linhas, l_Relatorio, line, CInt(lnOffset), CInt(vvcodigo), vTipoLeiaute, iIdExame, historico, Relatorio)
                        End If
                    Case "11" ' Gráfico
                        ' iGrafico is local, so at most one chart is drawn per page, and a chart
                        ' row on a later page can draw again. The helper's return value replaces
                        ' line.
                        If Not iGrafico AndAlso IsNumeric(vvcodigo) Then
                            line = resultadoGrafico(iIdCliente, icolunadescricao, linhas, l_Relatorio, line, CInt(lnOffset), CInt(vvcodigo), vTipoLeiaute, iIdExame, idade, iSexo, True, Relatorio, idespecie)
                            iGrafico = True
                        End If

                        '--------------------------------------------------------------------------------------'

                End Select
            End If
            ' Unless the exam layout sets naoincrementarlinharef, the extra reference-text lines
            ' of this row are added to line.
            If Not naoIncrementarLinha Then
                ' linhaAdicional holds 0 here, so only the reference-text lines of this row count.
                ' The sum lasts only until the next row recomputes line, so it matters to the loop
                ' test and, for the last row, to the page-break check.
                line = line + (linhaAdicional + linha)
            End If
            ' i advances for every row, printed or not, so on exit it points at the first row not
            ' handled on this page.
            i = i + 1
        End While

        ' The footer message position is clamped into the band just above the footer: after both
        ' checks linhas is at least bmOffset - 100 and below bmOffset. With bmOffset 1060, a value
        ' of 1100 becomes 860 and then 960, and 700 also becomes 960. The message is drawn 100
        ' above that.
        linhas = l_Relatorio + (line * AlturaPadraoLinha)
        If linhas >= bmOffset Then
            linhas = bmOffset - 200
        End If
        If linhas < (bmOffset - 100) Then
            linhas = bmOffset - 100
        End If

        'desenhando assinatura'
        If Not vAgruparAssinaturas Then
            ' The footer message is drawn the same way in both signature modes.
            If msg <> "" Then
                Relatorio.Graphics.DrawString(msg, f12, Brushes.Black, lnOffset, CType(linhas - 100, Single), New StringFormat())
                ' The extra line counts toward the page-break test at the end of the page.
                line = line + 1
            End If

            Dim o_assinatura As New clnPedidoexameslaudosass
            ' Without signature grouping, the signature record of this report is used. When none
            ' or more than one is found, none of the signature, RT or signer lines are drawn, only
            ' the message and footer.
            o_assinatura.Buscar("idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text))
            If o_assinatura.NumRegistros = 1 Then
                If o_assinatura.arquivoassinatura <> "" Then
                    Dim odadosa As New clsDados
                    Dim img2 As System.IO.MemoryStream = Nothing
                    img2 = odadosa.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text), "assinatura", "")
                    If img2 IsNot Nothing Then
                        ' The signature is copied into a Bitmap so the source Image can be
                        ' released, and the colour of pixel (1,1) is made transparent to drop the
                        ' background, which needs an image at least 2 by 2 pixels. It is drawn in
                        ' a larguracabeca by alturacabeca box at half of rtOffset plus 150 plus
                        ' the column shift, and 100 above bmOffset plus the line shift.
                        Dim imgAssinatura As Image = Image.FromStream(img2)
                        Dim bmp As Bitmap = New Bitmap(imgAssinatura)
                        imgAssinatura.Dispose()
                        Dim c As Color = bmp.GetPixel(1, 1)
                        bmp.MakeTransparent(c)
                        Relatorio.Graphics.DrawImage(bmp, rtOffset / 2 + 150 + colunacabeca, bmOffset - 100 + linhacabeca, CType(larguracabeca, Single), CType(alturacabeca, Single))
                        bmp.Dispose()
                        img2.Dispose()
                    End If
                End If
                ' The RT name and registration go at the bottom left, 40 and 30 above the footer,
                ' only when the RT letterhead slot is on. The signer's name and registration go at
                ' the same heights from half of rtOffset plus 150, and the release text 20 above
                ' the footer when vImprimirLiberacao is set.
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: " & rtnome, f15, Brushes.Black, lnOffset, bmOffset - 40, New StringFormat())
                    Relatorio.Graphics.DrawString(rtregistro, f15, Brushes.Black, lnOffset, bmOffset - 30, New StringFormat())
                End If

                If sNome <> "" Then
                    Relatorio.Graphics.DrawString(sNome, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 40, New StringFormat())
                End If
                If sNome <> "" Then
                    Relatorio.Graphics.DrawString(sRegistroCompleto, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 30, New StringFormat())
                End If
                If vImprimirLiberacao Then
                    If s.ToString <> "" Then
                        Relatorio.Graphics.DrawString(s.ToString, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 20, New StringFormat())
                    End If
                End If
            End If
            o_assinatura = Nothing
        Else
            If msg <> "" Then
                Relatorio.Graphics.DrawString(msg, f12, Brushes.Black, lnOffset, CType(linhas - 100, Single), New StringFormat())
                line = line + 1
            End If

            ' With grouping on, the same single-signer block is drawn when a signature record is
            ' found; otherwise the else branch lists the active employees flagged below instead.
            Dim o_assinatura As New clnPedidoexameslaudosass
            If Not IsNothing(dslaudo) Then
                ' When dslaudo is set, registroAtualLaudo selects which of its reports supplies
                ' the id for the signature record.
                o_assinatura.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"))
            Else
                o_assinatura.Buscar("idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text))
            End If

            If o_assinatura.NumRegistros = 1 Then
                If o_assinatura.arquivoassinatura <> "" Then
                    Dim odadosa As New clsDados
                    Dim img2 As System.IO.MemoryStream = Nothing
                    img2 = odadosa.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(lblidpedidoexamelaudo.Text), "assinatura", "")
                    If img2 IsNot Nothing Then
                        Dim imgAssinatura As Image = Image.FromStream(img2)
                        Dim bmp As Bitmap = New Bitmap(imgAssinatura)
                        imgAssinatura.Dispose()
                        Dim c As Color = bmp.GetPixel(1, 1)
                        bmp.MakeTransparent(c)
                        Relatorio.Graphics.DrawImage(bmp, rtOffset / 2 + colunacabeca + 150, bmOffset - 100 + linhacabeca, CType(larguracabeca, Single), CType(alturacabeca, Single))
                        bmp.Dispose()
                        img2.Dispose()
                    End If
                End If
                If vColunaRt + vLinhaRt > 0 Then
                    Relatorio.Graphics.DrawString("RT: " & rtnome, f15, Brushes.Black, lnOffset, bmOffset - 40, New StringFormat())
                    Relatorio.Graphics.DrawString(rtregistro, f15, Brushes.Black, lnOffset, bmOffset - 30, New StringFormat())
                End If

                If sNome <> "" Then
                    Relatorio.Graphics.DrawString(sNome, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 40, New StringFormat())
                End If
                If sNome <> "" Then
                    Relatorio.Graphics.DrawString(sRegistroCompleto, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 30, New StringFormat())
                End If
                If vImprimirLiberacao Then
                    If s.ToString <> "" Then
                        Relatorio.Graphics.DrawString(s.ToString, f15, Brushes.Black, rtOffset / 2 + 150, bmOffset - 20, New StringFormat())
                    End If
                End If
                o_assinatura = Nothing

            Else ' agrupar assinatura

                Dim ofuncionarios2 As New clnFuncionarios
                ' Employees are selected by biomedicofarmaceutico = -1 and then filtered by status
                ' inside the loop.
                Dim dsfuncionarios2 As DataSet = ofuncionarios2.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")
                ' Grouped mode prints every active (status 0) employee flagged
                ' biomedicofarmaceutico -1, in up to four columns. The column follows the count
                ' of active employees already printed, and a fifth active one ends the loop.
                Dim iColunaAss As Integer = 0
                For n As Integer = 0 To dsfuncionarios2.Tables(0).Rows.Count - 1
                    If dsfuncionarios2.Tables(0).Rows(n).Item("status") = 0 Then
                        ofuncionarios2.Buscar("idfuncionario", dsfuncionarios2.Tables(0).Rows(n).Item("idfuncionario"))
                        sNome = ofuncionarios2.nome
                        sRegistroCompleto = ofuncionarios2.registrocompleto
                        ' The four signature columns sit at the left margin and 160, 318 and 469
                        ' units to its right.
                        If iColunaAss = 0 Then
                            icolunadescricao = CInt(lnOffset)
                        ElseIf iColunaAss = 1 Then
                            icolunadescricao = CInt(lnOffset + 160)
                        ElseIf iColunaAss = 2 Then
                            icolunadescricao = CInt(lnOffset + 303)
                            icolunadescricao = icolunadescricao + 15
                        ElseIf iColunaAss = 3 Then
                            icolunadescricao = CInt(lnOffset + 444)
                            icolunadescricao = icolunadescricao + 25
                        Else
                            Exit For
                        End If
                        Relatorio.Graphics.DrawString(sNome, f15, Brushes.Black, icolunadescricao, bmOffset - 40, New StringFormat())

                        Relatorio.Graphics.DrawString(sRegistroCompleto, f15, Brushes.Black, icolunadescricao, bmOffset - 30, New StringFormat())
                        iColunaAss = iColunaAss + 1
                    End If
                Next
                ' In the grouped list the release text is printed at the left margin, 20 above the
                ' footer, whatever vImprimirLiberacao says.
                If s.ToString <> "" Then
                    Relatorio.Graphics.DrawString(s.ToString, f15, Brushes.Black, lnOffset, bmOffset - 20, New StringFormat())
                End If
                dsfuncionarios2 = Nothing
                ofuncionarios2 = Nothing
            End If
        End If

        'desenho rodape laudo
        Relatorio.Graphics.DrawLine(penLightGray, lnOffset, bmOffset, rtOffset, bmOffset)

        ' Footer stamp in light gray at the left on the footer line: the current date and time,
        ' then the program name and vVersao.
        Relatorio.Graphics.DrawString(System.DateTime.Now.ToString() & " - Jalnenex v" & vVersao, f8, Brushes.LightGray, lnOffset, bmOffset, New StringFormat())

        ' paginaAtual is form-level. It is printed and then incremented on every page, and this
        ' method does not reset it.
        Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString(), f8, Brushes.LightGray, rtOffset - 50, bmOffset, New StringFormat())
        paginaAtual += 1

        ' Another page is requested when line reached QtdeLinhas with rows still left, and that
        ' page starts from the first row not yet printed.
        If (line >= QtdeLinhas) And (i <= qtdRegistros - 1) Then
            Relatorio.HasMorePages = True
            ' The row that pushed line to the budget was drawn on this page. The next page starts
            ' with row i, and linhaInicialPagina is set so that row i's line becomes 0 there.
            registroInicialPagina = i
            linhaInicialPagina = CInt(dsPrint.Tables(0).Rows(i).Item("linha")) - 3
        Else
            ' When the rows ran out first, both resume fields go back to 0, so the next print job
            ' starts at the first row and line.
            Relatorio.HasMorePages = False
            registroInicialPagina = 0
            linhaInicialPagina = 0
        End If
    End Sub

End Class
