Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Windows.Forms.MessageBox
Imports ClosedXML.Excel


Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    'código para montar logo abaixo o resultado para impressão em modo texto via RichTextBox

    Public Sub PrintRichTextContents()
        Dim pd As New PrintDocument
        AddHandler pd.BeginPrint, AddressOf printDoc_BeginPrint
        AddHandler pd.PrintPage, AddressOf printDoc_PrintPage
        AddHandler pd.EndPrint, AddressOf printDoc_EndPrint
        pd.Print()
    End Sub


    ''' <summary>
    ''' Without this reset, a second print of the same document would start where the last one
    ''' ended.
    ''' </summary>
    Private Sub printDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        'We should always reset our global variables prior to printing
        m_nFirstCharOnPage = 0

    End Sub

    Private Sub printDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' FormatRange returns the index of the first character that did not fit on this page. The
        ' next page starts from there, until the whole text is printed.
        m_nFirstCharOnPage = Me.myRichTextBoxEx.FormatRange(False, e, m_nFirstCharOnPage, Me.myRichTextBoxEx.TextLength)
        If (m_nFirstCharOnPage < Me.myRichTextBoxEx.TextLength) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    Private Sub printDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Runs once after the last page, to close out the FormatRange calls made during printing.
        Me.myRichTextBoxEx.FormatRangeDone()
    End Sub
    'fim da parte do código para para impressão em modo texto
    Private Sub frmImpLaudos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Enter moves to the next field instead of beeping.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            'Cancel the Beep produced by SendKeys.
            e.Handled = True
            'Send a {TAB} character back to the application,
            'moving to the next field.
            SendKeys.Send("{TAB}")
        End If

        ' The apostrophe (character 39) is swallowed and replaced by an End key press.
        If e.KeyChar = Convert.ToChar(39) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If

    End Sub

    Private Sub frmImpLaudos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' vextensao is set only for the XPS writer. Otherwise it is left empty.
        If vDriverPdf = "Microsoft XPS Document Writer" Then vextensao = ".xps"

        modJalnenex.ConfigForm(Me)

        txtresultadofolha.Text = ""
        txtresultadofolha.Rtf = ""
        vNomeArquivoPDFImpressao = ""

        ' The printer prompt choice is read once at load, before the automatic print.
        vSolicitaImpressora = chkSolicitaImpressora.Checked
        checaPastaExportacao()
        ' vPastaArquivoPDF must be set before checaPastaConvenio builds the export path from it.
        vPastaArquivoPDF = modJalnenex.retornaPastaReferenciaAtual
        ' Loading the screen produces, sends and stores the results at once, and btnImprimir_Click
        ' closes the form when it finishes.
        btnImprimir_Click(sender, e)

        vultimaLinhaGrafico = 0


    End Sub

    Private Sub checaPastaExportacao()
        If Not Directory.Exists(vPastaexportacao) Then
            Try
                Directory.CreateDirectory(vPastaexportacao)
            Catch ex As Exception
                MsgBox("Erro durante a tentativa de criação da pasta " & vPastaexportacao & _
                       ". Cheque se você possui permissão sobre a mesma", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End Try

        End If
    End Sub

    Private Function checaPastaConvenio(pConvenio As String) As String
        checaPastaConvenio = ""
        If Not Directory.Exists(vPastaexportacao & vPastaArquivoPDF & "\" & pConvenio) Then
            Try
                Directory.CreateDirectory(vPastaexportacao & vPastaArquivoPDF & "\" & pConvenio)
            Catch ex As Exception
                MsgBox("Erro durante a tentativa de criação da pasta para exportação dos arquivos de resultado: " &
                       vPastaexportacao & vPastaArquivoPDF & "\" & pConvenio & _
                       ". Cheque se você possui permissão sobre a mesma",
                       MsgBoxStyle.Information, "Retorna pasta arquivos PDF")
            End Try
        End If
    End Function

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Function enviaResultadoFTP(pArquivo As String, vMostrarMsg As Boolean, pIdpedidoexamelaudo As Integer, pTipo As Integer) As Boolean
        'Combinação da função de envio para o FTP e gravação no banco de dados
        Dim vRet As Boolean = True
        ' An empty path means no document was produced, so nothing is sent.
        If pArquivo = "" Then
            enviaResultadoFTP = False
            Exit Function
        End If
        If chkInternet.Checked Then
            ' The wait gives the file writer time to release the file before it is read.
            System.Threading.Thread.Sleep(1500) 'intervalo para evitar exceção :System.IO.IOException: O processo não pode acessar o arquivo, pois ele está sendo usado por outro processo
            Try
                If File.Exists(pArquivo) Then
                    vRet = EnviarArquivoFTP(vCaminhoFPT, vNomeArquivoPDFImpressao, vusuarioftp, vsenhaftp, vMostrarMsg)

                    ' The result of fetching the file back replaces the upload result, so the
                    ' function only succeeds if both steps work.
                    If vConfirmacaoftp Then
                        'verifica nas propriedades de compilação se é para verificar se o arquivo foi liberado pela equipe
                        vRet = BuscarArquivoFTP(vCaminhoFPT, vNomeArquivoPDFImpressao, vusuarioftp, vsenhaftp, vMostrarMsg)
                    End If

                End If
            Catch ex As Exception
                ' This popup closes by itself after 5 seconds, so an unattended run is not
                ' blocked.
                CreateObject("WScript.Shell").Popup("Erro enviando resultado para internet" & Chr(13) &
                                                    "Erro: " & ex.Message, 5, Me.Text)
                vRet = False
            End Try

            enviaResultadoFTP = vRet
        Else
            'aqui não envia o resultado para via web
        End If
    End Function

    Private Function enviaResultadoWEB(pArquivo As String, vMostrarMsg As Boolean, pIdpedidoexamelaudo As Integer, pTipo As Integer) As Integer
        'antes esta aqui era a enviaResultadoFTP
        'Combinação da função de envio para o FTP e gravação no banco de dados
        Dim vRet As Integer = 0
        If pArquivo = "" Then
            enviaResultadoWEB = 0
            Exit Function
        End If
        If chkInternet.Checked Then
            ' The wait gives the file writer time to release the file before it is read.
            System.Threading.Thread.Sleep(1400) 'intervalo para evitar exceção :System.IO.IOException: O processo não pode acessar o arquivo, pois ele está sendo usado por outro processo
            Try
                If File.Exists(pArquivo) Then
                    Dim dados As New clsDados
                    ' Returns 0 on failure, and the Catch below also sets 0.
                    vRet = dados.gravaBlobResultado(0, pIdpedidoexamelaudo, pTipo, vNomeArquivoPDFImpressao)

                    If vConfirmacaoftp Then
                        'verifica nas propriedades de compilação se é para verificar se o arquivo foi liberado pela equipe

                    End If

                End If
            Catch ex As Exception
                CreateObject("WScript.Shell").Popup("Erro gravando resultado na internet" & Chr(13) &
                                                    "Erro: " & ex.Message, 5, Me.Text)
                vRet = 0
            End Try

            enviaResultadoWEB = vRet
        Else
            'aqui não envia o resultado para via web
        End If
    End Function


    Private Sub enviaResultadoEmail(pArquivo1 As String, pArquivo2 As String, pArquivo3 As String)
        ' Returns early only when all three documents are missing. One existing file is enough to
        ' try sending.
        If pArquivo1 = "" And pArquivo2 = "" And pArquivo3 = "" Then Exit Sub
        If chkEmail.Checked Then
            System.Threading.Thread.Sleep(1500) 'intervalo de 1,5 segundos antes do envio
            ' Paths that don't exist are passed on as empty, so enviaEmail gets only the files
            ' that were really produced.
            If Not File.Exists(pArquivo1) Then pArquivo1 = ""
            If Not File.Exists(pArquivo2) Then pArquivo2 = ""
            If Not File.Exists(pArquivo3) Then pArquivo3 = ""

            Try
                enviaEmail(pArquivo1, pArquivo2, pArquivo3)
            Catch ex As Exception
                MsgBox("Erro enviando resultado por email" & Chr(13) & _
                       "Erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try
        End If
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        If IsNumeric(lblidpedido.Text) = False Then Exit Sub

        ' Clears the previous run's file names and protocol. The merge below only runs if
        ' vProtocoloLM becomes positive during the three print steps.
        vNomeArquivo1 = ""
        vNomeArquivo2 = ""
        vNomeArquivo3 = ""
        vhashStrG = ""
        vProtocoloLM = 0

        Dim vMostrarMsg As Boolean = True
        ' Messages are suppressed only when web sending and "don't show messages" are both
        ' checked.
        If chkInternet.Checked And chkNaoMostrarMsg.Checked Then vMostrarMsg = False

        vNomeArquivoPDF = ""
        vNomeArquivoPDFImpressao = ""
        ' The stamp is year, month and day plus the short time without colons. For 4 Sep 2018 at
        ' "09:10" it is "201809040910". It is rebuilt before each of the three documents, so their
        ' stamps can differ if the minute changes.
        vhashStrG = Year(Date.Today).ToString("0000") & Month(DateTime.Today).ToString("00") & Date.Today.Day.ToString("00") & _
                    Replace(TimeOfDay.ToShortTimeString, ":", "")
        ImprimeLeiaute(vMostrarMsg)


        ' Each print step leaves the path of the file it wrote in vNomeArquivoPDFImpressao. It
        ' must be copied here before the next step clears it.
        vNomeArquivo1 = vNomeArquivoPDFImpressao


        vNomeArquivoPDF = ""
        vNomeArquivoPDFImpressao = ""
        vhashStrG = Year(Date.Today).ToString("0000") & Month(DateTime.Today).ToString("00") & Date.Today.Day.ToString("00") & _
                    Replace(TimeOfDay.ToShortTimeString, ":", "")
        ImprimeGenerico(vMostrarMsg)

        vNomeArquivo2 = vNomeArquivoPDFImpressao

        vNomeArquivoPDF = ""
        vNomeArquivoPDFImpressao = ""
        vhashStrG = Year(Date.Today).ToString("0000") & Month(DateTime.Today).ToString("00") & Date.Today.Day.ToString("00") & _
                  Replace(TimeOfDay.ToShortTimeString, ":", "")
        ImprimeFolha(vMostrarMsg)

        vNomeArquivo3 = vNomeArquivoPDFImpressao


        enviaResultadoEmail(vNomeArquivo1, vNomeArquivo2, vNomeArquivo3)

        If vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2 Then 'GRAVANDO NO BANCO DE DADOS da LaborMemória
            If vProtocoloLM > 0 Then
                System.Threading.Thread.Sleep(2000) 'intervalo de 2 segundos antes do envio para LaborMemória
                Dim lista As New List(Of String)
                ' The files are merged in this order: layout, generic, sheet.
                lista.Add(vNomeArquivo1)
                lista.Add(vNomeArquivo2)
                lista.Add(vNomeArquivo3)
                MesclarPDFsEGravarNoBancoDeDados(lista, vProtocoloLM)
            End If
        End If

        ' Deletion has to come after the email and the database merge, because both of them read
        ' these files. All three deletes share one Try, so if one throws, the later ones are
        ' skipped and the error is dropped.
        If Not chkArquivar.Checked Then
            System.Threading.Thread.Sleep(1000) 'intervalo de 1 segundos antes da exclusão dos arquivos de resultado
            Try
                If File.Exists(vNomeArquivo1) Then
                    File.Delete(vNomeArquivo1)
                End If
                If File.Exists(vNomeArquivo2) Then
                    File.Delete(vNomeArquivo2)
                End If
                If File.Exists(vNomeArquivo3) Then
                    File.Delete(vNomeArquivo3)
                End If
            Catch ex As Exception
                'Erro ao tentar excluir algum dos arquivos
            End Try
        End If

        If vHabilitarXML Then
        End If

        Me.Close()
    End Sub


End Class
