' Prints the form's order reports. A button handler picks a report by the first two characters of
' the selected list item and sends it to a print routine. For the BPA report, imprimeBPA loads
' rows into the shared dsPrint and attaches rptPedidosBPA to a PrintDocument, which is called once
' per page. Each call draws CabecalhoBPA, then titulosColunasBPA, then one detalheBPA per row, and
' ends with RodapeBPA. Paging state lives in form fields (registroAtualLaudo, vreg, paginaAtual,
' qtdExames) that carry over between page calls and are reset once the last record is drawn. The
' remaining handlers keep the filter fields in step with the user's choices.
Imports MySql.Data.MySqlClient
Imports System.String

Partial Public Class frmImpPedidos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one page per call, with the same signature as a PrintPage handler. The record index
    ''' registroAtualLaudo is a form field and is not reset here, so each call continues at the
    ''' record after the last one the previous page drew.
    ''' </summary>
    Private Sub rptPedidos(ByVal sender As Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)

        ' Orientation is applied on every page from the form's pLandscape setting.
        Relatorio.PageSettings.Landscape = pLandscape

        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single

        ' The printable area is widened by 60 hundredths of an inch on the left, top and right,
        ' while the bottom limit is pulled 60 up. With one-inch margins on a Letter page (100,
        ' 100, 750, 1000) this gives 40, 40, 810 and 940.
        lpMargemEsquerda = Relatorio.MarginBounds.Left - 60
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom - 60

        Dim fontetitulo As Font

        Dim fonteExame As Font
        Dim FonteRodape As Font

        Dim Caneta As New Pen(Color.Black, 1)

        ' The row counter restarts on every page, so rows are placed just below this page's column
        ' titles.
        linhaAtual = 0

        Dim FonteEnderecoEmpresa As String = "Liberation Sans Narrow"
        Dim pFonteCabecalho As String = "Arial"

        Dim vLinha As Integer = 0
        Dim valorformatado As Double = 0

        posicaoDaLinha = lpMargemSuperior
        fontetitulo = New Font(FonteEnderecoEmpresa, 8)
        fonteExame = New Font(FonteEnderecoEmpresa, 8)
        FonteRodape = New Font(FonteEnderecoEmpresa, 10, FontStyle.Bold)
        'Posições de campos
        Dim vCampo As String = ""
        Dim vNomeInstituicao As String = ""
        Dim vsolicitante As String = ""
        Dim vdata1 As Date
        Dim vdata2 As Date

        zeraValores()

        ' Cabecalho returns the vertical position under the header, and titulosColunas continues
        ' from it. The position is handed from one routine to the next.
        posicaoLinhaCab = Cabecalho(Relatorio, vTitulo, pLandscape)

        posicaoLinhaCab = titulosColunas(Relatorio, posicaoLinhaCab)

        'descola espaço da página.
        linhasPorPagina = CInt((Relatorio.MarginBounds.Height / (fonteNormal.GetHeight(Relatorio.Graphics)) - 10))

        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim fimImpressao As Boolean = False

        ' vLinha only counts the rows drawn on this page. The usual way out is one of the Exit Sub
        ' branches below.
        Do While vLinha <= dsPrint.Tables(0).Rows.Count - 1 And posicaoDaLinha < lpMargemInferior
            ' Row position is the header bottom plus linhaAtual times the line height. For
            ' example, with titles ending at 200 and a line height of 19, the third row
            ' (linhaAtual = 2) is drawn at 238.
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))

            ' vreg is the running sequence number shown beside each record. It is raised before
            ' drawing, so the first record shows 1.
            vreg += 1
            detalhe(Relatorio, posicaoDaLinha, registroAtualLaudo)

            linhaAtual += 1
            registroAtualLaudo += 1

            ' For this report the extra increment leaves a blank row between records. The position
            ' recomputed with the doubled height is what the bottom-margin test below sees.
            If vRelatorio.ToUpper = "USUÁRIOS" Then
                linhaAtual += 1
                posicaoDaLinha = posicaoLinhaCab + (linhaAtual * (fonteNormal.GetHeight(Relatorio.Graphics) * 2))
            End If

            ' After the last record the shared counters return to their start values, so a later
            ' rendering of the same document begins again at record 0 and page 1. Leaving without
            ' setting HasMorePages ends the job, because each page's event arguments start with it
            ' False.
            If registroAtualLaudo > qtdRegistros - 1 Then
                registroAtualLaudo = 0
                Rodape(Relatorio)
                vreg = 0
                paginaAtual = 1

                Exit Sub
            End If

            ' Report "04" starts a new page as soon as the next record's secao differs from
            ' vSecao.
            If vRelatorio = "04" Then
                If registroAtualLaudo <= qtdRegistros - 1 Then
                    If vSecao <> dsPrint.Tables(0).Rows.Item(registroAtualLaudo)("secao") Then
                        Relatorio.HasMorePages = True
                        Rodape(Relatorio)
                        paginaAtual += 1

                        Exit Sub
                    End If
                End If
            ElseIf vRelatorio = "07" Then
                ' Report "07" breaks on a change of secao only when vPularPaginaSecao is set.
                ' Before leaving, it raises vRepeteNome for the next page's drawing.
                If vPularPaginaSecao = True Then
                    If vSecao <> dsPrint.Tables(0).Rows.Item(registroAtualLaudo)("secao") Then
                        Relatorio.HasMorePages = True
                        Rodape(Relatorio)
                        paginaAtual += 1

                        vRepeteNome = True
                        Exit Sub
                    End If
                End If
            End If
            'trecho fixo
            If posicaoDaLinha >= lpMargemInferior Then
                ' The page is full, so another page is requested. paginaAtual is advanced for the
                ' next header.
                Relatorio.HasMorePages = True

                Rodape(Relatorio)
                paginaAtual += 1
                Exit Sub
            Else
                ' Set to False while there is still room; a later break in the same call sets it
                ' back to True.
                Relatorio.HasMorePages = False
            End If
            vLinha += 1
        Loop

    End Sub

    ''' <summary>
    ''' Resets the shared paging state, loads the BPA rows and then either prints or shows a
    ''' preview. Each page is drawn by rptPedidosBPA.
    ''' </summary>
    Private Sub imprimeBPA(ByVal pRelatorio As String)
        ' These form fields are read and changed by rptPedidosBPA and detalheBPA. They must be
        ' reset before the document starts, because the page handler continues from whatever
        ' values they hold.
        paginaAtual = 1
        registroAtualLaudo = 0
        vreg = 0
        vNomeCliente = ""
        qtdExames = 0
        vTitulo = "BOLETIM DE PRODUÇÃO AMBULATORIAL - BPA"
        Dim fPedidos As New clnPedidos

        ' Filters by the two dates, the date column chosen by the radio buttons (vCampoParametro)
        ' and the "all" checkbox. The result is the dsPrint that every page callback reads.
        dsPrint = fPedidos.PesquisarPedidoBPASUS01(mskdata1.Text, mskdata2.Text, vCampoParametro, chktodos.Checked, "", "")


        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Try

            Dim PrintDocument1 As System.Drawing.Printing.PrintDocument
            PrintDocument1 = New System.Drawing.Printing.PrintDocument
            PrintDocument1.DefaultPageSettings.Landscape = False

            ' A new PrintDocument is created on every run, so the handler is attached only once to
            ' each document.
            AddHandler PrintDocument1.PrintPage, AddressOf Me.rptPedidosBPA
            ' When chkImpressora is checked, the printer dialog is shown and the job is printed
            ' only if the user confirms. Otherwise a maximized preview is shown at 100% zoom.
            If chkImpressora.Checked = True Then
                Dim obj As New System.Windows.Forms.PrintDialog
                obj.Document = PrintDocument1
                Dim answer As DialogResult = obj.ShowDialog
                If answer = System.Windows.Forms.DialogResult.OK Then
                    PrintDocument1.Print()
                End If
                obj.Dispose()
            Else
                Dim pv As PrintPreviewDialog = New PrintPreviewDialog
                pv.Document = PrintDocument1
                pv.PrintPreviewControl.Zoom = 1
                pv.Text = vTitulo
                pv.ShowIcon = False
                pv.WindowState = FormWindowState.Maximized
                pv.ShowInTaskbar = True
                ' The preview dialog triggers the PrintPage calls that render the pages.
                pv.ShowDialog()
                pv.Dispose()
            End If
            PrintDocument1.Dispose()


        Catch ex As Exception
            ' The message and stack trace of any failure inside the Try, including failures raised
            ' by the page handlers while printing, are shown to the user.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Try

    End Sub


    ''' <summary>
    ''' Draws the BPA header and returns the vertical position of its bottom rule. It also sets the
    ''' form field fonteNormal, which later drawing code reads. Unit name, UF code, CNES, month/year
    ''' and page number all come from the parameter, municipality and council lookups or from form
    ''' fields.
    ''' </summary>
    Private Function CabecalhoBPA(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pTitulo As String) As Integer
        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single
        Relatorio.PageSettings.Landscape = False

        ' Unlike rptPedidos, the left edge is not moved. The top, right and bottom limits are
        ' shifted by 60.
        lpMargemEsquerda = Relatorio.MarginBounds.Left
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom + 60

        Dim fonteTitulo As Font
        Dim fonteEndereco As Font
        Dim fonte13 As Font
        Dim vFonte8 As Font
        Dim vFonte7 As Font
        Dim FonteEnderecoEmpresa As String = "Liberation Sans Narrow"
        Dim FonteTituloEmpresa As String = "Arial"

        fonteTitulo = New Font(FonteTituloEmpresa, 12, FontStyle.Bold)

        fonteEndereco = New Font(FonteEnderecoEmpresa, 8)
        ' fonteNormal is shared with the other drawing routines, and replacing it here changes the
        ' line height they measure.
        fonteNormal = New Font(FonteTituloEmpresa, 12)

        fonte13 = New Font(FonteEnderecoEmpresa, 10, FontStyle.Bold)
        fonteEndereco = New Font(FonteEnderecoEmpresa, 8)
        vFonte7 = New Font(FonteEnderecoEmpresa, 8)
        vFonte8 = New Font(FonteEnderecoEmpresa, 6)

        ' The line height is kept as an Object holding a Single. Adding it to the Integer
        ' posicaoLinha rounds each step to a whole unit.
        Dim larguraDaLinha As Object = fonteNormal.GetHeight(Relatorio.Graphics)
        Dim Caneta As New Pen(Color.Black, 1)

        'Definições para variaveis;
        Dim vCampo As String = ""
        Dim vEnderecoEmpresa As String = ""
        Dim vTelefoneEmpresa As String = ""
        Dim vSiteEmpresa As String = ""
        Dim vCnes As String = ""
        Dim vConselho As String = ""
        Dim vCRF As String = ""
        Dim vNumeroConselho As String = ""

        ' Fallback UF code, printed when the municipality lookup below gives no code.
        Dim vUfCodigo As Integer = 17
        Dim vtamanho As Integer = 10
        Dim vEncontrou As Boolean = False

        Dim vnomert As String = ""
        Dim vregistrort As String = ""
        Dim vcnae As String = ""

        Dim fParametros As New clnParametros


        ' Parameter row 1 supplies the CNES, phones, council data and site.
        fParametros.Buscar("idparametro", 1)

        vCnes = fParametros.cnes

        vNumeroConselho = fParametros.ufconselho

        vEnderecoEmpresa = fParametros.endereco
        vTelefoneEmpresa = fParametros.telefone

        ' The mobile number is appended after a slash only when it is not DB null and differs from
        ' the literal shown.
        If Not IsDBNull(fParametros.celular) Then
            If fParametros.celular <> "(  )      -" Then
                vTelefoneEmpresa = fParametros.telefone & "/" & fParametros.celular
            End If
        End If
        vCRF = fParametros.numeroconselho
        vSiteEmpresa = fParametros.siteweb

        'fim Definições;

        vcnae = fParametros.cnae

        'Localiza dados do responsável técnico;
        If Not IsDBNull(fParametros.idfuncionariort) Then
            ' The technician's name and registry are taken only when exactly one employee matches
            ' and that employee has a signature file.
            Dim fFuncionarios As New clnFuncionarios
            fFuncionarios.Buscar("idfuncionario", fParametros.idfuncionariort)

            If fFuncionarios.NumRegistros = 1 Then
                If fFuncionarios.arquivoassinatura <> "" Then
                    vnomert = fFuncionarios.nome
                    vregistrort = fFuncionarios.registrocompleto
                End If

            End If
            fFuncionarios = Nothing

        End If
        'Localiza estado no muncipio;

        Dim fMunicipio As New clnMunicipio
        ' The UF code replaces the default only when at least one municipality matches vufPadrao
        ' and its coduf is not empty.
        fMunicipio.Buscar("siglauf", vufPadrao)

        If fMunicipio.NumRegistros > 0 And fMunicipio.coduf <> "" Then
            vUfCodigo = fMunicipio.coduf
        End If

        'Busca conselho
        Dim fConselho As New clnConselhos
        fConselho.Buscar("idconselho", fParametros.idconselho)

        ' The council description is used only on a single exact match.
        If fConselho.NumRegistros = 1 Then
            vConselho = fConselho.descricao
        End If

        Dim posicaoLinha As Integer

        posicaoLinha = lpMargemSuperior
        ' The title is followed by two line heights of space before the unit name.
        Relatorio.Graphics.DrawString("BOLETIM DE PRODUÇÃO AMBULATORIAL - BPA", fonteTitulo, Brushes.Black, lpMargemEsquerda, posicaoLinha, New StringFormat)
        posicaoLinha += larguraDaLinha
        posicaoLinha += larguraDaLinha

        Relatorio.Graphics.DrawString("Nome da Unidade: " & vNomeRazao, fonteNormal, Brushes.Black, lpMargemEsquerda, posicaoLinha, New StringFormat)
        posicaoLinha += larguraDaLinha
        ' UF, unit, month/year and sheet number share one row, at fixed offsets of 0, 100, 300 and
        ' 600 from the left margin.
        Relatorio.Graphics.DrawString("UF: " & vUfCodigo, fonteNormal, Brushes.Black, lpMargemEsquerda, posicaoLinha, New StringFormat)
        Relatorio.Graphics.DrawString("Unidade: " & vCnes, fonteNormal, Brushes.Black, lpMargemEsquerda + 100, posicaoLinha, New StringFormat)

        Relatorio.Graphics.DrawString("Mês/Ano: " & mskMesAno.Text, fonteNormal, Brushes.Black, lpMargemEsquerda + 300, posicaoLinha, New StringFormat)

        ' paginaAtual is advanced by rptPedidosBPA after each page break, so sheets are numbered
        ' 1, 2, 3 and so on.
        Relatorio.Graphics.DrawString("Folha: " & paginaAtual.ToString, fonteNormal, Brushes.Black, lpMargemEsquerda + 600, posicaoLinha, New StringFormat)
        posicaoLinha += larguraDaLinha
        ' The rule is drawn at the returned position, and titulosColunasBPA starts its labels
        ' there.
        Relatorio.Graphics.DrawLine(Caneta, lpMargemEsquerda, posicaoLinha, lpMargemDireita, posicaoLinha)

        'Retorna posição da linha;	
        Return posicaoLinha

    End Function

    ''' <summary>
    ''' Draws the total and three signature boxes anchored to the bottom margin plus 60. With a
    ''' bottom margin of 1000 this limit is 1060, so the total sits at 950 and each 220-by-70 box
    ''' spans 980 to 1050, at left offsets of 0, 230 and 460.
    ''' </summary>
    Private Function RodapeBPA(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single

        lpMargemEsquerda = Relatorio.MarginBounds.Left
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom + 60

        Dim Caneta As New Pen(Color.Black, 1)
        Dim FonteEnderecoEmpresa As String = "Arial"
        Dim fonteEndereco As Font
        fonteEndereco = New Font(FonteEnderecoEmpresa, 7)

        Relatorio.Graphics.DrawString("Total :", fonteNormal, Brushes.Black, lpMargemEsquerda + 470, lpMargemInferior - 110, New StringFormat)
        ' qtdExames is reset only at the start of a run and after the last record. The total on
        ' each page is therefore the running sum of every row drawn so far, not a per-page count.
        Relatorio.Graphics.DrawString(qtdExames, fonteNormal, Brushes.Black, lpMargemEsquerda + 560, lpMargemInferior - 110, New StringFormat)

        Relatorio.Graphics.DrawString("Carimbo", fonteEndereco, Brushes.Black, lpMargemEsquerda + 10, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Rubrica", fonteEndereco, Brushes.Black, lpMargemEsquerda + 160, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Data    /     /    ", fonteEndereco, Brushes.Black, lpMargemEsquerda + 10, lpMargemInferior - 30, New StringFormat)
        Relatorio.Graphics.DrawRectangle(Caneta, lpMargemEsquerda, lpMargemInferior - 80, 220, 70)

        Relatorio.Graphics.DrawString("Carimbo", fonteEndereco, Brushes.Black, lpMargemEsquerda + 240, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Rubrica", fonteEndereco, Brushes.Black, lpMargemEsquerda + 390, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Data    /     /    ", fonteEndereco, Brushes.Black, lpMargemEsquerda + 240, lpMargemInferior - 30, New StringFormat)
        Relatorio.Graphics.DrawRectangle(Caneta, lpMargemEsquerda + 230, lpMargemInferior - 80, 220, 70)

        Relatorio.Graphics.DrawString("Carimbo", fonteEndereco, Brushes.Black, lpMargemEsquerda + 470, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Rubrica", fonteEndereco, Brushes.Black, lpMargemEsquerda + 620, lpMargemInferior - 80, New StringFormat)
        Relatorio.Graphics.DrawString("Data    /     /    ", fonteEndereco, Brushes.Black, lpMargemEsquerda + 470, lpMargemInferior - 30, New StringFormat)
        Relatorio.Graphics.DrawRectangle(Caneta, lpMargemEsquerda + 460, lpMargemInferior - 80, 220, 70)

        Return lpMargemInferior

    End Function
    ''' <summary>
    ''' Draws the column labels at fixed offsets and underlines them one line height lower. It
    ''' returns the position 10 units below that rule. For example, starting at 180 with a height of
    ''' 19, the rule is at 199 and 209 is returned.
    ''' </summary>
    Private Function titulosColunasBPA(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer) As Integer
        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single

        lpMargemEsquerda = Relatorio.MarginBounds.Left
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom + 60
        Dim Caneta As New Pen(Color.Black, 1)

        Dim FonteTituloEmpresa As String = "Liberation Sans Narrow"

        ' This narrow font becomes fonteNormal, and rptPedidosBPA then uses it to measure row
        ' spacing.
        fonteNormal = New Font(FonteTituloEmpresa, 12)

        Relatorio.Graphics.DrawString("SEQUENCIA", fonteNormal, Brushes.Black, lpMargemEsquerda, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString("PROCEDIMENTO", fonteNormal, Brushes.Black, lpMargemEsquerda + 130, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString("ESPEC.", fonteNormal, Brushes.Black, lpMargemEsquerda + 280, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString("TIPO", fonteNormal, Brushes.Black, lpMargemEsquerda + 360, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString("ATEN.", fonteNormal, Brushes.Black, lpMargemEsquerda + 430, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString("QUANTIDADE", fonteNormal, Brushes.Black, lpMargemEsquerda + 530, pLinha, New StringFormat)
        pLinha = pLinha + (fonteNormal.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawLine(Caneta, lpMargemEsquerda, pLinha, lpMargemDireita, pLinha)
        pLinha = pLinha + 10

        Return pLinha

    End Function

    ''' <summary>
    ''' Draws one record, selected by pRegistroAtual, on the line pLinha, and adds its qtd to the
    ''' report total. The row's values line up under the column labels of titulosColunasBPA:
    ''' sequence at +40, procedure at +130, the fixed ESPEC value at +310 and quantity at +560.
    ''' </summary>
    Private Function detalheBPA(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer, ByVal pRegistroAtual As Integer) As Integer
        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single

        lpMargemEsquerda = Relatorio.MarginBounds.Left
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom

        Dim Caneta As New Pen(Color.Black, 1)

        Dim FonteTituloEmpresa As String = "Arial"
        ' The previous shared font is disposed and replaced. From the first row onward,
        ' fonteNormal is Arial 12 again, and RodapeBPA draws with it.
        If fonteNormal IsNot Nothing Then fonteNormal.Dispose()
        fonteNormal = New Font(FonteTituloEmpresa, 12)

        Dim vData As String = ""
        Dim vNumEquipamento As String = ""
        Dim vHorario As String = ""
        Dim vcodsus As String = ""

        ' A DB-null codsus is printed as an empty string.
        If Not IsDBNull(dsPrint.Tables(0).Rows.Item(pRegistroAtual)("codsus")) Then
            vcodsus = dsPrint.Tables(0).Rows.Item(pRegistroAtual)("codsus").ToString.Trim
        End If
        ' vreg is raised by the caller before each call, so the sequence runs 1, 2, 3 across pages
        ' until the last record resets it.
        Relatorio.Graphics.DrawString(vreg, fonteNormal, Brushes.Black, lpMargemEsquerda + 40, pLinha, New StringFormat)

        '3 – Código do Procedimento
        Relatorio.Graphics.DrawString(vcodsus, fonteNormal, Brushes.Black, lpMargemEsquerda + 130, pLinha, New StringFormat)

        '4 – Espec:
        Relatorio.Graphics.DrawString("66", fonteNormal, Brushes.Black, lpMargemEsquerda + 310, pLinha, New StringFormat)

        '7 – Quantidade
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows.Item(pRegistroAtual)("qtd"), fonteNormal, Brushes.Black, lpMargemEsquerda + 560, pLinha, New StringFormat)

        ' This running sum is what RodapeBPA prints as Total.
        qtdExames += dsPrint.Tables(0).Rows.Item(pRegistroAtual)("qtd")

        pLinha = pLinha + 1
        Caneta.Dispose()

        ' The caller discards this return value and computes the row positions itself.
        Return pLinha
    End Function

    ''' <summary>
    ''' PrintPage handler for the BPA report. It draws the header, the column titles and rows from
    ''' registroAtualLaudo onward until the data runs out or the page is full. If dsPrint has no
    ''' rows, the loop does not run: the page has header and titles but no footer, and the job ends.
    ''' </summary>
    Private Sub rptPedidosBPA(ByVal sender As Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)

        Relatorio.PageSettings.Landscape = False

        Dim lpMargemSuperior As Single
        Dim lpMargemEsquerda As Single
        Dim lpMargemDireita As Single
        Dim lpMargemInferior As Single

        lpMargemEsquerda = Relatorio.MarginBounds.Left
        lpMargemSuperior = Relatorio.MarginBounds.Top - 60
        lpMargemDireita = Relatorio.MarginBounds.Right + 60
        lpMargemInferior = Relatorio.MarginBounds.Bottom

        Dim fontetitulo As Font
        Dim fonteExame As Font
        Dim FonteRodape As Font

        Dim Caneta As New Pen(Color.Black, 1)

        Dim i As Integer = 1
        Dim linha As Integer = 0

        Dim FonteEnderecoEmpresa As String = "Liberation Sans Narrow"
        Dim pFonteCabecalho As String = "Arial"

        Dim b As Integer = 0

        fontetitulo = New Font(FonteEnderecoEmpresa, 8)
        fonteExame = New Font(FonteEnderecoEmpresa, 8)
        FonteRodape = New Font(FonteEnderecoEmpresa, 10, FontStyle.Bold)
        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0
        'Posições de campos
        Dim vCampo As String = ""
        Dim vNomeInstituicao As String = ""
        Dim vsolicitante As String = ""
        Dim vdata1 As Date
        Dim vdata2 As Date

        ' Each routine returns the vertical position where the next one starts. The titles routine
        ' also leaves fonteNormal set to the font used for the row spacing below.
        Dim posicaoDaLinha As Integer = CabecalhoBPA(Relatorio, vTitulo)

        posicaoDaLinha = titulosColunasBPA(Relatorio, posicaoDaLinha)

        'descola espaço da página.
        linhasPorPagina = CInt((Relatorio.MarginBounds.Height / (fonteNormal.GetHeight(Relatorio.Graphics)) - 10))

        qtdRegistros = dsPrint.Tables(0).Rows.Count

        Dim fimImpressao As Boolean = False

        ' b counts only this page's rows. The record index is registroAtualLaudo, which continues
        ' from the previous page.
        Do While b <= dsPrint.Tables(0).Rows.Count - 1 And linha < lpMargemInferior
            ' i starts at 1, so the first row sits one line below the titles. For example, with
            ' titles ending at 209 and a height of 19, rows fall at 228, 247 and so on.
            linha = posicaoDaLinha + (i * fonteNormal.GetHeight(Relatorio.Graphics))

            vreg += 1
            detalheBPA(Relatorio, linha, registroAtualLaudo)

            i += 1
            registroAtualLaudo += 1

            If vRelatorio.ToUpper = "USUÁRIOS" Then
                i += 1
                linha = posicaoDaLinha + (i * (fonteNormal.GetHeight(Relatorio.Graphics) * 2))
            End If

            ' After the last record the footer is drawn and every shared counter, qtdExames
            ' included, is reset. A later rendering such as printing from the preview then starts
            ' from the beginning.
            If registroAtualLaudo > qtdRegistros - 1 Then
                registroAtualLaudo = 0
                RodapeBPA(Relatorio)
                vreg = 0
                paginaAtual = 1
                qtdExames = 0

                Exit Sub
            End If

            'trecho fixo
            If linha >= lpMargemInferior - 100 Then
                Relatorio.HasMorePages = True
                RodapeBPA(Relatorio)
                paginaAtual += 1
                Exit Sub
            Else
                ' Set to False while rows still fit; a later page break sets it back to True.
                Relatorio.HasMorePages = False
            End If
            b += 1
        Loop

    End Sub


    ''' <summary>
    ''' Only the first selected item is used, identified by its two-character prefix. "07" goes to
    ''' the map routine, "03" to BPA and any other code to imprimePedidos. Nothing happens when no
    ''' item is selected.
    ''' </summary>
    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        For i As Integer = 0 To lstRelatorio.Items.Count - 1
            If lstRelatorio.GetSelected(i) Then
                vRelatorio = Mid(lstRelatorio.Items(i).ToString, 1, 2)

                If vRelatorio = "07" Then
                    imprimePedidosMapa(vRelatorio)
                ElseIf vRelatorio <> "03" Then
                    imprimePedidos(vRelatorio)
                Else
                    imprimeBPA(vRelatorio)

                End If
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' All optional controls are first put back to their default visibility. The selected report
    ''' then hides or shows its own extras, so no layout from a previous choice remains.
    ''' </summary>
    Private Sub lstRelatorio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRelatorio.SelectedIndexChanged
        Label7.Visible = True
        cboidconvenio.Visible = True
        chktodos.Visible = True
        Label4.Visible = False
        mskMesAno.Visible = False
        chkSaltarPagina.Visible = False
        cboidinstituicao.Visible = True
        cboidrequisitante.Visible = True

        Label6.Visible = True
        Label9.Visible = True

        For i As Integer = 0 To lstRelatorio.Items.Count - 1
            If lstRelatorio.GetSelected(i) Then

                ' Reports "02" and "03" work by month/year instead of by agreement, so the
                ' mskMesAno field replaces the agreement picker.
                If Mid(lstRelatorio.Items(i).ToString, 1, 2) = "02" Or Mid(lstRelatorio.Items(i).ToString, 1, 2) = "03" Then
                    Label7.Visible = False
                    cboidconvenio.Visible = False
                    Label4.Visible = True
                    mskMesAno.Visible = True
                ElseIf Mid(lstRelatorio.Items(i).ToString, 1, 2) = "07" Then
                    ' Checking rbDigitar runs its handler, which sets vCampoParametro to the
                    ' typing-date column.
                    rbDigitar.Checked = True
                    mskdata1.Text = Date.Today.ToShortDateString
                    cboidinstituicao.Visible = False
                    cboidrequisitante.Visible = False
                    Label6.Visible = False
                    Label9.Visible = False

                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Both agreement events resolve the typed or picked name to an id, skipping blank text.
    ''' </summary>
    Private Sub cboidconvenio_LostFocus(sender As Object, e As EventArgs) Handles cboidconvenio.LostFocus
        If cboidconvenio.Text.Trim = "" Then Exit Sub

        checaConvenio()
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenio.SelectedIndexChanged
        If cboidconvenio.Text.Trim = "" Then Exit Sub

        checaConvenio()
    End Sub
    ''' <summary>
    ''' Writes the agreement id for the chosen name into lblidconvenio. The "all agreements" entry
    ''' is given a fixed id without any lookup.
    ''' </summary>
    Private Sub checaConvenio()
        If cboidconvenio.Text = "" Then Exit Sub

        If cboidconvenio.Text = "TODOS OS CONVÊNIOS" Then
            lblidconvenio.Text = "9999"
        Else
            Dim fConvenio As New clnConvenios
            fConvenio.Buscar("nome", cboidconvenio.Text)

            If fConvenio.NumRegistros = 0 Then
                MsgBox("Convênio não cadastrado", MsgBoxStyle.Information, Me.Text)
                ' An unknown name is cleared, and so is lblidconvenio, so no report runs with a previous id.
                cboidconvenio.Text = ""
                lblidconvenio.Text = ""
            Else
                lblidconvenio.Text = fConvenio.idconvenio
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each status radio button stores, in vCampoParametro, the table.column that the query filters
    ''' by date, and stores its caption in vEscolha.
    ''' </summary>
    Private Sub rbEntregue_CheckedChanged(sender As Object, e As EventArgs) Handles rbEntregue.CheckedChanged
        If rbEntregue.Checked Then
            vEscolha = rbEntregue.Text
            ' This choice passes an empty column name to the query.
            vCampoParametro = ""
        End If
    End Sub

    Private Sub rbEntregar_CheckedChanged(sender As Object, e As EventArgs) Handles rbEntregar.CheckedChanged
        If rbEntregar.Checked Then
            vCampoParametro = "tbpedidosexameslaudos.dataentrega"
            vEscolha = rbEntregar.Text

        End If
    End Sub

    Private Sub rbImprimir_CheckedChanged(sender As Object, e As EventArgs) Handles rbImprimir.CheckedChanged
        If rbImprimir.Checked Then
            vCampoParametro = "tbpedidosexameslaudos.dataimpressao"
            vEscolha = rbImprimir.Text

        End If
    End Sub

    Private Sub rbLiberar_CheckedChanged(sender As Object, e As EventArgs) Handles rbLiberar.CheckedChanged
        If rbLiberar.Checked Then
            vCampoParametro = "tbpedidosexameslaudos.dataliberacao"
            vEscolha = rbLiberar.Text

        End If
    End Sub

    Private Sub rbDigitar_CheckedChanged(sender As Object, e As EventArgs) Handles rbDigitar.CheckedChanged
        If rbDigitar.Checked Then
            vCampoParametro = "tbpedidosexameslaudos.datadigitacao"
            vEscolha = rbDigitar.Text

        End If
    End Sub

    Private Sub rbColetar_CheckedChanged(sender As Object, e As EventArgs) Handles rbColetar.CheckedChanged
        If rbColetar.Checked Then
            vCampoParametro = "tbpedidosexames.datacoleta"
            vEscolha = rbColetar.Text

        End If
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    ''' <summary>
    ''' Fills mskMesAno only when both dates are valid, later than 1900, and fall in the same month
    ''' and year. For text in dd/MM/yyyy form, characters 4 to 5 give the month and 7 to 10 the
    ''' year. A range spanning two months leaves the field unchanged.
    ''' </summary>
    Private Sub mskdata1_ValueChanged(sender As Object, e As EventArgs) Handles mskdata1.ValueChanged
        If IsDate(mskdata1.Text) And IsDate(mskdata2.Text) Then
            If Year(mskdata1.Text) > 1900 And Year(mskdata2.Text) > 1900 Then
                If Month(mskdata1.Text) = Month(mskdata2.Text) And Year(mskdata1.Text) = Year(mskdata2.Text) Then
                    mskMesAno.Text = Mid(mskdata1.Text, 4, 2) & Mid(mskdata1.Text, 7, 4)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule as for the start date, so editing either end keeps mskMesAno in step.
    ''' </summary>
    Private Sub mskdata2_ValueChanged(sender As Object, e As EventArgs) Handles mskdata2.ValueChanged
        If IsDate(mskdata1.Text) And IsDate(mskdata2.Text) Then
            If Year(mskdata1.Text) > 1900 And Year(mskdata2.Text) > 1900 Then
                If Month(mskdata1.Text) = Month(mskdata2.Text) And Year(mskdata1.Text) = Year(mskdata2.Text) Then
                    mskMesAno.Text = Mid(mskdata1.Text, 4, 2) & Mid(mskdata1.Text, 7, 4)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When "all" is checked, GroupBox2 is disabled. The same flag is also passed to the BPA query.
    ''' </summary>
    Private Sub chktodos_CheckedChanged(sender As Object, e As EventArgs) Handles chktodos.CheckedChanged
        GroupBox2.Enabled = Not chktodos.Checked
    End Sub

End Class
