Imports MySql.Data.MySqlClient
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Partial Public Class frmImpLaudos

    ''' <summary>
    ''' Junta os PDFs da lista (na ordem dada; os que não existem ficam de fora) num só documento e grava-o
    ''' no protocolo pIdProtocolo do Jalnenex Monitor (jalnenexmonitor.tbprotocolo.laudopdf).
    ''' </summary>
    Private Sub MesclarPDFsEGravarNoBancoDeDados(ByVal pArquivos As List(Of String), ByVal pIdProtocolo As Integer)
        Try
            Using documento As New PdfDocument
                For Each vArquivo As String In pArquivos
                    If vArquivo = "" OrElse Not System.IO.File.Exists(vArquivo) Then Continue For
                    ' PdfSharp lets pages of one document be added to another only when the source
                    ' was opened in Import mode.
                    Using origem As PdfDocument = PdfReader.Open(vArquivo, PdfDocumentOpenMode.Import)
                        For Each pagina As PdfPage In origem.Pages
                            documento.AddPage(pagina)
                        Next
                    End Using
                Next
                ' With an empty list or no existing files, nothing is written and the stored
                ' laudopdf keeps its old value. PdfSharp also refuses to save a document with no
                ' pages.
                If documento.PageCount = 0 Then Exit Sub
                Using ms As New System.IO.MemoryStream
                    ' The False argument leaves ms open after saving.
                    documento.Save(ms, False)
                    Dim dados As New clsDados
                    ' The whole merged PDF goes in as one byte-array parameter. If no row has this
                    ' idprotocolo, the update changes nothing and raises no error.
                    dados.ExecutarComando("update jalnenexmonitor.tbprotocolo set laudopdf = @laudopdf where idprotocolo = @idprotocolo",
                                          New MySqlParameter("@laudopdf", ms.ToArray()), New MySqlParameter("@idprotocolo", pIdProtocolo))
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, such as a damaged PDF, a save error or a database error, ends the merge
            ' here. A failure before the update leaves the stored PDF unchanged.
            MsgBox("Erro gravando os resultados no Jalnenex Monitor" & Chr(13) & "Erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

End Class
