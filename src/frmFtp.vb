' Moves files between this machine and an FTP server. One routine downloads a remote file as text
' and writes it to a local folder with ".txt" appended to its name. The other uploads a local
' file's raw bytes to a path on the server named by vftpserver, using the given credentials.
Imports System.Text
Imports System.Net
Imports System.Net.FtpWebRequest
Imports System.IO
Imports System.Net.NetworkCredential

Public Class frmFtp
	Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
		Me.Close()
	End Sub

	Private Sub frmFtp_Load(sender As Object, e As EventArgs) Handles MyBase.Load

	End Sub
	Private Sub descarregarArquivoFTP(arquivoFTP As String, usuario As String, senha As String, dirLocal As String)
		Dim FTP As FtpWebRequest = WebRequest.Create(arquivoFTP)
		Dim credenciais As Net.NetworkCredential
		credenciais = New Net.NetworkCredential(usuario, senha)
		FTP.Credentials = credenciais

		FTP.Method = "RETR"
		' The whole response is read as text, so this suits text files only, not binary ones.
		Dim readerFTP As New StreamReader(FTP.GetResponse.GetResponseStream())
		Dim arquivoFile As String = readerFTP.ReadToEnd()
		Dim caminhoArquivo As String = System.IO.Path.Combine(dirLocal, System.IO.Path.GetFileName(arquivoFTP) & ".txt")
		' False overwrites any existing file of the same name.
		Dim writerLocal As New StreamWriter(caminhoArquivo, False, Encoding.Default)

		writerLocal.Write(arquivoFile)

		writerLocal.Close()
		readerFTP.Close()
	End Sub

	Public Sub EnviarArquivoFTP(ByVal caminhoArquivoFtp As String, ByVal arquivo As String, ByVal pUsuario As String, ByVal pSenha As String)
		Dim vEnderecoFtp As String = vftpserver 'IP ou URL do servidor (parâmetros do sistema)
		Dim vCaminhoArquivoOrigem As String 'Caminho do arquivo a ser copiado para o host
		vCaminhoArquivoOrigem = "ftp://" & vEnderecoFtp & caminhoArquivoFtp
		Dim vRequisicao As FtpWebRequest = FtpWebRequest.Create(vCaminhoArquivoOrigem)
		vRequisicao.Credentials = New NetworkCredential(pUsuario, pSenha)
		vRequisicao.KeepAlive = True
		' Binary mode sends the bytes unchanged, with no line-ending conversion.
		vRequisicao.UseBinary = True
		vRequisicao.Method = WebRequestMethods.Ftp.UploadFile
		Dim fileContents As Byte()
		Using fileStream As FileStream = File.OpenRead(arquivo)
		' The upper bound is Length - 1, so the array holds exactly Length bytes; an empty file
		' gives an empty array.
		ReDim fileContents(fileStream.Length - 1)
		fileStream.Read(fileContents, 0, fileContents.Length)

		End Using

		Using requestStream As Stream = vRequisicao.GetRequestStream()
			requestStream.Write(fileContents, 0, fileContents.Length)
		End Using

		' Getting the response completes the upload and raises a WebException if the server
		' rejects it; the response itself is not used.
		Using vResposta As FtpWebResponse = CType(vRequisicao.GetResponse(), FtpWebResponse)
		End Using
	End Sub

End Class
