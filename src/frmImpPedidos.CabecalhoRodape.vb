' Draws the shared parts of each printed order page: the laboratory header, the column headings
' and the footer, each call drawing onto one PrintPageEventArgs page. Cabecalho reads parameter
' row 1, the responsible employee and the council record, draws the logo, contact lines, title and
' a rule, and returns the Y of that rule. titulosColunas takes a starting Y, draws the heading set
' chosen by the vRelatorio code and returns the Y where detail rows can begin. Rodape draws a rule
' and the footer text at the bottom. All three push the printer margin bounds 60 units outward,
' and Cabecalho and titulosColunas both reassign the shared fonteNormal field, so the one called
' last decides the font left in that field.
Imports System.Drawing.Printing

Partial Public Class frmImpPedidos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the header top-down from the widened top margin and returns the Integer Y of the
    ''' separator line under the title, which is where the caller continues drawing.
    ''' </summary>
    Private Function Cabecalho(ByVal Relatorio As PrintPageEventArgs, ByVal pTitulo As String, ByVal pLandscape As Boolean) As Integer
        Relatorio.PageSettings.Landscape = pLandscape
        ' Each edge is moved 60 units outside MarginBounds, so the header uses space the page
        ' margins would otherwise leave blank; the other two methods repeat the same offsets so
        ' their edges line up with these.
        Dim margemEsquerda As Single = Relatorio.MarginBounds.Left - 60
        Dim margemTopo As Single = Relatorio.MarginBounds.Top - 60
        Dim margemDireita As Single = Relatorio.MarginBounds.Right + 60
        Dim margemRodape As Single = Relatorio.MarginBounds.Bottom + 60

        Dim fonteTitulo As Font
        Dim fonteSecao As Font
        Dim fonteSubtitulo As Font
        Dim fonteTres As Font
        Dim fonteObservacao As Font

        Dim fonte As String = "Liberation Sans Narrow"
        Dim fonteImp As String = "Arial"
        fonteTitulo = New Font(fonteImp, 8, FontStyle.Bold)
        fonteSecao = New Font(fonte, 8)
        ' fonteNormal is a class field, not a local; its 8-point size fixes alturaLinha below, the
        ' vertical step between the four contact lines.
        fonteNormal = New Font(fonte, 8)
        fonteSubtitulo = New Font(fonte, 10, FontStyle.Bold)
        fonteSecao.Dispose()
        fonteSecao = New Font(fonte, 8)
        fonteTres = New Font(fonte, 8)
        fonteObservacao = New Font(fonte, 6)

        Dim alturaLinha = fonteNormal.GetHeight(Relatorio.Graphics)
        Dim caneta As New System.Drawing.Pen(Color.Black, 1)
        Dim vEndereco, vTelefoneCel As String
        vEndereco = ""
        vTelefoneCel = ""
        Dim vRegLaboratorio, vNomeConselho, vCNES, vUFconselho As String
        vCNES = ""
        vUFconselho = ""
        Dim vEmissor, vRegistro As String
        vEmissor = ""
        vRegistro = ""
        Dim posicaoY As Integer = 10
        Dim fundo As Boolean = False

        Dim vNomeMedico, vRegMedico, vSite, vCNAE As String
        vNomeMedico = ""
        vRegMedico = ""
        vSite = ""
        vCNAE = ""

        Dim pParametros As New clnParametros
        ' Parameter row 1 supplies CNES, council UF, phones, address, registration, site, CNAE and
        ' the ids of the responsible employee and the council.
        pParametros.Buscar("idparametro", 1)
        vCNES = pParametros.cnes
        vUFconselho = pParametros.ufconselho

        vTelefoneCel = ""
        ' Each phone is compared with its own literal made of parentheses, spaces and a hyphen,
        ' and a match counts as no number. For example, telefone "(11) 5555-1234" with celular
        ' equal to its blank pattern yields "(11) 5555-1234"; with both filled the result is
        ' "telefone/celular".
        If pParametros.telefone <> "(  )     -" Then
            vTelefoneCel = pParametros.telefone
        End If
        If pParametros.celular <> "(  )      -" Then
            If vTelefoneCel <> "" Then
                vTelefoneCel = vTelefoneCel + "/" + pParametros.celular
            Else
                vTelefoneCel = pParametros.celular
            End If
        End If
        vEndereco = pParametros.endereco
        ' When both telefone and celular are filled, this block rebuilds vTelefoneCel as telefone
        ' plus "/" plus celular, replacing whatever the block above produced.
        If Not IsDBNull(pParametros.celular) Then
            If pParametros.celular <> "(  )      -" And pParametros.telefone <> "(  )     -" Then
                vTelefoneCel = pParametros.telefone + "/" + pParametros.celular
            End If
        End If
        vRegistro = pParametros.numeroconselho

        vSite = pParametros.siteweb
        vCNAE = pParametros.cnae

        ' The RT name and registration are filled only when exactly one employee matches and that
        ' employee has a non-empty signature file; otherwise the RT line prints with both values
        ' blank.
        If Not IsDBNull(pParametros.idfuncionariort) Then
            Dim pFuncionariort As New clnFuncionarios
            pFuncionariort.Buscar("idfuncionario", pParametros.idfuncionariort)
            If pFuncionariort.NumRegistros = 1 Then
                If pFuncionariort.arquivoassinatura <> "" Then
                    vNomeMedico = pFuncionariort.nome
                    vRegMedico = pFuncionariort.registrocompleto
                End If
            End If
            pFuncionariort = Nothing
        End If

        Dim pConselho As New clnConselhos
        ' vNomeConselho stays Nothing unless exactly one council record matches; VB string
        ' concatenation treats Nothing as empty, so the registration line still prints.
        pConselho.Buscar("idconselho", pParametros.idconselho)
        If pConselho.NumRegistros = 1 Then
            vNomeConselho = pConselho.descricao
        End If

        ' posicaoTexto is an Integer, so the Single top margin and every later Single addition are
        ' rounded to whole units.
        Dim posicaoTexto As Integer = margemTopo
        'logotipo
        Dim pappFuncionarios As clnParametros = New clnParametros
        Dim pappFotoStream As IO.MemoryStream = Nothing

        ' Parameter row 1 is read a second time only to check arquivofoto; when it is set, the
        ' logo blob from column "logo" of tbparametros row 1 is loaded into a memory stream.
        pappFuncionarios.Buscar("idparametro", 1)
        If pappFuncionarios.NumRegistros = 1 Then
            If pappFuncionarios.arquivofoto <> "" Then
                Dim pappFunc As clsDados = New clsDados
                pappFotoStream = pappFunc.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            End If
        End If
        pappFuncionarios = Nothing

        If Not pappFotoStream Is Nothing Then
            ' The image is drawn at its own size, 10 units above the first text line; the stream
            ' is disposed only after the image, because an image built with Image.FromStream needs
            ' its stream open while it is in use.
            Using imagemLogo As Image = Image.FromStream(pappFotoStream)
                Relatorio.Graphics.DrawImage(imagemLogo, margemEsquerda, posicaoTexto - 10)
            End Using
            pappFotoStream.Dispose()
        End If

        ' The four contact lines start at x = margemDireita / 2, half the widened right edge
        ' rather than the page centre; with MarginBounds.Right at 750 they start at x = 405, each
        ' line alturaLinha below the previous one.
        Relatorio.Graphics.DrawString(vEndereco, fonteSecao, Brushes.Black, margemDireita / 2, posicaoTexto, New StringFormat())
        Relatorio.Graphics.DrawString("Telefone: " + vTelefoneCel + " - " + vSite, fonteSecao, Brushes.Black, margemDireita / 2, posicaoTexto + (1 * alturaLinha), New StringFormat())
        Relatorio.Graphics.DrawString("RT: " + vNomeMedico + " Registro: " + vRegMedico, fonteObservacao, Brushes.Black, margemDireita / 2, posicaoTexto + (2 * alturaLinha), New StringFormat())
        Relatorio.Graphics.DrawString("Reg. Lab.: " + vRegistro + " CNES Nº " + vCNES + " " + vNomeConselho + "  CNAE Nº " + vCNAE, fonteObservacao, Brushes.Black, margemDireita / 2, posicaoTexto + (3 * alturaLinha), New StringFormat())

        ' A fixed 80 units below the top leaves room for the logo and the four contact lines
        ' before the title; a taller logo or a larger fonteNormal would overlap the title.
        posicaoTexto = posicaoTexto + 80
        Relatorio.Graphics.DrawString(pTitulo, fonteTitulo, Brushes.Black, margemEsquerda, posicaoTexto, New StringFormat())

        ' The rule sits one fonteNormal line below the title top, and this same Y is the return
        ' value.
        posicaoTexto += alturaLinha
        Relatorio.Graphics.DrawLine(caneta, margemEsquerda, posicaoTexto, margemDireita, posicaoTexto)
        ' Only the local fonts and the pen are disposed; fonteNormal stays alive because it is a
        ' field used after this method returns.
        fonteTitulo.Dispose()
        fonteSecao.Dispose()
        fonteSubtitulo.Dispose()
        fonteTres.Dispose()
        fonteObservacao.Dispose()
        caneta.Dispose()

        Return posicaoTexto

    End Function


    ''' <summary>
    ''' Draws a rule along the widened bottom edge and places the footer text starting at that same
    ''' Y, so the text hangs just below the line; returns that edge as an Integer.
    ''' </summary>
    Private Function Rodape(ByVal Relatorio As PrintPageEventArgs) As Integer
        Dim margemEsquerda As Single = Relatorio.MarginBounds.Left - 60
        Dim margemTopo As Single = Relatorio.MarginBounds.Top - 60
        Dim margemDireita As Single = Relatorio.MarginBounds.Right + 60
        Dim margemRodape As Single = Relatorio.MarginBounds.Bottom + 60
        Dim caneta As New System.Drawing.Pen(Color.Black, 1)
        Dim fonte As String = "Liberation Sans Narrow"
        Dim fonteRodape As New Font(fonte, 7)
        Relatorio.Graphics.DrawLine(caneta, margemEsquerda, margemRodape, margemDireita, margemRodape)
        ' Date.Now.ToString formats with the current culture; vVersao is a class field.
        Relatorio.Graphics.DrawString(Date.Now.ToString + " - Jalnenex v." & vVersao & " - www.softlab.example/jalnenex", fonteRodape, Brushes.Black, margemEsquerda, margemRodape, New StringFormat())
        ' paginaAtual is a class field read as it stands, so the caller must update it before each
        ' page is drawn; the number is placed 50 units left of the widened right edge.
        Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, fonteRodape, Brushes.Black, margemDireita - 50, margemRodape, New StringFormat())
        Return margemRodape
    End Function


    ''' <summary>
    ''' Draws the heading row for the report code in vRelatorio at Y = pLinha and returns the Y
    ''' where detail rows can begin.
    ''' </summary>
    Private Function titulosColunas(ByVal Relatorio As PrintPageEventArgs, ByVal pLinha As Integer) As Integer

        Dim margemEsquerda As Single = Relatorio.MarginBounds.Left - 60
        Dim margemTopo As Single = Relatorio.MarginBounds.Top - 60
        Dim margemDireita As Single = Relatorio.MarginBounds.Right + 60
        Dim margemRodape As Single = Relatorio.MarginBounds.Bottom + 60
        Dim caneta As New System.Drawing.Pen(Color.Black, 1)
        Dim fonte As String = "Liberation Sans Narrow"
        ' fonteNormal is reset to 10 points first, so a code matching no Case draws no headings
        ' but still gets a rule spaced by the 10-point height.
        fonteNormal = New Font(fonte, 10)
        Select Case vRelatorio.ToUpper
            ' Each Case pairs a font size with fixed X offsets from margemEsquerda; values drawn
            ' at other offsets will not sit under these headings.
            Case "01"
                fonteNormal = New Font(fonte, 8)
                Relatorio.Graphics.DrawString("CÓD.", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("NOME", fonteNormal, Brushes.Black, margemEsquerda + 42, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Nº CARTÃO/MATR.", fonteNormal, Brushes.Black, margemEsquerda + 215, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("EXAMES", fonteNormal, Brushes.Black, margemEsquerda + 305, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("MÉDICO(A)/REQUISITANTE", fonteNormal, Brushes.Black, margemEsquerda + 700, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("DATA", fonteNormal, Brushes.Black, margemEsquerda + 930, pLinha, New StringFormat())
            Case "02"
                fonteNormal = New Font(fonte, 8)
                Relatorio.Graphics.DrawString("#", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("NOME", fonteNormal, Brushes.Black, margemEsquerda + 20, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Nº CARTÃO SUS", fonteNormal, Brushes.Black, margemEsquerda + 200, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("EXAMES", fonteNormal, Brushes.Black, margemEsquerda + 300, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("MÉDICO(A)/REQUISITANTE", fonteNormal, Brushes.Black, margemEsquerda + 690, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("CÓD.PROC.SUS", fonteNormal, Brushes.Black, margemEsquerda + 950, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Nº FAA", fonteNormal, Brushes.Black, margemEsquerda + 1035, pLinha, New StringFormat())
            Case "04"
                fonteNormal = New Font(fonte, 8)
                Relatorio.Graphics.DrawString("CÓD.", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("NOME", fonteNormal, Brushes.Black, margemEsquerda + 42, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("IDADE", fonteNormal, Brushes.Black, margemEsquerda + 295, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("EXAMES", fonteNormal, Brushes.Black, margemEsquerda + 420, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("DATA", fonteNormal, Brushes.Black, margemEsquerda + 690, pLinha, New StringFormat())
            Case "05"
                fonteNormal = New Font(fonte, 9)
                Relatorio.Graphics.DrawString("CÓD.", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("NOME", fonteNormal, Brushes.Black, margemEsquerda + 40, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("IDADE", fonteNormal, Brushes.Black, margemEsquerda + 255, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("EXAMES", fonteNormal, Brushes.Black, margemEsquerda + 320, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("CONVÊNIO", fonteNormal, Brushes.Black, margemEsquerda + 575, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("MÉDICO(A)/REQUISITANTE", fonteNormal, Brushes.Black, margemEsquerda + 740, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("DATA", fonteNormal, Brushes.Black, margemEsquerda + 1020, pLinha, New StringFormat())
            Case "06"
                fonteNormal = New Font(fonte, 9)
                Relatorio.Graphics.DrawString("REF.", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("POSTO", fonteNormal, Brushes.Black, margemEsquerda + 50, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("EXAME", fonteNormal, Brushes.Black, margemEsquerda + 255, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("QTD.", fonteNormal, Brushes.Black, margemEsquerda + 675, pLinha, New StringFormat())
            Case "07"
                fonteNormal = New Font(fonte, 9)
                Relatorio.Graphics.DrawString("Pedido", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Cliente", fonteNormal, Brushes.Black, margemEsquerda + 50, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Idade", fonteNormal, Brushes.Black, margemEsquerda + 265, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Previsão", fonteNormal, Brushes.Black, margemEsquerda + 675, pLinha, New StringFormat())
            ' Code "08" only sets the font: no headings and, because of the check below, no rule,
            ' so pLinha comes back only 10 units lower.
            Case "08"
                fonteNormal = New Font("Arial Narrow", 9)
            Case "09"
                fonteNormal = New Font(fonte, 9)
                Relatorio.Graphics.DrawString("Pedido", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Cliente", fonteNormal, Brushes.Black, margemEsquerda + 50, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Nº FAA", fonteNormal, Brushes.Black, margemEsquerda + 400, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Data FAA", fonteNormal, Brushes.Black, margemEsquerda + 470, pLinha, New StringFormat())
            Case "10"
                fonteNormal = New Font("Arial Narrow", 9)
                Relatorio.Graphics.DrawString("CPF", fonteNormal, Brushes.Black, margemEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("RG", fonteNormal, Brushes.Black, margemEsquerda + 115, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Endereço", fonteNormal, Brushes.Black, margemEsquerda + 245, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("Vl. Cliente", fonteNormal, Brushes.Black, margemEsquerda + 612, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString("VL.Convênio", fonteNormal, Brushes.Black, margemEsquerda + 681, pLinha, New StringFormat())
                ' Code "10" advances the shared linhaAtual counter and moves pLinha to
                ' posicaoLinhaCab plus linhaAtual row heights, so this heading uses one row of the
                ' caller's count. With posicaoLinhaCab 200, linhaAtual going from 0 to 1 and a row
                ' height of 16, pLinha becomes 216.
                linhaAtual += 1
                posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                pLinha = posicaoDaLinha
        End Select

        ' For other codes, pLinha moves down one line of the current fonteNormal height and the
        ' rule is drawn 2 units lower. Starting at 150 with a height of 13.4, pLinha rounds to
        ' 163, the rule is at 165 and 173 is returned.
        If vRelatorio.ToUpper <> "08" And vRelatorio.ToUpper <> "10" Then
            pLinha = pLinha + fonteNormal.GetHeight(Relatorio.Graphics)
            Relatorio.Graphics.DrawLine(caneta, margemEsquerda, pLinha + 2, margemDireita, pLinha + 2)
        End If

        ' The extra 10 units keep the first detail row clear of the heading rule.
        Return pLinha + 10
    End Function

End Class
