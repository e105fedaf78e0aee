' Draws the header and footer of a narrow receipt-style printout onto a PrintPageEventArgs page,
' and each returns a vertical position for the caller to keep drawing from. CabecalhoCupom reads
' parameter record 1, the technical responsible employee and the council acronym. It draws an
' optional logo from a stored blob, then the address lines, the title and a dashed rule, stepping
' down by the height of a 6 pt Arial Narrow line. Which optional lines appear, and where the logo
' sits, depend on the form fields vColunaRt, vLinhaRt, vColunaRegistro, vLinhaRegistro and
' vLarguraCupom. RodapeCupom adds a dashed rule and a timestamp below a given position.
Imports System.IO
Imports System.Drawing.Printing
Imports BarcodeLib
Imports Microsoft.Reporting.WinForms
Imports MessagingToolkit.QRCode.Codec
Imports ClosedXML.Excel
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.Sql

Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form

    Private Function RodapeCupom(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pPosicaoDaLinha As Integer) As Integer

        Dim vColunaAtual As Single = 0.0
        Dim vLinhaAtual As Single = 0.0
        Dim vColunaFinal As Single = Relatorio.MarginBounds.Right
        Dim vLinhaFinal As Single = Relatorio.MarginBounds.Bottom
        Dim vPen As New Pen(Color.Black, 1)

        Dim vFonteRodape As Font
        Dim vFonteTipo As String = "Arial Narrow"
        vFonteRodape = New Font(vFonteTipo, 6)
        Relatorio.Graphics.DrawString(StrDup(100, "-"), vFonteRodape, Brushes.Black, vColunaAtual, pPosicaoDaLinha + 20, New StringFormat)
        ' Date.Now.ToString follows the current culture, so the timestamp format changes with
        ' regional settings.
        Relatorio.Graphics.DrawString(Date.Now.ToString & " - Jalnenex v." & modJalnenex.vVersao, vFonteRodape, Brushes.Black, vColunaAtual, pPosicaoDaLinha + 30, New StringFormat)
        vFonteRodape.Dispose()
        vPen.Dispose()

        ' Returns the page's bottom margin, not the line after the footer text, so callers get the
        ' end of the printable area.
        Return CInt(vLinhaFinal)

    End Function

    ''' <summary>
    ''' Returns the Y position just below the header's dashed rule, where the caller starts the
    ''' body.
    ''' </summary>
    Private Function CabecalhoCupom(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pTitulo As String) As Integer

        '01 - PASSO
        'ESPECIFICA UM FONT E CALCULA SUA ALTURA
        'ASSIM FORA CALCULA-SE A ALTURA DE CADA LINHA
        'COM BASE NO CONTEÚDO DO FONT INFORMADO
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        Dim vColunaAtual As Single = 0.0
        Dim vLinhaAtual As Single = 0.0
        Dim vColunaFinal As Single = Relatorio.MarginBounds.Right
        Dim vLinhaFinal As Single = Relatorio.MarginBounds.Bottom

        Dim vFonteTituloMaior, vFonteDados, vFonteRodape, vFonteRTRegistro, vFontFichaClinica As Font
        Dim vFonteTipo As String = "Arial Narrow"
        Dim vFonteTituloTipoMaior As String = "Arial Narrow"
        vFonteTituloMaior = New Font(vFonteTituloTipoMaior, 8, FontStyle.Bold)
        vFonteDados = New Font(vFonteTipo, 6)
        vFonteRodape = New Font(vFonteTipo, 6)
        Dim vFonteRodape2 As Font = New Font(vFonteTipo, 6, FontStyle.Bold)
        vFonteDados.Dispose()
        vFonteDados = New Font(vFonteTipo, 6)
        vFontFichaClinica = New Font(vFonteTipo, 6)
        vFonteRTRegistro = New Font(vFonteTipo, 6)
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        '02 - PASSO
        'CALCULAR A ALTURA DE CADA LINHA
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        Dim vHeightLine = vFonteRodape.GetHeight(Relatorio.Graphics)
        Dim vPen As New Pen(Color.Black, 1)
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        'USADO PARA DADOS DO CABECALHO
        Dim vCabecalhoLinha1 As String = ""
        Dim vEndereco As String = ""
        Dim vTelefones As String = ""
        Dim vWeb As String = ""
        Dim vCNES As String = ""
        Dim vConselho As String = ""
        Dim vNumeroConselho As String = ""
        Dim vUfConselho As String = ""

        Dim vLinhasCabecalho As Integer = 10
        Dim vCabecalhoCompleto As Boolean = False

        Dim vNomeRTParametro As String = ""
        Dim vRegistroRTParametro As String = ""
        Dim vCNAE As String = ""

        'CABECALHO DO RELATORIO - [INICIO]
        Dim vCabecalho As New clnParametros

        ' The fields are read straight after this lookup, while NumRegistros is checked only for
        ' the employee, council and logo lookups.
        vCabecalho.Buscar("idparametro", 1)

        vCNES = vCabecalho.cnes
        vUfConselho = vCabecalho.ufconselho
        vEndereco = vCabecalho.endereco
        If Not IsDBNull(vCabecalho.telefone) Then
            ' A phone equal to this literal mask text is left out; the cell-phone literal below
            ' has one more space.
            If vCabecalho.telefone <> "(  )     -" Then
                vTelefones = vCabecalho.telefone
            End If
        End If

        If Not IsDBNull(vCabecalho.celular) Then
            If vCabecalho.celular <> "(  )      -" Then
                ' With no landline this leaves a leading space, and vTelefones is then non-empty,
                ' so the phone line still prints.
                vTelefones += " " & vCabecalho.celular
            End If
        End If

        vNumeroConselho = vCabecalho.numeroconselho
        vWeb = vCabecalho.siteweb
        vCNAE = vCabecalho.cnae

        ' Name and registration are filled only when exactly one employee matches and has a
        ' signature file; otherwise they stay empty, yet the RT line can still print with blank
        ' values.
        If Not IsDBNull(vCabecalho.idfuncionariort) Then
            Dim vFuncResponsavelTec As New clnFuncionarios

            vFuncResponsavelTec.Buscar("idfuncionario", vCabecalho.idfuncionariort)

            'SE FOR UM MÉDICO
            If vFuncResponsavelTec.NumRegistros = 1 Then
                If vFuncResponsavelTec.arquivoassinatura <> "" Then
                    vNomeRTParametro = vFuncResponsavelTec.nome
                    vRegistroRTParametro = vFuncResponsavelTec.registrocompleto
                End If
            End If

            vFuncResponsavelTec = Nothing
        End If

        Dim vConselhos As New clnConselhos

        ' The council acronym stays empty unless exactly one council row matches.
        vConselhos.Buscar("idconselho", vCabecalho.idconselho)
        If vConselhos.NumRegistros = 1 Then
            vConselho = vConselhos.sigla
        End If

        Dim vPosicaoAltura As Integer = CInt(vLinhaAtual)

        Dim vLogoParametros As New clnParametros

        Dim vStream As MemoryStream = Nothing

        ' Reloads the same parameter record; the blob is read from the logo column only when
        ' arquivofoto is non-empty.
        vLogoParametros.Buscar("idparametro", 1)
        If vLogoParametros.NumRegistros = 1 Then
            If vLogoParametros.arquivofoto <> "" Then
                Dim vDados As New clsDados
                vStream = vDados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            End If

        End If

        vLogoParametros = Nothing

        If Not vStream Is Nothing Then

            Dim vColunaLogo As Integer

            ' Default logo column: 70 for receipts wider than 36, else 50; the check at the next
            ' step may replace it.
            If vLarguraCupom > 36 Then
                vColunaLogo = CInt(vColunaAtual + 70)
            Else
                vColunaLogo = CInt(vColunaAtual + 50)
            End If

            Dim vImagemLogo As Image = Image.FromStream(vStream)
            Dim vWidthLogo As Decimal = vImagemLogo.Width
            Dim vHeightLogo As Decimal = vImagemLogo.Height

            ' Logos at least 75 tall are halved in both directions, e.g. 200x100 becomes 100x50.
            If vHeightLogo >= 75 Then
                vWidthLogo = vWidthLogo - (vWidthLogo * 0.5)
                vHeightLogo = vHeightLogo - (vHeightLogo * 0.5)
            End If

            ' Example: Right 300, vLarguraCupom 20 leaves 300-240 = 60; a 40-wide logo fits and
            ' gets column (60-20)/4 = 10. A logo 60 or wider keeps the default column and is
            ' squeezed to 300-280 = 20 wide, with its height unchanged.
            If vWidthLogo < (Relatorio.MarginBounds.Right - (vLarguraCupom * 12)) Then
                vColunaLogo = CInt(((Relatorio.MarginBounds.Right - (vLarguraCupom * 12)) - (vWidthLogo / 2)) / 4)
                If vColunaLogo < 0 Then vColunaLogo = 0
            Else
                vWidthLogo = Relatorio.MarginBounds.Right - (vLarguraCupom * 14)
            End If

            ' The logo's top is at vPosicaoAltura, which is still 0 here.
            Dim vRetangulo As New Rectangle(vColunaLogo, vPosicaoAltura, CInt(vWidthLogo), CInt(vHeightLogo))

            Relatorio.Graphics.DrawImage(vImagemLogo, vRetangulo)
            ' The image is disposed before its stream because an image built by Image.FromStream
            ' needs the stream while it is in use.
            vImagemLogo.Dispose()
            vStream.Dispose()

        End If

        Dim vTotalLinha As Integer = 1

        ' Text starts a fixed seven line heights down, whatever the logo's height and whether one
        ' was drawn.
        vPosicaoAltura = CInt(vPosicaoAltura + (7 * vHeightLine))

        'DRAW STRING
        Relatorio.Graphics.DrawString(vEndereco, vFonteDados, Brushes.Black, vColunaAtual, vPosicaoAltura, New StringFormat)
        ' Each optional line sits at a fixed offset of 1, 2 or 3 lines, and vTotalLinha marks
        ' the line just below the last one printed, the address included.
        If vTelefones <> "" Then
            vTotalLinha = 2
            Relatorio.Graphics.DrawString("Telefone: " & vTelefones & " - " & vWeb, vFonteDados, Brushes.Black, vColunaAtual, vPosicaoAltura + vHeightLine, New StringFormat)
        End If

        ' The sum of these form fields serves here only as a switch for printing the RT line.
        If vColunaRt + vLinhaRt > 0 Then
            vTotalLinha = 3
            Relatorio.Graphics.DrawString("RT: " & vNomeRTParametro & " Registro: " & vRegistroRTParametro, vFonteRTRegistro, Brushes.Black, vColunaAtual, vPosicaoAltura + (2 * vHeightLine), New StringFormat)
        End If

        If vColunaRegistro + vLinhaRegistro > 0 Then
            vTotalLinha = 4
            Relatorio.Graphics.DrawString("Reg. Lab.: " & vConselho & " " & vNumeroConselho & " CNES: " & vCNES & "   CNAE: " & vCNAE, vFonteRTRegistro, Brushes.Black, vColunaAtual, vPosicaoAltura + (3 * vHeightLine), New StringFormat)
        End If

        ' Example: with phones and the registry line printed, vTotalLinha is 4, so the title goes
        ' four line heights below the address.
        vPosicaoAltura = CInt(vPosicaoAltura + (vTotalLinha * vHeightLine))

        ' The title uses the bold 8 pt font, but the step below advances by only one 6 pt line
        ' height.
        Relatorio.Graphics.DrawString(pTitulo, vFonteTituloMaior, Brushes.Black, vColunaAtual, vPosicaoAltura, New StringFormat)

        'ESPACO EM BRANCO ENTRE O TITULO E AS INFORMACOES.
        vPosicaoAltura = CInt(vPosicaoAltura + vHeightLine)

        Relatorio.Graphics.DrawString(StrDup(100, "-"), vFonteDados, Brushes.Black, vColunaAtual, vPosicaoAltura, New StringFormat)

        vPosicaoAltura = CInt(vPosicaoAltura + vHeightLine)

        vFonteTituloMaior.Dispose()
        vFonteDados.Dispose()
        vFonteRodape.Dispose()
        vFonteRodape2.Dispose()
        vFontFichaClinica.Dispose()
        vFonteRTRegistro.Dispose()
        vPen.Dispose()

        ' Position below the dashed rule, after one more line height.
        Return vPosicaoAltura

    End Function

    ''' <summary>
    ''' Enables chkSaltarPagina only while chkMapa is checked, without changing its Checked value.
    ''' </summary>
    Private Sub chkMapa_CheckedChanged(sender As Object, e As EventArgs) Handles chkMapa.CheckedChanged

        chkSaltarPagina.Enabled = chkMapa.Checked

    End Sub

End Class
