Imports System.Drawing.Printing

''' <summary>
''' Relatório em lista das telas de impressão: empresa, título, critério, data e página no cabeçalho,
''' uma linha por registro da tabela nas colunas pedidas. Visualizar abre a pré-visualização, de onde se imprime.
''' </summary>
Public Class clsImpressaoLista
    ''' <summary>
    ''' WithEvents lets the BeginPrint and PrintPage handlers below drive the pagination of this
    ''' document.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument
    Private mTitulo As String
    Private mCriterio As String
    Private mTabela As DataTable
    Private mColunas() As String
    Private mRotulos() As String
    Private mLarguras() As Integer
    ''' <summary>
    ''' Index of the next row to print. It and paginaAtual keep their values between PrintPage calls
    ''' and are reset on every BeginPrint.
    ''' </summary>
    Private registroAtual As Integer
    Private paginaAtual As Integer

    ''' <param name="pLarguras">largura de cada coluna em centésimos de polegada</param>
    Public Sub New(ByVal pTitulo As String, ByVal pCriterio As String, ByVal pTabela As DataTable, ByVal pColunas() As String, ByVal pRotulos() As String, ByVal pLarguras() As Integer)
        mTitulo = pTitulo
        mCriterio = pCriterio
        mTabela = pTabela
        ' pColunas, pRotulos and pLarguras are read with the same index, so they must be parallel
        ' arrays; each of the other two must be at least as long as pColunas.
        mColunas = pColunas
        mRotulos = pRotulos
        mLarguras = pLarguras
        ' DocumentName is the job name shown in the print queue.
        pdoc.DocumentName = pTitulo
    End Sub

    ''' <summary>
    ''' Exposes the PrintDocument so a caller can print it directly or change its printer settings
    ''' without opening the preview.
    ''' </summary>
    Public ReadOnly Property Documento() As PrintDocument
        Get
            Return pdoc
        End Get
    End Property

    ''' <summary>
    ''' The preview renders the pages by running the print events. Printing from the preview runs
    ''' them again from the start.
    ''' </summary>
    Public Sub Visualizar(ByVal pDono As Form)
        Using dlg As New PrintPreviewDialog
            dlg.Document = pdoc
            dlg.WindowState = FormWindowState.Maximized
            dlg.ShowDialog(pDono)
        End Using
    End Sub

    ''' <summary>
    ''' Without this reset, a second rendering, such as printing after the preview, would start past
    ''' the last row and draw only the headers.
    ''' </summary>
    Private Sub pdoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pdoc.BeginPrint
        registroAtual = 0
        paginaAtual = 1
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pdoc.PrintPage
        Dim fonteTitulo As New Font("Arial", 12, FontStyle.Bold)
        Dim fonteNormal As New Font("Arial", 9)
        Dim fonteNegrito As New Font("Arial", 9, FontStyle.Bold)
        Dim formato As New StringFormat(StringFormatFlags.NoWrap)
        formato.Trimming = StringTrimming.EllipsisCharacter
        Dim esquerda As Single = e.MarginBounds.Left
        ' y is the vertical cursor, in the same units as MarginBounds (hundredths of an inch), and
        ' moves down after each block.
        Dim y As Single = e.MarginBounds.Top
        Dim altura As Single = fonteNormal.GetHeight(e.Graphics)

        e.Graphics.DrawString(vNomeFantasia, fonteNegrito, Brushes.Black, esquerda, y)
        Dim vPagina As String = Format(Now, "dd/MM/yyyy HH:mm") & "   Página: " & paginaAtual
        ' The date and page text is right-aligned by subtracting its measured width from the right
        ' margin.
        e.Graphics.DrawString(vPagina, fonteNormal, Brushes.Black, e.MarginBounds.Right - e.Graphics.MeasureString(vPagina, fonteNormal).Width, y)
        y += altura + 4
        e.Graphics.DrawString(mTitulo, fonteTitulo, Brushes.Black, esquerda, y)
        y += fonteTitulo.GetHeight(e.Graphics) + 2
        If mCriterio <> "" Then
            ' The NoWrap and EllipsisCharacter format keeps the criterion on one line, cut with an
            ' ellipsis at the margin width.
            e.Graphics.DrawString(mCriterio, fonteNormal, Brushes.Black, New RectangleF(esquerda, y, e.MarginBounds.Width, altura), formato)
            y += altura
        End If
        e.Graphics.DrawLine(Pens.Black, esquerda, y + 2, e.MarginBounds.Right, y + 2)
        y += 6

        Dim x As Single = esquerda
        For c As Integer = 0 To mColunas.Length - 1
            ' Each label is drawn in a box 4 units narrower than its column to leave a gap. For
            ' example, widths {100, 250} start the columns at left and at left + 100.
            e.Graphics.DrawString(mRotulos(c), fonteNegrito, Brushes.Black, New RectangleF(x, y, mLarguras(c) - 4, altura), formato)
            x += mLarguras(c)
        Next
        y += altura + 2

        ' Rows are printed while one more line fits above the bottom margin, so each page repeats
        ' the headers and takes as many rows as fit.
        While registroAtual < mTabela.Rows.Count And y + altura <= e.MarginBounds.Bottom
            x = esquerda
            For c As Integer = 0 To mColunas.Length - 1
                Dim vValor As Object = mTabela.Rows(registroAtual)(mColunas(c))
                Dim vTexto As String = ""
                If Not IsDBNull(vValor) Then
                    ' Decimal and Double values show two decimals, dates show only the short date,
                    ' and NULL shows as blank.
                    If TypeOf vValor Is Decimal Or TypeOf vValor Is Double Then
                        vTexto = FormatNumber(vValor, 2)
                    ElseIf TypeOf vValor Is Date Then
                        vTexto = CDate(vValor).ToShortDateString
                    Else
                        vTexto = vValor.ToString
                    End If
                End If
                e.Graphics.DrawString(vTexto, fonteNormal, Brushes.Black, New RectangleF(x, y, mLarguras(c) - 4, altura), formato)
                x += mLarguras(c)
            Next
            y += altura
            registroAtual += 1
        End While

        ' The total line is drawn only on the page where the last row was printed.
        If registroAtual >= mTabela.Rows.Count Then
            e.Graphics.DrawLine(Pens.Black, esquerda, y + 2, e.MarginBounds.Right, y + 2)
            e.Graphics.DrawString("Total de registros: " & mTabela.Rows.Count, fonteNegrito, Brushes.Black, esquerda, y + 4)
        End If
        paginaAtual += 1
        ' True makes the document raise PrintPage again, continuing from registroAtual.
        e.HasMorePages = registroAtual < mTabela.Rows.Count
    End Sub

End Class
