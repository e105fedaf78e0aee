Imports System.IO
Imports System.Net

Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the signature block of order pidpedido: name, registration and optionally CNS for each
    ''' signer, at most three side by side. Signers come from the order's signature records, each
    ''' with its stored image. When the order has none, it falls back to active staff flagged
    ''' biomedicofarmaceutico = -1 and prints text only.
    ''' </summary>
    Private Function imprimeRts(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, _
    ByVal linhaAtual As Integer, _
    ByVal posicaoDaLinha As Integer, _
    ByVal posicaoLinhaCab As Integer, _
    ByVal larguraFonteNormal As Single, _
    ByVal vNomeUsuarioLiberacao As String, _
    ByVal vRegistroUsuarioLiberacao As String, _
    ByVal coluna As Integer, ByVal margemesq As Single, _
    ByVal fontepequena As Font, _
    ByVal pidpedido As Integer, _
    Optional pCns As String = "") As Integer
        Dim somalinha As Integer = 0
        Dim somacoluna As Integer = 0
        ' Image height and width start at 130. The signature branch replaces them, and the
        ' offsets, with values from each employee record.
        Dim alturaass As Integer = 130
        Dim larguraass As Integer = 130

        'imprimir assinaturas....
        linhaAtual = linhaAtual + 1
        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 50
        ' A fourth signer wraps to a new row, so only the first three column positions are
        ' reached.
        Dim maximoAssinaturasHorizontal As Integer = 3
        Dim contaAssinaturaNaLinha As Integer = 0
        Dim pedidosexameslaudosass As New Jalnenex.clnPedidoexameslaudosass()
        Dim dsPedidosexameslaudosass As New System.Data.DataSet

        ' Signature records stored for order pidpedido. An empty result selects the staff list
        ' branch below.
        dsPedidosexameslaudosass = pedidosexameslaudosass.PesquisarAssinaturas("pedidos.idpedido", "=", pidpedido, "")
        Dim Funcionarios As New Jalnenex.clnFuncionarios()
        Dim dsFuncionarios As System.Data.DataSet
        If dsPedidosexameslaudosass.Tables(0).Rows.Count = 0 Then
            '---------
            dsFuncionarios = Funcionarios.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")
            ' Cleared so the first signer is compared against an empty name instead of the value
            ' the caller passed in.
            vNomeUsuarioLiberacao = ""
            For l As Integer = 0 To dsFuncionarios.Tables(0).Rows.Count - 1

                'imprime assinatura se a mesma estinver ativa....
                If dsFuncionarios.Tables(0).Rows(l).Item("status") = 0 Then
                    Funcionarios.cns = "" 'Buscar keeps the previous signer's CNS when this one has none
                    Funcionarios.Buscar("idfuncionario", dsFuncionarios.Tables(0).Rows(l).Item("idfuncionario"))
                    ' When the lookup does not return exactly one row, a popup shows for five
                    ' seconds and the signer is skipped.
                    If Funcionarios.NumRegistros = 1 Then
                        ' Compares only with the last name drawn, so a signer repeated in adjacent
                        ' rows is drawn once and takes no extra column.
                        If vNomeUsuarioLiberacao <> Funcionarios.nome Then

                            vNomeUsuarioLiberacao = Funcionarios.nome
                            vRegistroUsuarioLiberacao = Funcionarios.registrocompleto
                            ' pCns keeps the caller's value, or the last non-DBNull CNS, when this
                            ' employee's CNS is DBNull.
                            If Not IsDBNull(Funcionarios.cns) Then pCns = Funcionarios.cns

                            contaAssinaturaNaLinha += 1
                            ' On the fourth signer the row moves five lines down, now with a
                            ' 20-unit offset instead of 50, and the count restarts at the first
                            ' column.
                            If contaAssinaturaNaLinha = (maximoAssinaturasHorizontal + 1) Then
                                linhaAtual = linhaAtual + 5
                                posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 20
                                contaAssinaturaNaLinha = 1
                            End If
                            'Imprime assinatura e nome do medico 
                            If contaAssinaturaNaLinha = 1 Then
                                coluna = margemesq
                            ElseIf contaAssinaturaNaLinha = 2 Then
                                coluna = margemesq + 180
                                coluna += 50
                            ElseIf contaAssinaturaNaLinha = 3 Then
                                coluna = margemesq + 360
                                coluna += 100
                            ElseIf contaAssinaturaNaLinha = 4 Then
                                coluna = margemesq + 600
                                coluna += 150
                            ElseIf contaAssinaturaNaLinha = 5 Then
                                coluna = margemesq + 900
                                coluna += 200
                            End If
                            ' The name sits 30 units below the block line, the registration at 40
                            ' and the CNS at 50.
                            Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 30, New StringFormat)
                            Relatorio.Graphics.DrawString(vRegistroUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 40, New StringFormat)

                            ' The CNS line prints only when the form-level vImprimirCNS is set and
                            ' a CNS value is known.
                            If vImprimirCNS Then
                                If pCns <> "" Then
                                    Relatorio.Graphics.DrawString("CNS: " & pCns, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 50, New StringFormat)
                                End If
                            End If
                        End If
                    Else
                        Dim wsh As Object
                        wsh = CreateObject("WScript.Shell")
                        wsh.Popup("Erro: O empregado que assinou teve o registro excluído do sistema!", 5, Me.Text)
                    End If
                End If
            Next
        Else
            vNomeUsuarioLiberacao = ""
            For l As Integer = 0 To dsPedidosexameslaudosass.Tables(0).Rows.Count - 1
                'imprime assinatura se ela nao for nula e se tiver um funcionario
                If Not IsDBNull(dsPedidosexameslaudosass.Tables(0).Rows(l).Item("assinatura")) And dsPedidosexameslaudosass.Tables(0).Rows(l).Item("idfuncionario").ToString <> "" Then
                    Funcionarios.cns = "" 'Buscar keeps the previous signer's CNS when this one has none
                    Funcionarios.Buscar("idfuncionario", dsPedidosexameslaudosass.Tables(0).Rows(l).Item("idfuncionario"))
                    If Funcionarios.NumRegistros = 1 Then
                        If vNomeUsuarioLiberacao <> Funcionarios.nome Then
                            vNomeUsuarioLiberacao = Funcionarios.nome
                            vRegistroUsuarioLiberacao = Funcionarios.registrocompleto
                            If Not IsDBNull(Funcionarios.cns) Then pCns = Funcionarios.cns

                            contaAssinaturaNaLinha += 1
                            If contaAssinaturaNaLinha = (maximoAssinaturasHorizontal + 1) Then
                                linhaAtual = linhaAtual + 5
                                posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 20
                                contaAssinaturaNaLinha = 1
                            End If

                            ' Per-employee offsets shift the image from its default spot, and the
                            ' size replaces the 130 by 130 default.
                            somalinha = Funcionarios.somalinhaass
                            somacoluna = Funcionarios.somacolunaass
                            alturaass = Funcionarios.alturaass
                            larguraass = Funcionarios.larguraass

                            'Imprime assinatura e nome do medico 
                            If contaAssinaturaNaLinha = 1 Then
                                coluna = margemesq
                            ElseIf contaAssinaturaNaLinha = 2 Then
                                coluna = margemesq + 170
                            ElseIf contaAssinaturaNaLinha = 3 Then
                                coluna = margemesq + 303
                                coluna += 25
                            ElseIf contaAssinaturaNaLinha = 4 Then
                                coluna = margemesq + 444
                                coluna += 45
                            End If
                            Dim oPedidosexameslaudosass As New Jalnenex.clnPedidoexameslaudosass()
                            oPedidosexameslaudosass.Buscar("idpedidosexameslaudosass", dsPedidosexameslaudosass.Tables(0).Rows(l).Item("idpedidosexameslaudosass"))
                            ' The blob is read only when the record names a signature file.
                            ' Otherwise only the name, registration and CNS are drawn.
                            If oPedidosexameslaudosass.arquivoassinatura <> "" Then
                                Dim objDadosAssinatura As New Jalnenex.clsDados
                                Dim memoryStreamAssinatura As IO.MemoryStream = Nothing

                                ' Reads the assinatura column of this record as a stream. Nothing
                                ' means no image, and the text below still prints.
                                memoryStreamAssinatura = objDadosAssinatura.retornaBlobDeArquivoMyEmStream("tbpedidoexameslaudosass", "idpedidosexameslaudosass", _
                                                                                               dsPedidosexameslaudosass.Tables(0).Rows(l).Item("idpedidosexameslaudosass"), _
                                                                                               "assinatura", "")

                                If Not memoryStreamAssinatura Is Nothing Then
                                    Using memoryStreamAssinatura
                                    Using imgAssinatura As Image = Image.FromStream(memoryStreamAssinatura), pic1 As New Bitmap(imgAssinatura)
                                    Dim pixel As System.Drawing.Color
                                    ' The color at pixel (1,1) is taken as the background and made
                                    ' transparent, so the signature overlays the page without a
                                    ' filled box.
                                    pixel = pic1.GetPixel(1, 1)
                                    pic1.MakeTransparent(pixel)
                                    Relatorio.Graphics.DrawImage(pic1, coluna + 5 + somacoluna, posicaoDaLinha - 30 + somalinha, larguraass, alturaass)
                                    End Using
                                    End Using

                                End If
                            End If


                            Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 30, New StringFormat)
                            Relatorio.Graphics.DrawString(vRegistroUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 40, New StringFormat)

                            If vImprimirCNS Then
                                If pCns <> "" Then
                                    Relatorio.Graphics.DrawString("CNS: " & pCns, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 50, New StringFormat)
                                End If
                            End If

                        End If
                    Else
                        Dim wsh As Object
                        wsh = CreateObject("WScript.Shell")
                        wsh.Popup("Erro: O empregado que assinou teve o registro excluído do sistema!", 5, Me.Text)
                    End If
                End If

            Next
        End If

        linhaAtual = linhaAtual + 1
        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 30
        linhaAtual = linhaAtual + 2
        posicaoDaLinha = posicaoDaLinha + 20


        '-------
        dsFuncionarios = Nothing
        Funcionarios = Nothing
        '-------


    End Function


    ''' <summary>
    ''' Prints names and registrations of active staff flagged biomedicofarmaceutico = -1 side by
    ''' side on one line. It prints no images or CNS and at most four names.
    ''' </summary>
    Private Function imprimeRtsAgrupadosOriginal01042021(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, _
    ByVal linhaAtual As Integer, _
    ByVal posicaoDaLinha As Integer, _
    ByVal posicaoLinhaCab As Integer, _
    ByVal larguraFonteNormal As Single, _
    ByVal vNomeUsuarioLiberacao As String, _
    ByVal vRegistroUsuarioLiberacao As String, _
    ByVal coluna As Integer, ByVal margemesq As Single, _
    ByVal fontepequena As Font) As Integer

        'imprimir assinaturas....
        linhaAtual = linhaAtual + 1
        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 50
        Dim Funcionarios As New Jalnenex.clnFuncionarios()
        Dim dsFuncionarios As System.Data.DataSet
        '---------
        dsFuncionarios = Funcionarios.Pesquisar("biomedicofarmaceutico", "=", "-1", "System.Integer")
        Dim vColunaAss As Integer = 0

        For l As Integer = 0 To dsFuncionarios.Tables(0).Rows.Count - 1

            'imprime assinatura se a mesma estinver ativa....
            If dsFuncionarios.Tables(0).Rows(l).Item("status") = 0 Then
                Funcionarios.Buscar("idfuncionario", dsFuncionarios.Tables(0).Rows(l).Item("idfuncionario"))
                vNomeUsuarioLiberacao = Funcionarios.nome
                vRegistroUsuarioLiberacao = Funcionarios.registrocompleto
                'Imprime assinatura e nome do medico 
                If vColunaAss = 0 Then
                    coluna = margemesq
                ElseIf vColunaAss = 1 Then
                    coluna = margemesq + 160
                ElseIf vColunaAss = 2 Then
                    coluna = margemesq + 303
                    coluna += 15
                ElseIf vColunaAss = 3 Then
                    coluna = margemesq + 444
                    coluna += 25
                Else
                    Exit For       'imprime apenas 4 nomes....
                End If
                vColunaAss += 1
                linhaAtual = linhaAtual + 1
                Relatorio.Graphics.DrawString(vNomeUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 30, New StringFormat)
                Relatorio.Graphics.DrawString(vRegistroUsuarioLiberacao, fontepequena, Brushes.Black, coluna, posicaoDaLinha + 40, New StringFormat)
            End If
        Next

        ' The position after the loop counts one line per printed name, even though the names
        ' share a single line.
        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * larguraFonteNormal) + 30
        linhaAtual = linhaAtual + 2
        posicaoDaLinha = posicaoDaLinha + 20
        '-------
        dsFuncionarios = Nothing
        Funcionarios = Nothing
        '-------


    End Function


    ''' <summary>
    ''' Loads the order's exam rows into the form-level dspedidosexames, stores their count in
    ''' qtdRegPedido and sets checkPrint back to 0.
    ''' </summary>
    Private Sub Begin_Print(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        Dim clnpxe As New clnPedidosexames
        dspedidosexames = clnpxe.Pesquisar("idpedido", "=", Me.lblidpedido.Text, "System.Integer")
        qtdRegPedido = dspedidosexames.Tables(0).Rows.Count
        checkPrint = 0

    End Sub

    ''' <summary>
    ''' Drops the form-level dsPrint when pdoc finishes a job, so its data does not carry into the
    ''' next job.
    ''' </summary>
    Private Sub pd_EndPrint(sender As Object, e As Printing.PrintEventArgs) Handles pdoc.EndPrint
        dsPrint = Nothing
    End Sub

    Private Sub dlgVisualiza_Click(sender As Object, e As EventArgs) Handles dlgVisualiza.Click

    End Sub

    ''' <summary>
    ''' Downloads an FTP file as text and saves it in dirLocal with ".txt" added to its name, e.g.
    ''' dados.csv becomes dados.csv.txt. An existing file is overwritten, and errors are not caught
    ''' here.
    ''' </summary>
    Private Sub descarregarArquivoFTP(arquivoFTP As String, usuario As String, senha As String, dirLocal As String)

        Dim request As FtpWebRequest
        request = FtpWebRequest.Create(arquivoFTP)
        Dim credentials As System.Net.NetworkCredential = New System.Net.NetworkCredential(usuario, senha)

        request.Credentials = credentials
        request.Method = WebRequestMethods.Ftp.DownloadFile

        Using response As WebResponse = request.GetResponse(), stream As New System.IO.StreamReader(response.GetResponseStream())
        ' The whole file is read into one string in memory before anything is written.
        Dim content As String = stream.ReadToEnd

        Dim caminho As String = Path.Combine(dirLocal, Path.GetFileName(arquivoFTP) & ".txt")
        Dim writer As New System.IO.StreamWriter(caminho, False, System.Text.Encoding.Default) 'System.Text.Encoding.Default for ANSI files, System.Text.Encoding.UTF8 for UTF8 or other depending on the file 

        writer.Write(content)
        writer.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Uploads pArquivoPDF as pNomeArquivoNoDestino into the server's year and month folder and
    ''' returns whether it worked. With vMostrarMsg False it tries up to four times. With it True,
    ''' the first failure shows a five-second popup and returns False.
    ''' </summary>
    Public Function EnviarArquivoFTP(ByVal pNomeArquivoNoDestino As String, ByVal pArquivoPDF As String, ByVal pUsuario As String, ByVal pSenha As String, Optional ByVal vMostrarMsg As Boolean = True) As Boolean

        Dim Sucesso As Boolean = True
        Dim tentativaenvio As Integer = 0

        ' tentativaenvio runs from 0 to 3. A success leaves through Exit Do, and a failure jumps
        ' to WaitFTPenvio to count the attempt and loop.
        Do While tentativaenvio <= 3
            ' Reset each attempt so a failure in an earlier pass does not mark a later successful
            ' upload as failed.
            Sucesso = True
            'Se Sucesso = true significa que enviou com sucesso o arquivo. Caso contrário não será enviado e será repetido na próxima execução, até que retorne sucesso na transferência
            Try
                Dim ftpserver As String = vftpserver
                Dim EnderecoSite As String = vNomeWebSiteResultados & vPastaArquivosServidor & "/" & Year(Date.Today) & "/" & Month(Date.Today).ToString("00") & pArquivoPDF.Replace(Environ("TEMP"), "").Replace("\", "/")
                ' The folder URL is server, root path, results folder, year, then the two-digit
                ' month (3 becomes "03"). The upload goes into the current month's folder.
                Dim ftpfolder As String = "ftp://" & ftpserver & vCaminhoRaizFTP & vPastaArquivosServidor & "/" & Year(Date.Today) & "/" & Month(Date.Today).ToString("00")
                Dim Dir As Net.FtpWebRequest
                Dim DirRet As Net.FtpWebRequest
                Try
                    Dir = CType(Net.FtpWebRequest.Create(ftpfolder), Net.FtpWebRequest)
                Catch ex As Exception
                    Sucesso = False
                End Try

                Dim NomeArquivoDestinoNoServidor As String = ftpfolder & "/" & pNomeArquivoNoDestino

                DirRet = CType(Net.FtpWebRequest.Create(NomeArquivoDestinoNoServidor), Net.FtpWebRequest)
                DirRet.Credentials = New Net.NetworkCredential(pUsuario, pSenha)
                DirRet.KeepAlive = True
                ' Binary mode sends the file bytes unchanged. The 600000 ms timeout allows ten
                ' minutes per request.
                DirRet.UseBinary = True
                DirRet.Method = Net.WebRequestMethods.Ftp.UploadFile
                DirRet.Timeout = 600000

                Using fs As System.IO.FileStream = System.IO.File.OpenRead(pArquivoPDF) 'abre o arquivo
                ' The whole file is read into one array sized from its length. An empty file gives
                ' an empty array.
                Dim buffer(CInt(fs.Length - 1)) As Byte
                fs.Read(buffer, 0, buffer.Length)
                Dim length As Long = fs.Length
                fs.Close()
                Using rs As System.IO.Stream = DirRet.GetRequestStream()
                rs.Write(buffer, 0, buffer.Length)
                rs.Close()
                End Using
                End Using
                ' GetResponse completes the transfer. An FTP error status raises an exception here
                ' and counts as a failed attempt.
                Using vResposta As Net.FtpWebResponse = CType(DirRet.GetResponse(), Net.FtpWebResponse)
                End Using

            Catch ex As Exception
                Sucesso = False
                If vMostrarMsg Then
                    Dim wsh As Object
                    wsh = CreateObject("WScript.Shell")
                    wsh.Popup("Tentativa " & tentativaenvio.ToString & "/4 - Não foi possível enviar os arquivos com resultados para internet. " & Chr(13) & ex.Message & Chr(13) & "Tente novamente em instantes!", 5, Me.Text)
                    Return Sucesso
                End If
                GoTo WaitFTPenvio
            End Try
            Exit Do  'se fez esta linha de codigo, significa que saiu da rotina de envio de arquivos com um status e neste caso nao vai tentar novamente....
WaitFTPenvio:
            tentativaenvio += 1
        Loop

        Return Sucesso

    End Function

    ''' <summary>
    ''' Downloads pNomeArquivoNoServidor from the same year and month folder and saves it beside
    ''' pNomeArquivoLocal under a "-retorno" name. It makes up to three attempts and returns True
    ''' only when the saved file exists.
    ''' </summary>
    Public Function BuscarArquivoFTP(ByVal pNomeArquivoNoServidor As String, ByVal pNomeArquivoLocal As String, ByVal pUsuario As String, ByVal pSenha As String, Optional ByVal vMostrarMsg As Boolean = True) As Boolean
        Dim Sucesso As Boolean = False
        Dim tentativadownload As Integer = 0

        ' tentativadownload runs from 0 to 2. Success leaves through Exit Do, and failures go to
        ' WaitFTPDownload until the last attempt.
        Do While tentativadownload <= 2
            'Se Sucesso = true significa que enviou com sucesso o arquivo. Caso contrário não será enviado e será repetido na próxima execução, até que retorne sucesso na transferência
            Try
                Dim ftpserver As String = vftpserver
                Dim EnderecoSite As String = vNomeWebSiteResultados & vPastaArquivosServidor & "/" & Year(Date.Today) & "/" & Month(Date.Today).ToString("00") & pNomeArquivoLocal.Replace(Environ("TEMP"), "").Replace("\", "/")
                Dim ftpfolder As String = "ftp://" & ftpserver & vCaminhoRaizFTP & vPastaArquivosServidor & "/" & Year(Date.Today) & "/" & Month(Date.Today).ToString("00")
                Dim NomeArquivoDestinoNoServidor As String = ftpfolder & "/" & pNomeArquivoNoServidor
                Dim nomeArquivoDestLocal As String = "c:\temp\xxxxxlab.lab"
                Try

                    Dim request As FtpWebRequest
                    request = FtpWebRequest.Create(NomeArquivoDestinoNoServidor)
                    request.Method = WebRequestMethods.Ftp.DownloadFile
                    request.Credentials = New System.Net.NetworkCredential(pUsuario, pSenha)

                    Using response As FtpWebResponse = request.GetResponse(), data As System.IO.Stream = response.GetResponseStream()

                    Using stream = New System.IO.MemoryStream()
                        ' The response is copied into memory first, so the local file is written
                        ' in a single call.
                        data.CopyTo(stream)
                        Dim contents = stream.ToArray()

                        ' "laudo.pdf" becomes "laudo-retorno.pdf". A name without ".pdf" keeps its
                        ' name and overwrites the local file.
                        nomeArquivoDestLocal = pNomeArquivoLocal.Replace(".pdf", "-retorno.pdf")
                        System.IO.File.WriteAllBytes(nomeArquivoDestLocal, contents)
                    End Using
                    response.Close()
                    End Using

                Catch ex As Exception
                    Sucesso = False
                    ' Rethrown so the outer handler shows the attempt number and decides whether
                    ' to retry.
                    Throw
                End Try
                ' Success is judged by the file being present on disk after the write.
                If Not System.IO.File.Exists(nomeArquivoDestLocal) Then
                    Sucesso = False
                Else
                    Sucesso = True
                End If
            Catch ex As Exception
                Sucesso = False
                ' Unlike the upload, a shown message does not stop the retries. Attempts 0 and 1
                ' loop again, and attempt 2 returns False.
                If vMostrarMsg Then
                    Dim wsh As Object
                    wsh = CreateObject("WScript.Shell")
                    wsh.Popup("Tentativa " & tentativadownload.ToString & "/3 - Não foi possível baixar o(s) arquivo(s) com resultados da internet. " & Chr(13) & ex.Message & Chr(13) & "Nova tentativa em instantes...", 5, Me.Text)
                End If

                If tentativadownload >= 2 Then
                    Return Sucesso
                End If
                GoTo WaitFTPDownload
            End Try
            Exit Do  'se fez esta linha de codigo, significa que saiu da rotina de envio de arquivos com um status e neste caso nao vai tentar novamente....
WaitFTPDownload:
            tentativadownload += 1
        Loop

        Return Sucesso
    End Function

    ''' <summary>
    ''' Inserts a row into the results portal table for a sent file: lab, order, client, dates,
    ''' time, user, access key, name, age and FTP path. Nothing is written unless lblidclienteint is
    ''' numeric and lblidpedido parses as an Integer.
    ''' </summary>
    Private Sub gravadadosEnvioArquivo(ByVal pCaminhoArquivoFtp As String)
        ' The shared connection string is saved so it can be put back after this insert.
        Dim strConexaoLocal As String = strConexao
        If Not IsNumeric(lblidclienteint.Text) Then Exit Sub
        Dim vIdPedido As Integer
        If Not Integer.TryParse(Me.lblidpedido.Text, vIdPedido) Then Exit Sub
        Dim obj As New clsDados
        Dim vNomeCliente As String = lblidcliente.Text
        Dim vIdadeStr As String = lblidadestr.Text
        Dim vDataPedido As String = lbldatapedido.Text
        Try
            ' The shared strConexao points at the portal database only for this insert. It is set
            ' back to the saved value afterwards, on success and on failure.
            strConexao = "server=db.portalresultados.example;User Id=usuportal;password=" & modJalnenex.UnEncryptStr("SENHA_CRIPTOGRAFADA_AQUI", "CAT") & ";Persist Security Info=True;database=portalresultados;port=3306"

            Dim sqltab As New System.Text.StringBuilder
            Dim dsFunilAtend As New System.Data.DataSet
            sqltab.Append("insert into portalresultados.tbjalnenex_resultados ( ")
            sqltab.Append("idlaboratorio, ")
            sqltab.Append("laboratorio, ")
            sqltab.Append("idpedido, ")
            sqltab.Append("idclciente, ")
            sqltab.Append("datapedido, ")
            sqltab.Append("dataenvio, ")
            sqltab.Append("horarioenvio, ")
            sqltab.Append("usuario, ")
            sqltab.Append("chaveacesso, ")
            sqltab.Append("nomecliente, ")
            sqltab.Append("idade, ")
            sqltab.Append("arquivo ")
            sqltab.Append(") values ( ")
            sqltab.Append(vidLaboratorio & ",")
            ' Text values are escaped by doubling backslashes and single quotes before they go
            ' into the SQL, e.g. d'água becomes d''água.
            sqltab.Append(" '" & Replace(Replace(vNomeRazao, "\", "\\"), "'", "''") & "',")
            sqltab.Append(" " & vIdPedido.ToString & ",")
            sqltab.Append(" " & CInt(Me.lblidclienteint.Text).ToString & ",")
            ' Both dates go through FormatoDataSql: the order date from lbldatapedido and the send
            ' date from today.
            sqltab.Append(" " & modJalnenex.FormatoDataSql(vDataPedido) & ",")
            sqltab.Append(" " & modJalnenex.FormatoDataSql(Date.Today.ToShortDateString) & ",")
            ' The time of day is cut to its first eight characters, hh:mm:ss.
            sqltab.Append(" '" & Mid(Date.Now.TimeOfDay.ToString, 1, 8) & "',")
            sqltab.Append(" '" & Replace(Replace(vUsuario, "\", "\\"), "'", "''") & "',")
            ' The access key is the client id padded with zeros, e.g. 42 gives "0000042".
            sqltab.Append(" '" & CInt(Me.lblidclienteint.Text).ToString("0000000") & "',") '7 digitos
            sqltab.Append(" '" & Replace(Replace(vNomeCliente, "\", "\\"), "'", "''") & "',")
            sqltab.Append(" '" & Replace(Replace(vIdadeStr, "\", "\\"), "'", "''") & "',")
            sqltab.Append(" '" & Replace(Replace(pCaminhoArquivoFtp, "\", "\\"), "'", "''") & "'")
            sqltab.Append("); ")

            Dim strsqltab As String = sqltab.ToString
            ' The statement runs through clsDados, which uses the portal connection set above.
            obj.ExecutarComando(strsqltab)
            dsFunilAtend.Dispose()
        Catch ex As Exception
            strConexao = strConexaoLocal
        End Try
        strConexao = strConexaoLocal
    End Sub

    Private Sub frmImpLaudos_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

End Class
