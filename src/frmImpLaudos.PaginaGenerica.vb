' Draws one page of a lab report onto a print Graphics surface, using a generic layout. It first
' gathers the lab or institution identity, patient, requester, insurer and plan, and draws the
' header block. Then, starting at the form-level cursor registroAtualLaudo, it walks the exam rows
' of dslaudo. For each exam it draws that exam's layout properties row by row, then the signature,
' until the page is full or the exams run out. State is shared with the rest of the form through
' registroAtualLaudo, qtdRegLaudos, paginaAtual, vexameatual, vModelo, dsPrint and
' qtdLinhasNecessarias, so successive calls continue where the last page stopped.
Imports System.Text

Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has the shape of a PrintPage handler: everything is painted on Relatorio.Graphics, and
    ''' Relatorio.HasMorePages tells the caller whether another page follows. One call draws as many
    ''' whole exams as fit, advancing registroAtualLaudo after each. It returns early after the last
    ''' exam, once the footer is drawn. Vertical layout is row based: a position is linhaatual plus
    ''' a row count (intInner) times alturalinha.
    ''' </summary>
    Private Sub rptLaudoGenerico(ByVal sender As System.Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Dim linhando As Integer
        Dim pg As String = ""
        ' The page box is derived from the module margins. The top is pulled up 60 and the right
        ' and bottom are pushed out 50 and 60. vZNova is the bottom limit used by every page-fit
        ' test and is also the y of the footer line.
        Dim vXnova As Single = modJalnenex.vMargemEsquerda
        Dim vyNova As Single = modJalnenex.vMargemTopo - 60
        Dim vwNova As Single = modJalnenex.vMargemDireita + 50
        Dim vZNova As Single = modJalnenex.vMargemInferior + 60
        Dim fontereferencia, fontestyleBold, fonteresultad, fonteresultado, fontestyleNormal, fontenomeexame, ftRodapeRT, fonteresultadon, fonteresultadoref As Font
        Dim DrawPen As New Pen(Color.Black, 1)
        Dim DrawPenCinza As New Pen(Color.LightGray, 1)
        Dim intOuter As Integer
        Dim intInner As Integer
        Dim linhadesenho As Integer
        ' intInner is the current row inside an exam and intOuter is the row capacity of the page.
        ' With linhadesenho at 0, the outer loop's first fit test reduces to qtdLinhasNecessarias
        ' < vZNova.
        intOuter = 1
        intInner = 3
        linhadesenho = 0
        Dim vfontfamily As String = "Verdana"
        Dim vfontfamilyreferencia As String = "Arial"
        fonteresultadoref = New Font(vfontfamily, 10)
        Dim vimpresso As Boolean
        vimpresso = False
        ' vModelo switches both font families to one fixed family and thins both pens to 0.5. The
        ' end of the exam loop reloads vModelo from the next exam row, so the choice made here
        ' follows the exam that opens this page.
        If vModelo = 1 Then
            vfontfamily = "Courier New"
            vfontfamilyreferencia = "Courier New"
            DrawPen = New Pen(Color.Black, 0.5)
            DrawPenCinza = New Pen(Color.Gray, 0.5)
        End If
        fontereferencia = New Font(vfontfamilyreferencia, 10, FontStyle.Bold)
        fontestyleBold = New Font(vfontfamilyreferencia, 12, FontStyle.Bold)
        fonteresultad = New Font(vfontfamily, 6)
        fonteresultado = New Font(vfontfamily, 10)
        fontestyleNormal = New Font(vfontfamily, 8)
        ftRodapeRT = New Font(vfontfamily, 6)
        fontenomeexame = New Font(vfontfamily, 10, FontStyle.Bold)
        Dim fontedescricao As Font = New Font(vfontfamily, 10)
        Dim fonteformula As Font = New Font(vfontfamily, 10)
        ' alturalinha is the height of the 10-point result font on this Graphics and is the unit
        ' for all row arithmetic below. For example, if it is 16, row 4 of an exam sits 64 units
        ' below linhaatual.
        Dim alturalinha As Object = fonteresultado.GetHeight(Relatorio.Graphics)
        Dim descricaoPaciente As String = ""
        Dim idade As String = ""
        Dim nascimentoPaciente As String = ""
        Dim idadePaciente As Integer = 0
        Dim codigo As String = ""
        Dim sexoPacientes As String = ""
        Dim sexop As Integer = 2
        Dim nomerequisitante As String = ""
        Dim data As String = ""
        Dim exa As String = ""
        Dim exametipomaterial As String = ""
        Dim convenio As String = ""
        Dim convenioplano As String = ""
        Dim paciente_rg As String = ""
        Dim paciente_matricula As String = ""
        Dim paciente_cpf As String = ""
        Dim telefonecelular As String = ""
        Dim exadatacoleta As String = ""
        Dim exahorariocoleta As String = ""
        Dim nomeassinatura As String = ""
        Dim cnsassinatura As String = ""
        Dim rtassinatura As String = ""
        Dim notaderodape As String = ""
        Dim feito As Boolean = False
        ' This value is read from the label but is replaced for every field by the row's
        ' idpedidoexamelaudo. That replacement happens before any result lookup.
        Dim idpedido As Integer = CInt(lblidpedidoexamelaudo.Text)
        Dim idexameespecipropriedade As Integer = 0
        Dim metodologiadescricao As String = ""
        Dim strBuilder As New StringBuilder
        Dim mensagemPadrao As String = ""
        Dim localpaciente As String = ""
        Dim localizacaopaciente As String = ""
        Dim protocoloexame As String = ""
        Dim razaosocial As String = ""
        Dim nomefantasia As String = ""
        Dim enderecolaboratorio As String = ""
        Dim telefone As String = ""
        Dim siteweb As String = ""
        Dim idents As String = ""
        Dim rts As String = ""
        Dim numeroconselho As String = ""
        Dim ufcrmmmedico As String = ""
        Dim logradouro As String = ""
        Dim bairro As String = ""
        Dim cep As String = ""
        Dim pontoreferencia As String = ""
        Dim email As String = ""
        Dim agruparendereco As Boolean = True
        Dim coluna As Integer = 0
        Dim resultados As String
        Dim cposC, cposL As Integer
        Dim units As String
        Dim strBuildere As New StringBuilder
        Dim ccc As Integer
        Dim locafont As Integer = 10
        Dim grafico As Boolean = False
        Dim rt As String = ""
        Dim registrort As String = ""
        Dim cns As String = ""
        Dim cnaeempresa As String = ""
        cposC = 0
        Dim somalinhaass As Integer = 0
        Dim somacolunaass As Integer = 0
        Dim alturaaass As Integer = 130
        Dim larguraaass As Integer = 130
        Dim mostra_rt As Boolean = False
        Dim idinstituicao As Integer = 0
        '----------------------
        Dim parametros As New clnParametros
        ' The settings record with key 1 supplies the lab identity and the header field fonts. It
        ' also fills the form-level flags vRtRodape, vNascimento and vimpnomeabaixologo, which are
        ' read later in this method.
        parametros.Buscar("idparametro", 1)
        idents = parametros.cnes
        ufcrmmmedico = parametros.ufconselho
        enderecolaboratorio = parametros.endereco
        vRtRodape = parametros.rtrodape
        mostra_rt = parametros.usarcabinstituicoes
        telefone = ""
        ' A phone equal to the empty input mask is treated as absent. When both numbers are
        ' present they are joined with "/", for example "(11) 1234-5678/(11) 91234-5678". When
        ' only one is present it is used alone.
        If parametros.telefone <> "(  )     -" Then
            telefone = parametros.telefone
        End If
        If parametros.celular <> "(  )      -" Then
            If telefone <> "" Then
                telefone = telefone & "/" & parametros.celular
            Else
                telefone = parametros.celular
            End If
        End If
        numeroconselho = parametros.numeroconselho
        siteweb = parametros.siteweb
        cnaeempresa = parametros.cnae
        vNascimento = parametros.nascimento
        vimpnomeabaixologo = parametros.impnomeabaixologo
        razaosocial = parametros.nomerazao
        nomefantasia = parametros.nomefantasia
        agruparendereco = parametros.agruparendereco
        Dim fontePadraoRT As Integer = 6
        ' The signature font size defaults to 6. A stored size replaces it only when it is not
        ' DBNull and is at least 5. For example, 4 keeps 6, and 8 gives 8.
        If IsDBNull(parametros.tamfontassinatura) = False Then
            If parametros.tamfontassinatura >= 5 Then
                fontePadraoRT = parametros.tamfontassinatura
            End If
        End If
        Dim fonteass As New Font(vfontfamily, fontePadraoRT)
        mensagemPadrao = parametros.msgrodapelaudos
        logradouro = parametros.logradouro & ", " & parametros.numero
        bairro = parametros.bairro & " - " & parametros.municipio & "/" & parametros.uf
        cep = "CEP: " & parametros.cep
        pontoreferencia = parametros.pontoreferencia
        email = parametros.emailprincipal
        Dim cnpj As String = ""
        If parametros.cnpj <> "" Then
            cnpj = "CNPJ: " & MascaraCpfCnpj(parametros.cnpj, "J")
        End If
        ' Each header item has its own font size taken from the settings, all in the current
        ' family.
        Dim ftNome = New Font(vfontfamily, parametros.tamfontfantasia)
        Dim ftEndereco = New Font(vfontfamily, parametros.tamfontendereco)
        Dim ftTelefone = New Font(vfontfamily, parametros.tamfonttelefone)
        Dim ftRT = New Font(vfontfamily, parametros.tamfontrt)
        Dim ftRegistroLaboratorio = New Font(vfontfamily, parametros.tamfontnumreg)
        Dim ftIdentificacao = New Font(vfontfamily, parametros.tamfontidentificacao)
        Dim ftLogradouro = New Font(vfontfamily, parametros.tamfontlogradouro)
        Dim ftBairroCidadeUf = New Font(vfontfamily, parametros.tamfontbairrocidadeuf)
        Dim ftCep = New Font(vfontfamily, parametros.tamfontcep)
        Dim ftPontoReferencia = New Font(vfontfamily, parametros.tamfontpontoref)
        Dim ftSite = New Font(vfontfamily, parametros.tamfontsite)
        Dim ftEmail = New Font(vfontfamily, parametros.tamfontemail)
        ' A CNPJ font size of 0 falls back to 9.
        Dim ftCnpj = New Font(vfontfamily, IIf(parametros.tamfontecnpj = 0, 9, parametros.tamfontecnpj))
        '---------------
        If IsDBNull(parametros.idfuncionariort) = False Then
            Dim funcionariort As New clnFuncionarios
            funcionariort.Buscar("idfuncionario", parametros.idfuncionariort)
            If funcionariort.NumRegistros = 1 Then
                rt = funcionariort.nome
                registrort = funcionariort.registrocompleto
                If IsDBNull(funcionariort.cns) = False Then
                    If funcionariort.cns <> "" Then
                        cns = " CNS: " & funcionariort.cns
                    End If
                End If
            End If
            funcionariort = Nothing
        End If
        ' The council abbreviation prefixes the lab registration number in the "Reg. Lab.:" header
        ' line.
        Dim conselhos As New clnConselhos
        conselhos.Buscar("idconselho", parametros.idconselho)
        If conselhos.NumRegistros = 1 Then
            rts = conselhos.sigla
        End If
        '----------------------------
        Dim pedidoEx As New clnPedidos
        ' The order is looked up from the first row of dspedidosexames. When it is not found, the
        ' code shows a placeholder and the date stays empty.
        pedidoEx.Buscar("idpedido", dspedidosexames.Tables(0).Rows(0)("idpedido"))
        idade = ""
        If pedidoEx.NumRegistros = 1 Then
            codigo = pedidoEx.idpedido
            data = pedidoEx.data
            idade = pedidoEx.idadestr
            localpaciente = pedidoEx.numeroquarto
            localizacaopaciente = pedidoEx.localizacaopaciente
            idinstituicao = pedidoEx.idinstituicao
        Else
            codigo = "NÃO ENC."
            data = ""
        End If
        ' When institution headers are enabled and the order belongs to an institution, the
        ' institution's identity replaces the lab's in the header. Fantasy name takes the
        ' corporate name, and reference point and CNAE are cleared. The RT position is zeroed, so
        ' the RT line is skipped by the zero-position rule. The registration position is also
        ' zeroed when the institution has no council.
        If mostra_rt = True And idinstituicao > 0 Then
            Dim rrtt As New clnInstituicoes
            rrtt.Buscar("idinstituicao", idinstituicao)
            If rrtt.NumRegistros = 1 Then
                razaosocial = rrtt.razaosocial
                nomefantasia = rrtt.razaosocial
                enderecolaboratorio = rrtt.endereco
                logradouro = rrtt.logradouro & ", " & rrtt.numero
                bairro = rrtt.bairro & " - " & rrtt.municipio & "/" & rrtt.uf
                cep = "CEP: " & rrtt.cep
                pontoreferencia = ""
                email = rrtt.email
                cnpj = ""
                If rrtt.cnpj <> "" Then
                    cnpj = "CNPJ: " & MascaraCpfCnpj(rrtt.cnpj, "J")
                End If
                numeroconselho = rrtt.numeroconselho
                ufcrmmmedico = rrtt.ufconselho
                If rrtt.idconselho > 0 Then
                    conselhos.Buscar("idconselho", rrtt.idconselho)
                    If conselhos.NumRegistros = 1 Then
                        rts = conselhos.sigla
                    End If
                Else
                    vColunaRegistro = 0
                    vLinhaRegistro = 0
                End If
                idents = rrtt.cnes
                cnaeempresa = ""
                vColunaRt = 0
                vLinhaRt = 0
                telefone = ""
                ' Same empty-mask rule as for the lab phones, applied to the institution's fixed
                ' and mobile numbers.
                If rrtt.telefonefixo <> "(  )     -" Then
                    telefone = rrtt.telefonefixo
                End If
                If rrtt.telefonecelular <> "(  )      -" Then
                    If telefone <> "" Then
                        telefone = telefone & "/" & rrtt.telefonecelular
                    Else
                        telefone = rrtt.telefonecelular
                    End If
                End If
            End If
            rrtt = Nothing
        End If
        Dim clientes As New clnClientes
        Dim foto1 As System.IO.MemoryStream = Nothing
        ' The client is looked up by the order's idcliente whatever the outcome of the order
        ' lookup.
        clientes.Buscar("idcliente", pedidoEx.idcliente)
        nascimentoPaciente = ""
        Dim vet As Boolean = False
        Dim descricaoespecie As String = ""
        Dim idespecie As Integer = 0
        Dim descricaoraca As String = ""
        Dim nomeresponsavel As String = ""
        If IsDBNull(pedidoEx.protocolo) = False Then
            protocoloexame = pedidoEx.protocolo
        End If

        If clientes.NumRegistros = 1 Then
            descricaoPaciente = clientes.nome
            ' The age text stored on the order wins. The client's own age text is used only when
            ' the order gave none.
            If idade = "" Then
                idade = clientes.idadestr
            End If
            sexoPacientes = clientes.sexostr
            idadePaciente = clientes.idadeint
            sexop = clientes.sexo
            paciente_rg = clientes.rg
            If IsDBNull(clientes.matriculaconvenio) = False Then
                paciente_matricula = clientes.matriculaconvenio
            End If
            If IsDBNull(clientes.cpf) = False Then
                paciente_cpf = clientes.cpf
            End If
            If IsDBNull(clientes.telefonecelular) = False Then
                telefonecelular = clientes.telefonecelular
            End If
            If IsDBNull(clientes.datanascimento) = False Then
                nascimentoPaciente = "Nasc.: " & FormatDateTime(clientes.datanascimento, vbShortDate)
            End If
            ' The patient photo is fetched only when header photos are enabled and the client has
            ' a photo file name. foto1 stays Nothing otherwise, and the header then skips the
            ' image.
            If vMostraFotoCabecalho Then
                If clientes.arquivofoto <> "" Then
                    Dim dd As New clsDados
                    foto1 = dd.retornaBlobDeArquivoMyEmStream("tbclientes", "idcliente", clientes.idcliente, "foto", "")
                End If
            End If
            vet = clientes.vet
            ' Species and breed are loaded only for veterinary clients. idespecie is passed later
            ' to the reference-value lookup, so it stays 0 for other clients.
            If vet = True And IsDBNull(clientes.idespecie) = False Then
                Dim especies3 As New clnEspecie
                especies3.Buscar("idespecie", clientes.idespecie)
                If especies3.NumRegistros = 1 Then
                    descricaoespecie = especies3.descricao
                    idespecie = especies3.idespecie
                End If
            End If
            If vet = True And IsDBNull(clientes.idraca) = False Then
                Dim raca As New clnRacas
                raca.Buscar("idraca", clientes.idraca)
                If raca.NumRegistros = 1 Then
                    descricaoraca = raca.descricao
                End If
            End If
            nomeresponsavel = IIf(IsDBNull(clientes.nomeresponsavel) = False, clientes.nomeresponsavel, "")

        Else
            descricaoPaciente = "NÃO ENCONTRADO"
        End If
        Dim requisitantes As New clnRequisitantes
        requisitantes.Buscar("idrequisitante", pedidoEx.idrequisitante)
        If requisitantes.NumRegistros = 1 Then
            nomerequisitante = requisitantes.nome
            ' The council number is appended only when present and not "0". The state is added
            ' after "/" when known, for example "Name 1234/XX".
            If IsDBNull(requisitantes.numeronoconselho) = False Then
                If requisitantes.numeronoconselho <> "0" Then
                    nomerequisitante = nomerequisitante & " " & requisitantes.numeronoconselho & IIf(IsDBNull(requisitantes.ufconselhodeclasse) = False, "/" & requisitantes.ufconselhodeclasse, "")
                End If
            End If
        Else
            nomerequisitante = "NÃO ENCONTRADO"
        End If
        ' An institution order appends " - " and the institution's corporate name to the requester
        ' text.
        If pedidoEx.idinstituicao <> 0 Then
            Dim inst As New clnInstituicoes
            inst.Buscar("idinstituicao", pedidoEx.idinstituicao)
            If inst.NumRegistros = 1 Then
                nomerequisitante = nomerequisitante & " - " & inst.razaosocial
            End If
            inst = Nothing
        End If
        Dim convenios1 As New clnConvenios
        convenios1.Buscar("idconvenio", pedidoEx.idconvenio)
        If convenios1.NumRegistros = 1 Then
            convenio = convenios1.nome
        Else
            convenio = "NÃO ENCONTRADO"
        End If
        Dim PL As New clnConvenioplanos
        PL.Buscar("idconvenioplano", pedidoEx.idconvenioplano)
        If PL.NumRegistros = 1 Then
            convenioplano = PL.descricao
        Else
            convenioplano = "NÃO ENCONTRADO"
        End If
        ' linhaatual is the base y for rows. It starts at the top of the page box and is moved
        ' below the header before exams are drawn.
        Dim linhaatual As Integer = CInt(vyNova)
        Dim vx As Integer
        Dim pdffim As Integer
        vx = 0
        pdffim = 0
        ' The lab header block is drawn when the header setting is on or when the email checkbox
        ' is ticked.
        If vUsarCabelcalho = True Or chkEmail.Checked = True Then
            Dim pframetros As New clnParametros
            Dim bufferParaLogo As System.IO.MemoryStream = Nothing
            pframetros.Buscar("idparametro", 1)
            If pframetros.NumRegistros = 1 Then
                If pframetros.arquivofoto <> "" Then
                    Dim dd As New clsDados
                    bufferParaLogo = dd.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
                End If
            End If
            pframetros = Nothing
            '-----------------------
            If mostra_rt = True And idinstituicao > 0 Then
                Dim rrtt As New clnInstituicoes
                rrtt.Buscar("idinstituicao", idinstituicao)
                If rrtt.NumRegistros = 1 Then
                    If rrtt.arquivofoto <> "" Then
                        Dim dd As New clsDados
                        bufferParaLogo = dd.retornaBlobDeArquivoMyEmStream("tbinstituicoes", "idinstituicao", idinstituicao, "logo", "")
                    End If
                End If
                rrtt = Nothing
            End If

            Dim altLogo As Decimal = 0
            If bufferParaLogo IsNot Nothing Then
                ' The logo is drawn at its natural size at the configured logo column and row. Its
                ' height divided by 2.54 becomes the y where the corporate name is drawn under it.
                Using vImagemLogo As System.Drawing.Image = System.Drawing.Image.FromStream(bufferParaLogo)
                Relatorio.Graphics.DrawImage(vImagemLogo, vXnova + CInt(vColunaLogo), CInt(vLinhaLogo))
                altLogo = vImagemLogo.Height / 2.54
                End Using
            End If

            If vimpnomeabaixologo = True Then
                Relatorio.Graphics.DrawString(razaosocial, fonteresultado, System.Drawing.Brushes.Black, vXnova + CInt(vColunaLogo), Convert.ToSingle(altLogo), New StringFormat())
            End If
            If vImpFantasia = True Then
                ' A header item is drawn only when its configured column plus row is greater than
                ' 0, so a (0, 0) position hides it. For example, column 300 and row 0 still draws
                ' at the top.
                If vColunaFantasia + vLinhaFantasia > 0 Then
                    Relatorio.Graphics.DrawString(nomefantasia, ftNome, System.Drawing.Brushes.Black, vXnova + vColunaFantasia, vLinhaFantasia, New StringFormat())
                End If
            End If

            ' In grouped mode, one address string is drawn. Otherwise street, district/city/state
            ' and postal code each go to their own position with their own font.
            If agruparendereco = True Then
                If vColunaEndereco + vLinhaEndereco > 0 Then
                    Relatorio.Graphics.DrawString(enderecolaboratorio, ftEndereco, System.Drawing.Brushes.Black, vXnova + vColunaEndereco, vLinhaEndereco, New StringFormat())
                End If
            Else
                If vLinhalogradouro + vColunalogradouro > 0 Then Relatorio.Graphics.DrawString(logradouro, ftLogradouro, System.Drawing.Brushes.Black, vXnova + vColunalogradouro, vLinhalogradouro, New StringFormat())
                If vLinhabairrocidadeuf + vColunabairrocidadeuf > 0 Then Relatorio.Graphics.DrawString(bairro, ftBairroCidadeUf, System.Drawing.Brushes.Black, vXnova + vColunabairrocidadeuf, vLinhabairrocidadeuf, New StringFormat())
                If vLinhacep + vColunacep > 0 Then Relatorio.Graphics.DrawString(cep, ftCep, System.Drawing.Brushes.Black, vXnova + vColunacep, vLinhacep, New StringFormat())
            End If

            If vLinhapontoref + vColunapontoref > 0 Then Relatorio.Graphics.DrawString(pontoreferencia, ftPontoReferencia, System.Drawing.Brushes.Black, vXnova + vColunapontoref, vLinhapontoref, New StringFormat())
            If vLinhasite + vColunasite > 0 Then Relatorio.Graphics.DrawString(siteweb, ftSite, System.Drawing.Brushes.Black, vXnova + vColunasite, vLinhasite, New StringFormat())
            If vLinhaemail + vColunaemail > 0 Then Relatorio.Graphics.DrawString(email, ftEmail, System.Drawing.Brushes.Black, vXnova + vColunaemail, vLinhaemail, New StringFormat())
            If vLinhacnpj + vColunacnpj > 0 Then Relatorio.Graphics.DrawString(cnpj, ftCnpj, System.Drawing.Brushes.Black, vXnova + vColunacnpj, vLinhacnpj, New StringFormat())

            Dim rtzinho As String = "RT: " & rt & " Registro: " & registrort & cns
            ' In grouped mode, the phone, RT and registration lines are pushed 1, 2 and 3 line
            ' heights below their configured rows. The phone line is gated by the address position
            ' and a non-empty phone, and the RT line by a non-empty RT. In separate mode, each
            ' line is drawn at its own row with only the position check.
            If agruparendereco = True Then
                If vColunaEndereco + vLinhaEndereco > 0 And telefone <> "" Then Relatorio.Graphics.DrawString("Telefone: " & telefone & " ", ftTelefone, System.Drawing.Brushes.Black, vXnova + vColunaTelefone, vLinhaTelefone + (1 * alturalinha), New StringFormat())
                If vColunaRt + vLinhaRt > 0 And rt <> "" Then Relatorio.Graphics.DrawString(rtzinho, ftRT, System.Drawing.Brushes.Black, vXnova + vColunaRt, vLinhaRt + (2 * alturalinha), New StringFormat())
                ' " CNES Nº ..." is added only when the CNES value is non-empty.
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & rts & " " & numeroconselho & IIf(idents <> "", " CNES Nº " & idents & " ", " ") & IIf(cnaeempresa <> "0000000", " CNAE Nº " & cnaeempresa, ""), ftRegistroLaboratorio, System.Drawing.Brushes.Black, vXnova + vColunaRegistro, vLinhaRegistro + (3 * alturalinha), New StringFormat())
            Else
                If vLinhaTelefone + vColunaTelefone > 0 Then Relatorio.Graphics.DrawString("Telefone: " & telefone & " ", ftTelefone, System.Drawing.Brushes.Black, vXnova + vColunaTelefone, vLinhaTelefone, New StringFormat())
                If vColunaRt + vLinhaRt > 0 Then Relatorio.Graphics.DrawString(rtzinho, ftRT, System.Drawing.Brushes.Black, vXnova + vColunaRt, vLinhaRt, New StringFormat())
                If vColunaRegistro + vLinhaRegistro > 0 Then Relatorio.Graphics.DrawString("Reg. Lab.: " & rts & " " & numeroconselho & IIf(idents <> "", " CNES Nº " & idents & " ", " ") & IIf(cnaeempresa <> "0000000", " CNAE Nº " & cnaeempresa, ""), ftRegistroLaboratorio, System.Drawing.Brushes.Black, vXnova + vColunaRegistro, vLinhaRegistro, New StringFormat())
            End If
            linhaatual = linhaatual + alturalinha
            linhaatual = linhaatual + 70
        End If
        ' Each label prefix stays empty unless its label flag is on, so turning a flag off prints
        ' the bare value. The patient label reads "Animal:" for veterinary clients.
        Dim RtPaciente, RtCodigo, RtMedico, RtData, RtRecolhidoEm, RtConvenio, RtPlano, RtRG, RtMatricula, rtlocalizacaopaciente, rtnumeroquarto, rtcpf, rtcelular, rtprotocolo As String
        RtPaciente = ""
        RtCodigo = ""
        RtMedico = ""
        RtData = ""
        RtRecolhidoEm = ""
        RtConvenio = ""
        RtPlano = ""
        RtRG = ""
        RtMatricula = ""
        rtlocalizacaopaciente = ""
        rtnumeroquarto = ""
        rtcpf = ""
        rtcelular = ""
        rtprotocolo = ""
        If vRotuloPaciente = True Then RtPaciente = IIf(vet = False, "Paciente: ", "Animal:")
        If vRotuloCodigo = True Then RtCodigo = "Código: "
        If vRotuloMedico = True Then RtMedico = "Dr(a).  : "
        If vRotuloData = True Then RtData = "Data: "
        If vRotuloConvenio = True Then RtConvenio = "Convênio: "
        If vRotuloPlano = True Then RtPlano = "Plano: "
        If vRotuloRG = True Then RtRG = "RG/Identidade: "
        If vRotuloMatricula = True Then RtMatricula = "Matrícula: "
        If vRotuloLocalizacaopaciente = True Then rtlocalizacaopaciente = "Localização paciente: "
        If vRotulonumeroquarto = True Then rtnumeroquarto = "Nº Quarto/Enfermaria: "
        If vRotuloCPF = True Then rtcpf = "CPF: "
        If vRotuloCelular = True Then rtcelular = "Celular: "
        If vRotuloProtocolo = True Then rtprotocolo = "Protocolo: "
        Dim altumx As Integer = 0
        ' When a header photo is shown, altumx moves the age, code, sex, date, protocol and plan
        ' fields 90 units left to make room for the 80×80 photo. The photo is drawn at the date
        ' column plus 30, on the patient row.
        If vMostraFotoCabecalho = True Then altumx = 90
        If vMostraFotoCabecalho = True Then
            If foto1 IsNot Nothing Then
                Relatorio.Graphics.DrawImage(System.Drawing.Image.FromStream(foto1), CInt(vColunaData + 30), CInt(vLinhaPaciente), 80, 80)
            End If
        End If
        ' The patient name is cut to its first 55 characters. pdffim tracks the lowest header row
        ' used, because the exam area starts below it.
        If vColunaPaciente + vLinhaPaciente > 0 Then Relatorio.Graphics.DrawString(RtPaciente & Mid(descricaoPaciente, 1, 55), ftIdentificacao, System.Drawing.Brushes.Black, vColunaPaciente, vLinhaPaciente, New StringFormat())
        ' For patient, code, requester, sex, date, protocol, insurer and plan, pdffim follows the
        ' configured row even when the item is hidden by a zero position. Location and room count
        ' only when drawn. RG, enrollment, CPF and mobile count only when their value is
        ' non-empty.
        If vLinhaPaciente > pdffim Then pdffim = vLinhaPaciente
        If vColunaIdade + vLinhaIdade > 0 Then
            ' vNascimento chooses between the "Nasc.:" birth date text and the age text for the
            ' same position.
            If vNascimento = True Then
                Relatorio.Graphics.DrawString(nascimentoPaciente, ftIdentificacao, System.Drawing.Brushes.Black, vColunaIdade - altumx, vLinhaIdade, New StringFormat())
            Else
                Relatorio.Graphics.DrawString(idade, ftIdentificacao, System.Drawing.Brushes.Black, vColunaIdade - altumx, vLinhaIdade, New StringFormat())
            End If
            If vLinhaIdade > pdffim Then pdffim = vLinhaIdade
        End If
        If vColunaCodigo + vLinhaCodigo > 0 Then Relatorio.Graphics.DrawString(RtCodigo & codigo, ftIdentificacao, System.Drawing.Brushes.Black, vColunaCodigo - altumx, vLinhaCodigo, New StringFormat())
        If vLinhaCodigo > pdffim Then pdffim = vLinhaCodigo
        If vColunaMedico + vLinhaMedico > 0 Then Relatorio.Graphics.DrawString(RtMedico & nomerequisitante, ftIdentificacao, System.Drawing.Brushes.Black, vColunaMedico, vLinhaMedico, New StringFormat())
        If vLinhaMedico > pdffim Then pdffim = vLinhaMedico
        If vColunaSexo + vLinhaSexo > 0 Then Relatorio.Graphics.DrawString(sexoPacientes, ftIdentificacao, System.Drawing.Brushes.Black, vColunaSexo - altumx, vLinhaSexo, New StringFormat())
        If vLinhaSexo > pdffim Then pdffim = vLinhaSexo
        If vColunaData + vLinhaData > 0 Then Relatorio.Graphics.DrawString(RtData & data, ftIdentificacao, System.Drawing.Brushes.Black, vColunaData - altumx, vLinhaData, New StringFormat())
        If vLinhaData > pdffim Then pdffim = vLinhaData
        If vColunaProtocolo + vLinhaProtocolo > 0 Then Relatorio.Graphics.DrawString(rtprotocolo & protocoloexame, ftIdentificacao, System.Drawing.Brushes.Black, vColunaProtocolo - altumx, vLinhaProtocolo, New StringFormat())
        If vLinhaProtocolo > pdffim Then pdffim = vLinhaProtocolo
        If vColunaConvenio + vLinhaConvenio > 0 Then Relatorio.Graphics.DrawString(RtConvenio & convenio, ftIdentificacao, System.Drawing.Brushes.Black, vColunaConvenio, vLinhaConvenio, New StringFormat())
        If vLinhaConvenio > pdffim Then pdffim = vLinhaConvenio
        If vColunaPlano + vLinhaPlano > 0 Then Relatorio.Graphics.DrawString(RtPlano & convenioplano, ftIdentificacao, System.Drawing.Brushes.Black, vColunaPlano - altumx, vLinhaPlano, New StringFormat())
        If vLinhaPlano > pdffim Then pdffim = vLinhaPlano
        If paciente_rg <> "" Then
            If vColunaRG + vLinhaRG > 0 Then Relatorio.Graphics.DrawString(RtRG & paciente_rg, ftIdentificacao, System.Drawing.Brushes.Black, vColunaRG, vLinhaRG, New StringFormat())
            If vLinhaRG > pdffim Then pdffim = vLinhaRG
        End If
        If paciente_matricula <> "" Then
            If vColunaMatricula + vLinhaMatricula > 0 Then Relatorio.Graphics.DrawString(RtMatricula & paciente_matricula, ftIdentificacao, System.Drawing.Brushes.Black, vColunaMatricula, vLinhaMatricula, New StringFormat())
            If vLinhaMatricula > pdffim Then pdffim = vLinhaMatricula
        End If
        If localizacaopaciente <> "" Then
            If vLinhaLocalizacaopaciente + vColunaLocalizacaopaciente > 0 Then
                Relatorio.Graphics.DrawString(rtlocalizacaopaciente & localizacaopaciente, ftIdentificacao, System.Drawing.Brushes.Black, vColunaLocalizacaopaciente, vLinhaLocalizacaopaciente, New StringFormat())
                If vLinhaLocalizacaopaciente > pdffim Then pdffim = vLinhaLocalizacaopaciente
            End If
        End If
        If localpaciente <> "" Then
            If vLinhanumeroquarto + vColunanumeroquarto > 0 Then
                Relatorio.Graphics.DrawString(rtnumeroquarto & localpaciente, ftIdentificacao, System.Drawing.Brushes.Black, vColunanumeroquarto, vLinhanumeroquarto, New StringFormat())
                If vLinhanumeroquarto > pdffim Then pdffim = vLinhanumeroquarto
            End If
        End If
        ' Veterinary reports add a responsible, species and breed line one unit plus one line
        ' height below the lowest header row. pdffim moves to that line, so CPF and mobile rows
        ' compare against it. Species and breed reuse the sex and date columns and fall back to
        ' fixed x values when those are 0.
        If vet = True Then
            Dim colunaEspecie As Double = IIf(vColunaSexo > 0, vColunaSexo, 511.8110236220472)
            Dim colunaRaca As Double = IIf(vColunaData > 0, vColunaData, 629.9212598425197)
            pdffim = pdffim + 1
            pdffim = pdffim + alturalinha
            Relatorio.Graphics.DrawString("Responsável: " & nomeresponsavel, ftIdentificacao, System.Drawing.Brushes.Black, vMargemEsquerda, pdffim, New StringFormat())
            Relatorio.Graphics.DrawString("Espécie: " & descricaoespecie, ftIdentificacao, System.Drawing.Brushes.Black, colunaEspecie, pdffim, New StringFormat())
            Relatorio.Graphics.DrawString("Raça: " & descricaoraca, ftIdentificacao, System.Drawing.Brushes.Black, colunaRaca, pdffim, New StringFormat())
        End If
        If paciente_cpf <> "" Then
            If vColunaCPF + vLinhaCPF > 0 Then Relatorio.Graphics.DrawString(rtcpf & paciente_cpf, ftIdentificacao, System.Drawing.Brushes.Black, vColunaCPF, vLinhaCPF, New StringFormat())
            If vLinhaCPF > pdffim Then pdffim = vLinhaCPF
        End If
        If telefonecelular <> "" Then
            If vColunaCelular + vLinhaCelular > 0 Then Relatorio.Graphics.DrawString(rtcelular & telefonecelular, ftIdentificacao, System.Drawing.Brushes.Black, vColunaCelular, vLinhaCelular, New StringFormat())
            If vLinhaCelular > pdffim Then pdffim = vLinhaCelular
        End If

        ' The exam area starts one line below the lowest header row, with a full-width black rule
        ' between them.
        linhaatual = pdffim
        linhaatual = linhaatual + alturalinha
        Relatorio.Graphics.DrawLine(DrawPen, vXnova, linhaatual, vwNova, linhaatual)
        ' intOuter is the page's row capacity. For example, a margin height of 900 with a 16-unit
        ' line gives 56.25 − 4, stored as 52. The inner field loop stops once intInner reaches it.
        intOuter = Relatorio.MarginBounds.Height / fonteresultado.GetHeight(Relatorio.Graphics) - 4
        ' qtdLinhasNecessarias is a starting reserve used only for the first fit test. Each exam
        ' replaces it with its own count.
        qtdLinhasNecessarias = 134

        ' vx counts exams drawn in this call. registroAtualLaudo is the form-level index of the
        ' exam row being drawn. The loop also stops once the last drawn position plus the reserve
        ' would reach the bottom limit vZNova.
        While vx <= dslaudo.Tables(0).Rows.Count - 1 And linhadesenho + qtdLinhasNecessarias < vZNova

            ' The liberation text and signer name, registration and CNS are cleared per exam. The
            ' signature offsets and size are not cleared, so they keep the last loaded values or
            ' their 0, 0, 130, 130 start.
            strBuilder.Clear()
            nomeassinatura = ""
            rtassinatura = ""
            cnsassinatura = ""
            ' A release is recognised by a non-null, non-zero releasing user. Its text becomes
            ' "Liberação: " plus the release date and, when present, " " plus the time.
            If IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao")) = False Then
                If dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao") <> 0 Then
                    strBuilder.Append("Liberação: " & dslaudo.Tables(0).Rows(registroAtualLaudo)("dataliberacao"))
                    If IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("horarioliberacao")) = False Then
                        strBuilder.Append(" " & dslaudo.Tables(0).Rows(registroAtualLaudo)("horarioliberacao"))
                    End If
                    If IsDBNull(dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao")) = False Then
                        Dim usuarioss As New clnUsuarios
                        usuarioss.Buscar("idusuario", dslaudo.Tables(0).Rows(registroAtualLaudo)("usuarioliberacao"))
                        If usuarioss.NumRegistros = 1 Then
                            nomeassinatura = usuarioss.nome
                            Dim funcionarioss As New clnFuncionarios
                            funcionarioss.Buscar("idusuario", usuarioss.idusuario)
                            If funcionarioss.NumRegistros = 1 Then
                                ' The user name is kept unless the matching employee has a
                                ' signature file. In that case the employee's name, registration,
                                ' CNS and signature offsets and size are used instead.
                                If funcionarioss.arquivoassinatura <> "" Then
                                    nomeassinatura = funcionarioss.nome
                                    If IsDBNull(funcionarioss.cns) = False Then
                                        cnsassinatura = funcionarioss.cns
                                    End If
                                    rtassinatura = funcionarioss.registrocompleto
                                    somalinhaass = funcionarioss.somalinhaass
                                    somacolunaass = funcionarioss.somacolunaass
                                    alturaaass = funcionarioss.alturaass
                                    larguraaass = funcionarioss.larguraass
                                End If
                            End If
                        Else
                            nomeassinatura = "NÃO ENCONTRADO!"
                        End If
                    End If
                End If
            End If
            ' The exam layout supplies the footnote text and the feito flag that suppresses row
            ' increments. tipoleiaute 0, 1 and 2 maps to the layout name pg, which selects the
            ' property rows and is passed to the history and chart helpers.
            Dim exameslaudo1 As New clnExameslaudos
            exameslaudo1.Buscar("idexamelaudo", dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo"))
            If exameslaudo1.NumRegistros = 1 Then
                notaderodape = exameslaudo1.notaderodape
                feito = exameslaudo1.naoincrementarlinharef
                If exameslaudo1.tipoleiaute = 0 Then
                    pg = "Genérico"
                ElseIf exameslaudo1.tipoleiaute = 1 Then
                    pg = "Folha"
                ElseIf exameslaudo1.tipoleiaute = 2 Then
                    pg = "Específico"
                End If
                Dim metodologia As New clnMetodologias
                metodologia.Buscar("idmetodologia", exameslaudo1.idmetodologia)
                If metodologia.NumRegistros = 1 Then
                    metodologiadescricao = metodologia.descricao
                End If
                metodologia = Nothing
            End If
            Dim exames22 As New clnExames
            exames22.Buscar("idexame", exameslaudo1.idexame, "", "", False)

            grafico = exames22.permiteagrupar
            exameslaudo1 = Nothing
            exames22 = Nothing
            Dim exameslaudoProp As New clnExameslaudospropriedades
            ' dsPrint holds this exam's layout properties for layout pg. The variable coluna is
            ' the index of the property row being drawn, not a page column.
            dsPrint = exameslaudoProp.Pesquisar("idexamelaudo", "=", dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo"), "System.String", pg)
            qtdRegPropriedades = dsPrint.Tables(0).Rows.Count
            coluna = 0

            ' The row reserve for the fit tests comes from contaLinhasExame for this exam. Forty
            ' more is added when signatures are grouped.
            qtdLinhasNecessarias = contaLinhasExame(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo"))

            If vAgruparAssinaturas = True Then
                qtdLinhasNecessarias += 40
            End If

            ' Exam name, material and collection date and time are read once per exam for the
            ' field types 8, 6 and 9.
            exa = dslaudo.Tables(0).Rows(registroAtualLaudo)("exame")
            exametipomaterial = dslaudo.Tables(0).Rows(registroAtualLaudo)("material")
            exadatacoleta = dslaudo.Tables(0).Rows(registroAtualLaudo)("datacoleta")
            exahorariocoleta = dslaudo.Tables(0).Rows(registroAtualLaudo)("horariocoleta")

            Dim incrementador As Integer = 0
            ' Fields are drawn in dsPrint row order until the rows run out or intInner reaches the
            ' page capacity intOuter.
            While intInner < intOuter AndAlso coluna <= qtdRegPropriedades - 1
                idexameespecipropriedade = dsPrint.Tables(0).Rows(coluna)("idexamelaudopropriedade")
                idpedido = dslaudo.Tables(0).Rows(registroAtualLaudo)("idpedidoexamelaudo")
                Dim coundigito As Integer = 0
                strBuildere.Clear()
                incrementador = 0
                ' Each field's row comes from its "linha" value minus 3. For example, linha 5
                ' gives intInner 2, and with linhaatual 200 and alturalinha 16 the field is drawn
                ' at y 232. Setting intInner here discards the increments made after the previous
                ' field.
                intInner = dsPrint.Tables(0).Rows(coluna)("linha") - 3
                linhadesenho = linhaatual + (intInner * alturalinha)
                resultados = ""
                cposC = 0
                cposL = 1
                ' Rows whose imprimir flag is off draw nothing, but they still go through the row
                ' increments at the end of the loop body.
                If dsPrint.Tables(0).Rows(coluna)("imprimir") Then
                    cposC = CInt(vXnova)
                    ' The stored column is turned into an x offset from the left edge with a
                    ' factor that depends on the value. For example, 2 gives vXnova + 160, 3 gives
                    ' vXnova + 300 and 5 gives vXnova + 555. Any value not listed, such as 1,
                    ' leaves cposC at vXnova.
                    If dsPrint.Tables(0).Rows(coluna)("coluna") = 1.5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 50)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 2 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 80)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 2.5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 90)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 3 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 100)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 3.5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 105)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 4 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 110)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 4.5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 115)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 111)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("coluna") = 5.5 Then
                        cposC = vXnova + (dsPrint.Tables(0).Rows(coluna)("coluna") * 116)
                    End If
                    ' Style flags are checked from three flags down to pairs. When the Else branch
                    ' is reached, at most one flag is set, so exactly one single style or none is
                    ' applied.
                    If dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(vfontfamily, locafont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") Then
                        fonteformula = New Font(vfontfamily, locafont, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(vfontfamily, locafont, FontStyle.Bold Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(vfontfamily, locafont, FontStyle.Italic Or FontStyle.Underline)
                    Else
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") Then
                            fonteformula = New Font(vfontfamily, locafont, FontStyle.Bold)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") Then
                            fonteformula = New Font(vfontfamily, locafont, FontStyle.Italic)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                            fonteformula = New Font(vfontfamily, locafont, FontStyle.Underline)
                        End If
                    End If
                    ' The reference-value column uses the same value-to-offset table as the field
                    ' column. An unlisted value keeps the starting x of 1.
                    If dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 1.5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 50)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 2 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 80)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 2.5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 90)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 3 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 100)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 3.5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 105)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 4 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 110)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 4.5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 115)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 111)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") = 5.5 Then
                        cposL = vXnova + (dsPrint.Tables(0).Rows(coluna)("colunavlreferencia") * 116)
                    End If
                    units = ""
                    ' Types 0 and above 4 size their text from the description font size, and
                    ' types 1 to 4 from the data font size. A size below 5 becomes 10, for example
                    ' 0 → 10.
                    If dsPrint.Tables(0).Rows(coluna)("tipo") = 0 Or dsPrint.Tables(0).Rows(coluna)("tipo") > 4 Then
                        locafont = dsPrint.Tables(0).Rows(coluna)("tamanhofontedescricao")
                    Else
                        locafont = dsPrint.Tables(0).Rows(coluna)("tamanhofontedado")
                    End If
                    If locafont < 5 Then
                        locafont = 10
                    End If
                    Dim corbado As Color = Color.Black
                    Dim corformula As Color = Color.Black
                    Dim cordescricao As Color = Color.Black
                    Dim corref As Color = Color.Black
                    ' Colours for data, formula, description and reference text are read from the
                    ' row through ColourFromData.
                    corbado = ColourFromData(dsPrint.Tables(0).Rows(coluna)("fontedadocor"))
                    corformula = ColourFromData(dsPrint.Tables(0).Rows(coluna)("fonteformulacor"))
                    cordescricao = ColourFromData(dsPrint.Tables(0).Rows(coluna)("fontedescricaocor"))
                    corref = ColourFromData(dsPrint.Tables(0).Rows(coluna)("fontereferenciacor"))
                    '--------------------------------------------------------------------------------
                    Dim stringdosdados As String = dsPrint.Tables(0).Rows(coluna)("fontedado")
                    Dim stringdasformulas As String = dsPrint.Tables(0).Rows(coluna)("fonteformula")
                    Dim stringdadescricao As String = dsPrint.Tables(0).Rows(coluna)("fontedescricao")
                    If dsPrint.Tables(0).Rows(coluna)("usaformula") Then
                        stringdosdados = dsPrint.Tables(0).Rows(coluna)("fonteformula")
                        corbado = ColourFromData(dsPrint.Tables(0).Rows(coluna)("fonteformulacor"))
                    End If
                    ' The data font starts unstyled in the row's family and size, then takes
                    ' whatever combination of bold, italic and underline the data flags request.
                    fonteresultadon = New Font(stringdosdados, locafont)
                    '--------------------------------------------------------------------------------
                    If dsPrint.Tables(0).Rows(coluna)("fontedadonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedadoitalico") And dsPrint.Tables(0).Rows(coluna)("fontedadosublinhado") Then
                        fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedadonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedadoitalico") Then
                        fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedadonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedadosublinhado") Then
                        fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Bold Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedadoitalico") And dsPrint.Tables(0).Rows(coluna)("fontedadosublinhado") Then
                        fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Italic Or FontStyle.Underline)
                    Else
                        If dsPrint.Tables(0).Rows(coluna)("fontedadonegrito") Then
                            fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Bold)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fontedadoitalico") Then
                            fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Italic)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fontedadosublinhado") Then
                            fonteresultadon = New Font(stringdosdados, locafont, FontStyle.Underline)
                        End If
                    End If
                    '--------------------------------------------------------------------------------
                    fontedescricao = New Font(stringdadescricao, locafont)
                    '--------------------------------------------------------------------------------
                    If dsPrint.Tables(0).Rows(coluna)("fontedescricaonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedescricaoitalico") And dsPrint.Tables(0).Rows(coluna)("fontedescricaosublinhado") Then
                        fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedescricaonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedescricaoitalico") Then
                        fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedescricaonegrito") And dsPrint.Tables(0).Rows(coluna)("fontedescricaosublinhado") Then
                        fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Bold Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fontedescricaoitalico") And dsPrint.Tables(0).Rows(coluna)("fontedescricaosublinhado") Then
                        fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Italic Or FontStyle.Underline)
                    Else
                        If dsPrint.Tables(0).Rows(coluna)("fontedescricaonegrito") Then
                            fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Bold)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fontedescricaoitalico") Then
                            fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Italic)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fontedescricaosublinhado") Then
                            fontedescricao = New Font(stringdadescricao, locafont, FontStyle.Underline)
                        End If
                    End If
                    '--------------------------------------------------------------------------------
                    If dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(stringdasformulas, locafont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") Then
                        fonteformula = New Font(stringdasformulas, locafont, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(stringdasformulas, locafont, FontStyle.Bold Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                        fonteformula = New Font(stringdasformulas, locafont, FontStyle.Italic Or FontStyle.Underline)
                    Else
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulanegrito") Then
                            fonteformula = New Font(stringdasformulas, locafont, FontStyle.Bold)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulaitalico") Then
                            fonteformula = New Font(stringdasformulas, locafont, FontStyle.Italic)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteformulasublinhado") Then
                            fonteformula = New Font(stringdasformulas, locafont, FontStyle.Underline)
                        End If
                    End If
                    '--------------------------------------------------------------------------------
                    Dim stringdasreferencias As String = dsPrint.Tables(0).Rows(coluna)("fonteReferencia")
                    Dim tamanhofontedareferencia As Decimal = dsPrint.Tables(0).Rows(coluna)("tamanhofonteref")
                    If tamanhofontedareferencia = 0 Then tamanhofontedareferencia = 10
                    fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia)
                    If dsPrint.Tables(0).Rows(coluna)("fonteReferencianegrito") And dsPrint.Tables(0).Rows(coluna)("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteReferenciasublinhado") Then
                        fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteReferencianegrito") And dsPrint.Tables(0).Rows(coluna)("fonteReferenciaitalico") Then
                        fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Bold Or FontStyle.Italic)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteReferencianegrito") And dsPrint.Tables(0).Rows(coluna)("fonteReferenciasublinhado") Then
                        fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Bold Or FontStyle.Underline)
                    ElseIf dsPrint.Tables(0).Rows(coluna)("fonteReferenciaitalico") And dsPrint.Tables(0).Rows(coluna)("fonteReferenciasublinhado") Then
                        fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Italic Or FontStyle.Underline)
                    Else
                        If dsPrint.Tables(0).Rows(coluna)("fonteReferencianegrito") Then
                            fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Bold)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteReferenciaitalico") Then
                            fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Italic)
                        End If
                        If dsPrint.Tables(0).Rows(coluna)("fonteReferenciasublinhado") Then
                            fonteresultadoref = New Font(stringdasreferencias, tamanhofontedareferencia, FontStyle.Underline)
                        End If
                    End If
                    ' Exam-name rows (type 8) use the global exam-name font when
                    ' vUsarfontepadraonomexame is on, and otherwise this row's description font.
                    Dim fontDefault As New Font(vfontfamily, 10)
                    fontDefault = fontedescricao
                    If vUsarfontepadraonomexame = True Then
                        fontDefault = fontenomeexame
                    Else
                        fontDefault = fontedescricao
                    End If
                    ' Row types handled: 0 description, 1 result with reference values, 2 blank, 3
                    ' rule, 4 image, 5 method, 6 material, 7 footnote, 8 exam name, 9 collection,
                    ' 10 history and 11 chart.
                    Select Case dsPrint.Tables(0).Rows(coluna)("tipo").ToString
                        Case "0" 'descrição
                            ' Alignment 0 centres the text across the full page width starting at
                            ' the field row. Any other value draws at cposC. strBuildere was
                            ' cleared for this field, so the prefix and suffix forms draw the same
                            ' text.
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Dim rect As New Rectangle(0, linhadesenho, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                Dim stringFormat As New StringFormat()
                                stringFormat.Alignment = StringAlignment.Center
                                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(coluna)("descricao").ToString, fontedescricao, New SolidBrush(cordescricao), rect, stringFormat)
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & dsPrint.Tables(0).Rows(coluna)("descricao").ToString, fontedescricao, New SolidBrush(cordescricao), cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(coluna)("descricao").ToString & strBuildere.ToString, fontedescricao, New SolidBrush(cordescricao), cposC, linhadesenho, New StringFormat())
                            End If
                        Case "1" 'resultado numerico
                            ' The stored result is keyed by the order-exam id and the property id.
                            ' tipodado selects numeric (0), short text (1) or date (2).
                            Dim importante As New clnPedidosexameslaudosresultados
                            importante.Buscar2("idpedidoexamelaudo", idpedido, "idexamelaudopropriedade", idexameespecipropriedade)
                            resultados = ""
                            Dim estaForaDoPadrao As Boolean = False
                            If importante.NumRegistros = 1 Then
                                If dsPrint.Tables(0).Rows(coluna)("tipodado") = 0 Then
                                    If IsDBNull(importante.resultadonumerico) = False Then
                                        Dim digitos As Decimal = 2
                                        ' The number of decimals is the fractional part of
                                        ' "tamanho" times 10. For example, tamanho 8.3 gives 3
                                        ' decimals, so 12.5 prints as 12.500.
                                        digitos = (dsPrint.Tables(0).Rows(coluna)("tamanho") - Int(dsPrint.Tables(0).Rows(coluna)("tamanho"))) * 10
                                        resultados = FormatNumber(importante.resultadonumerico, digitos)
                                        ' Only numeric results are checked against the client's
                                        ' normal range. An out-of-range value is drawn in red.
                                        estaForaDoPadrao = resultadoForaDoPadrao(clientes.idcliente, idexameespecipropriedade, importante.resultadonumerico, dsPrint.Tables(0).Rows(coluna)("tipodado"))
                                    End If
                                ElseIf dsPrint.Tables(0).Rows(coluna)("tipodado") = 1 Then
                                    If IsDBNull(importante.resultadotextopequeno) = False Then
                                        resultados = importante.resultadotextopequeno.ToString
                                        ' A text result of "0" on a row whose description starts
                                        ' with "OBS" prints as a blank.
                                        If Mid(dsPrint.Tables(0).Rows(coluna)("descricao"), 1, 3).ToUpper = "OBS" And resultados = "0" Then
                                            resultados = " "
                                        End If
                                    End If
                                ElseIf dsPrint.Tables(0).Rows(coluna)("tipodado") = 2 Then
                                    If IsDBNull(importante.resultadodata) = False Then
                                        resultados = importante.resultadodata.ToString
                                    End If
                                End If
                            End If
                            ' Spaces pad the value to the field width "tamanho". For example,
                            ' tamanho 10 and "12.5" gives 6, and the loop from 0 to 6 appends 7
                            ' spaces. A negative count appends none.
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados.ToString)
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            Dim und As New clnUnidades
                            und.Buscar("idunidade", dsPrint.Tables(0).Rows(coluna)("idunidade").ToString)
                            If und.NumRegistros = 1 Then
                                units = und.sigla
                            End If
                            Dim corV As Color = corbado
                            If estaForaDoPadrao = True Then corV = Color.Red
                            ' Alignment 0 centres the bare value on the page without units. 1 puts
                            ' the padding before value and units, pushing them right. Any other
                            ' value puts the padding after.
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodado") = 0 Then
                                Dim rect As New Rectangle(0, linhadesenho, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                Dim stringFormat As New StringFormat()
                                stringFormat.Alignment = StringAlignment.Center
                                Relatorio.Graphics.DrawString(resultados, fonteresultadon, New SolidBrush(corV), rect, stringFormat)
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodado") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados & " " & units, fonteresultadon, New SolidBrush(corV), cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(resultados & " " & units & strBuildere.ToString, fonteresultadon, New SolidBrush(corV), cposC, linhadesenho, New StringFormat())
                            End If
                            Dim cone As New clnExameslaudospropriedadesvlref
                            Dim strRef As String = ""
                            ' Reference values are chosen by property, patient age, sex and
                            ' species. "#" and "|" in the text become line breaks, and the number
                            ' of extra lines is added to incrementador. For example, "a#b|c" adds
                            ' 2.
                            cone.BuscarValorDeReferencia(dsPrint.Tables(0).Rows(coluna)("idexamelaudopropriedade"), idadePaciente, sexop, idespecie)
                            If cone.NumRegistros >= 1 Then
                                strRef = cone.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                                Dim tests() As String
                                tests = Split(strRef, vbLf)
                                incrementador = incrementador + UBound(tests)
                            End If
                            ' The reference box width is half of font height times the widest
                            ' reference length for this exam column. For example, height 15.3 and
                            ' length 40 gives 306, plus 4 gives 310. The box is as tall as one
                            ' line per reference line.
                            Dim alturarefs As Object = fonteresultadoref.GetHeight(Relatorio.Graphics)
                            Dim largurarefs As Integer = IIf(strRef.Length > 0, strRef.Length, 1)
                            largurarefs = cone.maiorTamanhoReferencia(dsPrint.Tables(0).Rows(coluna)("idexamelaudo"), dsPrint.Tables(0).Rows(coluna)("coluna"))
                            cone = Nothing

                            Dim largurareftotal As Integer = (alturarefs * largurarefs) / 2

                            If strRef <> "" Then
                                If largurareftotal < largurarefs Then
                                    largurareftotal = largurarefs
                                End If
                            End If

                            Dim rectr As New Rectangle(cposL, linhadesenho, largurareftotal + 4, alturarefs * (IIf(incrementador > 0, incrementador + 1, 1)))
                            Dim stringFormatref As New StringFormat()
                            ' Reference alignment 0 centres, 1 aligns far (right) and 2 aligns
                            ' near (left) inside the box.
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentoref") = 0 Then
                                stringFormatref.Alignment = StringAlignment.Center
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentoref") = 1 Then
                                stringFormatref.Alignment = StringAlignment.Far
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentoref") = 2 Then
                                stringFormatref.Alignment = StringAlignment.Near
                            End If
                            If strRef <> "" Then
                                Relatorio.Graphics.DrawString(strRef, fonteresultadoref, New SolidBrush(corref), rectr, stringFormatref)
                            End If
                        Case "2"
                            ' Type 2 draws a blank so the row is kept empty.
                            Relatorio.Graphics.DrawString(" ", fonteresultado, Brushes.Black, cposC, linhadesenho, New StringFormat())
                        Case "3"
                            '---linha
                            Relatorio.Graphics.DrawLine(DrawPenCinza, vXnova, linhadesenho, vwNova, linhadesenho)
                        Case "4" 'imagem
                            ' The image is found through the stored result's idimagem. Its title
                            ' is drawn at the same field position after the image. Nothing is
                            ' drawn when there is no result, a null or non-positive id, or no
                            ' stored blob.
                            Dim oo As New clnPedidosexameslaudosresultados
                            oo.Buscar2("idpedidoexamelaudo", idpedido, "idexamelaudopropriedade", idexameespecipropriedade)
                            resultados = ""
                            If oo.NumRegistros = 1 Then
                                If IsDBNull(oo.idimagem) = False Then
                                    If oo.idimagem > 0 Then
                                        Dim oox As New clnImagens
                                        oox.Buscar("idimagem", oo.idimagem)
                                        If oox.NumRegistros = 1 Then
                                            Dim dsx As New clsDados
                                            Dim fotox As System.IO.MemoryStream = Nothing
                                            fotox = dsx.retornaBlobDeArquivoMyEmStream("tbimagens", "idimagem", oo.idimagem, "imagem", "")
                                            If fotox IsNot Nothing Then
                                                Relatorio.Graphics.DrawImage(System.Drawing.Image.FromStream(fotox), cposC, linhadesenho)
                                            End If
                                            intInner = dsPrint.Tables(0).Rows(coluna)("linha") - 3
                                            linhadesenho = linhaatual + (intInner * alturalinha)
                                            If IsDBNull(oox.titulo) = False Then
                                                Relatorio.Graphics.DrawString(oox.titulo, fonteresultadon, System.Drawing.Brushes.Black, cposC, linhadesenho, New StringFormat())
                                            End If
                                            oox = Nothing
                                        End If
                                    End If
                                End If
                            End If
                            oo = Nothing
                            ' An image row reserves 10 more rows for the check at the loop head.
                            intInner = intInner + 10
                        Case "5" 'linha metodologia
                            ' Types 5, 6, 7 and 9 pad their text to "tamanho" with the same rule,
                            ' clamped at zero. Alignment 0 adds one more space before the text, 1
                            ' pads before and other values pad after.
                            resultados = "Metodologia: " & metodologiadescricao
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados)
                            If coundigito < 0 Then
                                coundigito = 0
                            End If
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & " " & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(resultados & strBuildere.ToString, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            End If
                        Case "6" 'linha material coleta
                            resultados = "Material: " & exametipomaterial
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados)
                            If coundigito < 0 Then
                                coundigito = 0
                            End If
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & " " & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(resultados & strBuildere.ToString, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            End If
                        ' "#" and "|" in the footnote become line breaks. The number of extra
                        ' lines is added to linhando, which is never reset inside this method, so
                        ' it keeps growing across footnotes drawn in this call.
                        Case "7" 'nota de rodapé
                            resultados = notaderodape
                            resultados = resultados.Replace("#", vbLf).Replace("|", vbLf)
                            Dim tests() As String
                            tests = Split(resultados, vbLf)
                            linhando = linhando + UBound(tests)
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados)
                            If coundigito < 0 Then
                                coundigito = 0
                            End If
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & " " & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(resultados & strBuildere.ToString, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            End If
                        Case "8" 'linha exame
                            ' Alignment 3 or above centres the exam name across the page in the
                            ' description colour. 0 to 2 follow the padding rule at cposC.
                            resultados = exa.ToString.Trim
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados)
                            If coundigito < 0 Then
                                coundigito = 0
                            End If
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & " " & resultados, fontDefault, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados, fontDefault, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 2 Then
                                Relatorio.Graphics.DrawString(resultados & strBuildere.ToString, fontDefault, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            Else
                                Dim rect As New Rectangle(0, linhadesenho, Relatorio.PageBounds.Width, Relatorio.PageBounds.Height)
                                Dim stringFormat As New StringFormat()
                                stringFormat.Alignment = StringAlignment.Center
                                Relatorio.Graphics.DrawString(resultados, fontDefault, New SolidBrush(cordescricao), rect, stringFormat)
                            End If
                        Case "9" 'linha coleta
                            ' The collection date is shown in short date form, followed by the
                            ' collection time.
                            resultados = "Coleta: " & FormatDateTime(exadatacoleta, vbShortDate) & " " & exahorariocoleta
                            coundigito = dsPrint.Tables(0).Rows(coluna)("tamanho") - Len(resultados)
                            If coundigito < 0 Then
                                coundigito = 0
                            End If
                            For ccc = 0 To coundigito Step 1
                                strBuildere.Append(" ")
                            Next
                            If dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 0 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & " " & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            ElseIf dsPrint.Tables(0).Rows(coluna)("alinhamentodescricao") = 1 Then
                                Relatorio.Graphics.DrawString(strBuildere.ToString & resultados, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            Else
                                Relatorio.Graphics.DrawString(resultados & strBuildere.ToString, fontedescricao, Brushes.Black, cposC, linhadesenho, New StringFormat())
                            End If
                        Case "10"
                            ' History and chart rows are drawn by helper methods that return the
                            ' row where drawing ended. That row becomes intInner.
                            Dim derivadoC As Boolean = dsPrint.Tables(0).Rows(coluna)("grafico")
                            intInner = historicoResultados(clientes.idcliente, cposC, linhadesenho, linhaatual, intInner, CInt(vXnova), CInt(codigo), pg, vexameatual, derivadoC, Relatorio)
                        Case "11"
                            ' vimpresso lets only the first type-11 row in this call draw a chart.
                            If vimpresso = False Then
                                intInner = resultadoGrafico(clientes.idcliente, cposC, linhadesenho, linhaatual, intInner, CInt(vXnova), CInt(codigo), pg, vexameatual, idadePaciente, sexop, True, Relatorio, idespecie)
                                vimpresso = True
                            End If
                    End Select
                End If
                ' After each field, intInner moves one row on. Unless feito is set, it also moves
                ' by the footnote and reference line counts. For example, linhando 2 and
                ' incrementador 1 add 3 more rows.
                intInner = intInner + 1
                ' incrementador counts this field's extra reference lines and linhando is a
                ' running total for the exam. They are added after every field unless the
                ' exam's naoincrementarlinharef flag (feito) is set.
                If feito = False Then
                    intInner = intInner + (linhando + incrementador)
                End If
                coluna = coluna + 1
            End While
            ' The position after the last field is capped at 200 above the bottom limit, so the
            ' signature block stays on the page.
            linhadesenho = linhaatual + (intInner * alturalinha)
            If linhadesenho >= vZNova Then
                linhadesenho = vZNova - 200.0F
            End If
            '-----mostrar assinatura
            If vAgruparAssinaturas = False Then
                Dim pedidoexameslaudoass As New clnPedidoexameslaudosass
                pedidoexameslaudoass.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo)("idpedidoexamelaudo"))
                If pedidoexameslaudoass.NumRegistros = 1 Then
                    If pedidoexameslaudoass.arquivoassinatura <> "" And veassinatura = True Then
                        Dim dsx As New clsDados
                        Dim fotoassinatura As System.IO.MemoryStream = Nothing
                        fotoassinatura = dsx.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idpedidoexamelaudo")), "assinatura", "")
                        intInner = intInner + 1
                        linhadesenho = linhaatual + (intInner * alturalinha)

                        If fotoassinatura IsNot Nothing Then
                            If veassinatura = True Then
                                Using vImagemAss As System.Drawing.Image = System.Drawing.Image.FromStream(fotoassinatura), bmp As New Bitmap(vImagemAss)
                                ' The pixel at (1, 1) is taken as the background colour and made
                                ' transparent before the signature is drawn.
                                Dim corfundo As System.Drawing.Color = bmp.GetPixel(1, 1)
                                bmp.MakeTransparent(corfundo)
                                Relatorio.Graphics.DrawImage(bmp, (vwNova / 2) + 200, linhadesenho - 20, larguraaass, alturaaass)
                                End Using
                            End If
                        End If
                        ' Name, registration and liberation text are stacked 20, 30 and 40 units
                        ' below the signature row, at half the right edge plus 200.
                        If nomeassinatura <> "" Then
                            intInner = intInner + 1
                            linhadesenho = linhaatual + (intInner * alturalinha) + 20
                            Relatorio.Graphics.DrawString(nomeassinatura, fonteass, System.Drawing.Brushes.Black, (vwNova / 2) + 200, linhadesenho, New StringFormat())
                        End If
                        linhadesenho = linhaatual + (intInner * alturalinha) + 30

                        If nomeassinatura <> "" Then
                            Relatorio.Graphics.DrawString(rtassinatura, fonteass, System.Drawing.Brushes.Black, (vwNova / 2) + 200, linhadesenho, New StringFormat())
                            linhadesenho = linhaatual + (intInner * alturalinha) + 40
                        End If
                        If strBuilder.ToString <> "" Then
                            Relatorio.Graphics.DrawString(strBuilder.ToString, fonteass, System.Drawing.Brushes.Black, (vwNova / 2) + 200, linhadesenho, New StringFormat())
                        End If
                        intInner = intInner + 2
                        linhadesenho = linhadesenho + 10

                    Else
                        intInner = intInner + 2
                        linhadesenho = linhaatual + (intInner * alturalinha) + 40
                        intInner = intInner + 2
                        linhadesenho = linhadesenho + 10
                    End If
                End If
                pedidoexameslaudoass = Nothing
            End If

            ' Two spacer rows plus vultimaLinhaGrafico rows, a form-level value, separate this
            ' exam from the next.
            intInner = intInner + 2
            intInner = intInner + vultimaLinhaGrafico

            linhadesenho = linhaatual + (intInner * alturalinha) + 40
            ' The cursor moves to the next exam. A grey separator line is drawn only when another
            ' exam follows.
            registroAtualLaudo += 1
            If registroAtualLaudo < qtdRegLaudos Then
                Relatorio.Graphics.DrawLine(DrawPenCinza, vXnova, linhadesenho, vwNova, linhadesenho)
            End If

            ' After the last exam, this branch draws the footer and ends the call.
            If registroAtualLaudo > qtdRegLaudos - 1 Then
                If mensagemPadrao <> "" Then
                    ' The default footer message is drawn only when the row and space checks show
                    ' it still fits.
                    If Not (intInner > intOuter Or linhadesenho + qtdLinhasNecessarias >= vZNova) Then
                        Relatorio.Graphics.DrawString(mensagemPadrao, fontestyleNormal, System.Drawing.Brushes.Black, vXnova, linhadesenho, New StringFormat())
                        intInner = intInner + 1
                    End If
                End If
                Dim assinaturas As New clnPedidoexameslaudosass
                assinaturas.Buscar("idpedidosexameslaudo", dslaudo.Tables(0).Rows(registroAtualLaudo - 1)("idpedidoexamelaudo"))

                If assinaturas.NumRegistros = 1 Then
                    ' With signatures not grouped and veassinatura off, the last exam's signature
                    ' is drawn at the page foot. Its x is half the right edge plus 150 plus
                    ' somacolunaass, and its y is 100 above the bottom limit plus somalinhaass.
                    If vAgruparAssinaturas = False Then
                        If veassinatura = False Then
                            If assinaturas.arquivoassinatura <> "" Then
                                Dim dsx As New clsDados
                                Dim fotoassinatura As System.IO.MemoryStream = Nothing
                                fotoassinatura = dsx.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudo", CInt(dslaudo.Tables(0).Rows(registroAtualLaudo - 1)("idpedidoexamelaudo")), "assinatura", "")
                                If fotoassinatura IsNot Nothing Then
                                    Using vImagemAss As System.Drawing.Image = System.Drawing.Image.FromStream(fotoassinatura), bmp As New Bitmap(vImagemAss)
                                    Dim corfundo As System.Drawing.Color = bmp.GetPixel(1, 1)
                                    bmp.MakeTransparent(corfundo)
                                    Relatorio.Graphics.DrawImage(bmp, (vwNova / 2) + 150 + somacolunaass, (vZNova - 100) + somalinhaass, larguraaass, alturaaass)
                                    End Using
                                End If
                            End If
                            Dim dsAssinatura As New clnUsuarios
                            dsAssinatura.Buscar("idusuario", dslaudo.Tables(0).Rows(registroAtualLaudo - 1)("usuarioliberacao"))
                            If dsAssinatura.NumRegistros = 1 Then
                                nomeassinatura = dsAssinatura.nome
                                Dim dd As New clnFuncionarios
                                dd.Buscar("idusuario", dsAssinatura.idusuario)
                                If dd.NumRegistros = 1 Then
                                    If dd.arquivoassinatura <> "" Then
                                        nomeassinatura = dd.nome
                                        If IsDBNull(dd.cns) = False Then
                                            cnsassinatura = dd.cns
                                        End If
                                        rtassinatura = dd.registrocompleto
                                        somalinhaass = dd.somalinhaass
                                        somacolunaass = dd.somacolunaass
                                        alturaaass = dd.alturaass
                                        larguraaass = dd.larguraass
                                    End If
                                End If
                            End If

                            If vRtRodape = True Then
                                If rt <> "" Then
                                    ' The responsible technician is printed in the footer only
                                    ' when footer RT is enabled and RT differs from the signer.
                                    If rt <> nomeassinatura Then
                                        Relatorio.Graphics.DrawString("RT: " & rt, ftRodapeRT, System.Drawing.Brushes.Black, vXnova, vZNova - 40, New StringFormat())
                                        Relatorio.Graphics.DrawString(registrort, ftRodapeRT, System.Drawing.Brushes.Black, vXnova, vZNova - 30, New StringFormat())
                                    End If
                                End If
                            End If
                            ' orientacaoRTS stacks the signer lines upward from the bottom limit.
                            ' With a CNS printed, the name is 50 above, registration 40, CNS 30
                            ' and liberation 20. When CNS printing is off, the lines are 40, 30
                            ' and 20. When CNS printing is on but the CNS is empty, liberation
                            ' drops to 10.
                            Dim orientacaoRTS As Int32 = 40
                            If cnsassinatura <> "" And vImprimirCNS = True Then
                                orientacaoRTS = 50
                            End If
                            If nomeassinatura <> "" Then
                                Relatorio.Graphics.DrawString(nomeassinatura, ftRodapeRT, System.Drawing.Brushes.Black, (vwNova / 2) + 150, vZNova - orientacaoRTS, New StringFormat())
                            End If
                            orientacaoRTS = orientacaoRTS - 10
                            If rtassinatura <> "" Then
                                Relatorio.Graphics.DrawString(rtassinatura, ftRodapeRT, System.Drawing.Brushes.Black, (vwNova / 2) + 150, vZNova - orientacaoRTS, New StringFormat())
                            End If
                            orientacaoRTS = orientacaoRTS - 10
                            If vImprimirCNS = True Then
                                If cnsassinatura <> "" Then
                                    Relatorio.Graphics.DrawString("CNS: " & cnsassinatura.ToString, fonteass, System.Drawing.Brushes.Black, (vwNova / 2) + 150, vZNova - orientacaoRTS, New StringFormat())
                                End If
                                orientacaoRTS = orientacaoRTS - 10
                            End If
                            If vImprimirLiberacao = True Then
                                If strBuilder.ToString <> "" Then
                                    Relatorio.Graphics.DrawString(strBuilder.ToString, ftRodapeRT, System.Drawing.Brushes.Black, (vwNova / 2) + 150, vZNova - orientacaoRTS, New StringFormat())
                                End If
                            End If

                        End If
                        assinaturas = Nothing
                    Else
                        ' Grouped signatures are drawn by imprimeRts. When the page is full, the
                        ' base y is pulled up from the bottom. For example, vZNova 1000, reserve
                        ' 174, intInner 10 and alturalinha 16 give 1000 − 174 − 210 = 616.
                        ' Otherwise linhaatual is the base.
                        If intInner > intOuter Or linhadesenho + qtdLinhasNecessarias >= vZNova Then
                            imprimeRts(Relatorio, intInner, linhadesenho, (vZNova - qtdLinhasNecessarias) - ((intInner * alturalinha) + 50), alturalinha, nomeassinatura, rtassinatura, cposC, vXnova, ftRodapeRT, CInt(lblidpedido.Text), "")
                        Else
                            imprimeRts(Relatorio, intInner, linhadesenho, linhaatual, alturalinha, nomeassinatura, rtassinatura, cposC, vXnova, ftRodapeRT, CInt(lblidpedido.Text), "")
                        End If
                    End If
                Else
                    If vAgruparAssinaturas = True Then
                        If intInner > intOuter Or linhadesenho + qtdLinhasNecessarias >= vZNova Then
                            imprimeRts(Relatorio, intInner, linhadesenho, (vZNova - qtdLinhasNecessarias) - ((intInner * alturalinha) + 50), alturalinha, nomeassinatura, rtassinatura, cposC, vXnova, ftRodapeRT, CInt(lblidpedido.Text), "")
                        Else
                            imprimeRts(Relatorio, intInner, linhadesenho, linhaatual, alturalinha, nomeassinatura, rtassinatura, cposC, vXnova, ftRodapeRT, CInt(lblidpedido.Text), "")
                        End If
                    End If
                End If
                ' The cursor returns to the first exam so a later print starts over. HasMorePages
                ' is not set on this path, so its default false ends the job.
                registroAtualLaudo = 0
                Relatorio.Graphics.DrawLine(DrawPenCinza, vXnova, vZNova, vwNova, vZNova)

                ' The footer line carries the current timestamp and version. It adds the
                ' registered name only when the name is not printed under the logo.
                Relatorio.Graphics.DrawString(DateTime.Now.ToString & " - Jalnenex v" & vVersao & IIf(vimpnomeabaixologo = False, " Registrado para " & vNomeRazao, ""), fonteresultad, System.Drawing.Brushes.Black, vXnova, vZNova, New StringFormat())
                Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, fonteresultad, System.Drawing.Brushes.Black, vwNova - 50, vZNova, New StringFormat())
                Exit Sub
            End If

            ' The page is full when the row capacity is passed or the next reserve would reach the
            ' bottom limit. Grouped signatures are flushed first, another page is requested, the
            ' page number advances and linhaatual returns to the top. Otherwise the next exam
            ' starts right below this one.
            If intInner > intOuter Or linhadesenho + qtdLinhasNecessarias >= vZNova Then
                If vAgruparAssinaturas = True Then
                    imprimeRts(Relatorio, intInner, linhadesenho, linhaatual, alturalinha, nomeassinatura, rtassinatura, cposC, vXnova, ftRodapeRT, CInt(lblidpedido.Text), "")
                End If
                Relatorio.HasMorePages = True
                paginaAtual += 1
                linhaatual = CInt(vyNova)
            Else
                Relatorio.HasMorePages = False
                linhaatual = linhadesenho
            End If
            ' The next exam's id and model are stored for the history and chart helpers and for
            ' the font choice made at the start of the next call.
            vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo)("idexame")
            vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo)("modelo")
            vx += 1
        End While
        linhadesenho = linhaatual + (intInner * alturalinha)
    End Sub

End Class
