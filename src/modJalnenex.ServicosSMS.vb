Imports Microsoft.Win32
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.IO
Imports System.IO.Path
Imports System.Security.Permissions
Imports System.Net.Mail
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports System.Xml.Serialization
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports RichTextBoxPrintCtrl
Imports System.Net
Imports System.Web

Imports System.Web.Script.Serialization
Imports System.Text

Partial Module modJalnenex

    ''' <summary>
    ''' Reads the SMSLegal credit balance. It takes the user and stored password from local
    ''' parameter row 1 (usuariosms2 and senhausuariosms2), calls enviarSMSLegal in its "cr" mode
    ''' and returns the reply text unchanged. Every failure path returns "", so an empty result
    ''' looks the same as an empty reply.
    ''' </summary>
    Public Function consultarSaldoSMSVia_SMSLegal() As String

        Dim saldo As String = ""
        Dim retorno As String = ""

        ' When conectadoInternet gives False, no parameter is read and the empty saldo is returned
        ' after the message box in the Else.
        If conectadoInternet() Then
            Try
                'Busca usuario e senha cadastrado
                Dim pUsuario As String = ""
                Dim pSenha As String = ""
                Dim p As New clnParametros
                p.Buscar("idparametro", 1)
                ' The password is read only inside this block. When usuariosms2 is DBNull, both
                ' values stay "" and the check below stops before any request.
                If Not IsDBNull(p.usuariosms2) Then
                    If p.usuariosms2 <> "" Then
                        pUsuario = p.usuariosms2
                    End If
                    If p.senhausuariosms2 <> "" Then
                        ' The stored password goes through UnEncryptStr with the same "CAT" key
                        ' that UsuarioSenhaSMS uses for all three SMS accounts.
                        pSenha = UnEncryptStr(p.senhausuariosms2, "CAT")
                    End If
                End If

                ' A missing user or a missing password alone is enough to show the box and return
                ' "" without contacting the service.
                If pUsuario = "" Or pSenha = "" Then
                    MsgBox("Usuário/senha do SMSLegal não cadastrado em parâmetros!", vbExclamation, "Enviar SMS")
                    Return ""
                End If

                If conectadoInternet() Then
                    Try
                        ' In "cr" mode enviarSMSLegal posts only u and p, so the empty first and
                        ' fourth arguments are not used. That function catches its own request
                        ' errors, shows its own box and returns "", which then becomes the saldo.
                        retorno = enviarSMSLegal("", pUsuario, pSenha, "", "cr")
                        saldo = retorno
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro no acesso ao servidor do SMSBarato")
                        saldo = ""
                    End Try
                Else
                    MsgBox("Sem conexão com a internet!", vbExclamation, "Enviar SMS")
                End If
            Catch ex As Exception
                ' Only an exception whose message matches this exact Portuguese text is shown. Any
                ' other is dropped, and the function returns "".
                If ex.Message = "Impossível conectar-se ao servidor remoto" Then
                    MessageBox.Show(ex.Message, "Erro")
                End If
                saldo = ""
            End Try
        Else
            MsgBox("Sem conexão com a internet!", vbExclamation, "Enviar SMS")
        End If

        Return saldo

    End Function
    ''' <summary>
    ''' Reads the COMTELE credit balance through enviarSMSCOMTELE in its "credits" mode, with a user
    ''' name and API key fixed in code. It returns the reply text as it came, or "" on any failure
    ''' path.
    ''' </summary>
    Public Function consultarSaldoSMSVia_COMTELE() As String

        Dim saldo As String = ""
        Dim retorno As String = ""

        If conectadoInternet() Then
            Try
                Dim vUsu As String = "<COMTELE_AUTH_KEY>"
                Dim senha As String = ""

                If vUsu = "" Then
                    MsgBox("Chave API da COMTELE não cadastrada em parâmetros!", vbExclamation, "Enviar SMS")
                    Return ""
                End If

                If conectadoInternet() Then
                    Try
                        ' For "credits" only the first, fifth and sixth arguments matter. The user
                        ' name becomes the last path segment of the address, and vUsu is written
                        ' as the auth-key body.
                        retorno = enviarSMSCOMTELE("<COMTELE_USERNAME>", "", "", "", vUsu, "credits")
                        saldo = retorno
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro no acesso ao servidor da COMTELE")
                        saldo = ""
                    End Try
                Else
                    MsgBox("Sem conexão com a internet!", vbExclamation, "Enviar SMS")
                End If
            Catch ex As Exception
                If ex.Message = "Impossível conectar-se ao servidor remoto" Then
                    MessageBox.Show(ex.Message, "Erro")
                End If
                saldo = ""
            End Try
        Else
            MsgBox("Sem conexão com a internet!", vbExclamation, "Enviar SMS")
        End If

        Return saldo

    End Function
    ''' <summary>
    ''' Posts a form to My.Settings.EnderecoSMSLegal with pRetorno appended to the address, so "pv"
    ''' selects sending and "cr" the credit query. It returns the whole reply body as text, or ""
    ''' after a message box when any part of the request throws.
    ''' </summary>
    Public Function enviarSMSLegal(vto As String, u As String, p As String, msg As String, pRetorno As String) As String
        Dim dadosCompra As String
        Try
            Dim strUri As String = "smslegal.com.br"
            Dim strUrl As String = My.Settings.EnderecoSMSLegal & pRetorno
            Dim anexo As String = ""

            ' In "pv" mode only msg is URL-encoded: "Olá 1" goes out as "Ol%C3%A1%201". u, p and
            ' vto go into the body as given, so they must not contain & or =. Any pRetorno other
            ' than "pv" or "cr" leaves anexo empty, and an empty form is posted.
            If pRetorno = "pv" Then
                anexo = "u=" & u & "&p=" & p & "&msg=" & Uri.EscapeDataString(If(msg, "")) & "&to=" & vto
            ElseIf pRetorno = "cr" Then
                anexo = "u=" & u & "&p=" & p
            End If

            Dim wr As WebRequest = WebRequest.Create(strUrl)
            With wr
                .Method = "POST"
                .ContentType = "application/x-www-form-urlencoded"
            End With
            ' The body is written and the request stream closed before GetResponse is called, so
            ' the full form is in place when the request completes.
            Dim dStream As Stream = wr.GetRequestStream()
            Dim postWriter As New StreamWriter(dStream)
            postWriter.Write(anexo)
            postWriter.Flush()
            postWriter.Close()
            dStream.Close()

            ' A non-success HTTP status makes GetResponse throw a WebException. The Catch then
            ' turns it into "" instead of the server's error body.
            Dim response As WebResponse = wr.GetResponse()
            Dim dataStream As Stream = response.GetResponseStream()
            ' A StreamReader with no encoding given reads UTF-8 unless the body starts with a byte
            ' order mark.
            Dim reader As StreamReader = New StreamReader(dataStream)
            Dim responseFromServer As Object = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()

            dadosCompra = responseFromServer.ToString

        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do SMSLegal!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do SMSLegal")
            dadosCompra = ""
        Finally

        End Try

        Return dadosCompra
    End Function
    ''' <summary>
    ''' Sends one request of the given method to a fully built URL, offering user and pwd as network
    ''' credentials, and returns the reply body decoded as UTF-8. The SMSBarato send and balance
    ''' calls both come through here; only the URL differs. Any exception, including a non-success
    ''' status, shows a message box and returns "".
    ''' </summary>
    Public Function enviarSMSBarato(method As String, user As String, pwd As String, url As String) As String

        Dim dadosCompra As String
        Dim _reader As StreamReader = Nothing
        Dim objHttpWebRequest As HttpWebRequest
        Dim objResponse As WebResponse

        Try
            ' DirectCast to HttpWebRequest throws for a URL whose scheme is not http or https.
            ' That also ends in the Catch with "".
            objHttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            objHttpWebRequest.Method = method
            ' PreAuthenticate is left off, so HttpWebRequest offers these credentials only after
            ' the server answers with an authentication challenge.
            objHttpWebRequest.Credentials = New NetworkCredential(user, pwd)
            objResponse = DirectCast(objHttpWebRequest.GetResponse(), HttpWebResponse)
            ' The body is decoded as UTF-8 whatever charset the server declares.
            Dim resultado As Object = New StreamReader(objResponse.GetResponseStream(), Encoding.UTF8).ReadToEnd()
            objResponse.Close()

            dadosCompra = resultado.ToString
        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do SMSBarato!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do SMSBarato")
            dadosCompra = ""
        Finally

        End Try

        Return dadosCompra
    End Function
    ''' <summary>
    ''' Builds the COMTELE address from pRetorno: "credits" appends the user name as a path segment,
    ''' and "send" appends Sender, Receivers and Content as query values. In both modes the auth-key
    ''' text is written as the request body. It returns the reply body, or "" after a message box on
    ''' any exception.
    ''' </summary>
    Public Function enviarSMSCOMTELE(pUserName As String, pSender As String, pReceivers As String, pContent As String, pAutKEY As String, pRetorno As String) As String
        Dim dadosCompra As String
        Try
            Dim strUrl As String = ""
            Dim anexo As String = "auth-key=" & pAutKEY

            ' Any other pRetorno leaves strUrl empty. WebRequest.Create then throws, so the call
            ' ends in the Catch and returns "".
            If pRetorno = "credits" Then
                strUrl = My.Settings.EnderecoSMSComtele & "credits/" & pUserName
            ElseIf pRetorno = "send" Then
                ' Sender, Receivers and Content are joined into the query without encoding, so
                ' callers must pass values that are already valid inside a URL.
                strUrl = My.Settings.EnderecoSMSComtele & "send?Sender=" & pSender & " &Receivers=" & pReceivers & "&Content=" & pContent & ""
            End If

            Dim wr As WebRequest = WebRequest.Create(strUrl)
            With wr
                .Method = "GET"
                .ContentType = "application/json"
            End With
            Dim dStream As Stream = wr.GetRequestStream()
            Dim postWriter As New StreamWriter(dStream)
            postWriter.Write(anexo)
            postWriter.Flush()
            postWriter.Close()
            dStream.Close()

            Dim response As WebResponse = wr.GetResponse()
            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(dataStream)
            Dim responseFromServer As Object = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()

            dadosCompra = responseFromServer.ToString

        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do SMSLegal!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do SMSLegal")
            dadosCompra = ""
        Finally

        End Try

        Return dadosCompra
    End Function
    ''' <summary>
    ''' Follows the same request pattern as enviarSMSBarato. PedidoLocaSMS uses it for both sending
    ''' and the balance query, and turns its "" failure result into an empty locasms.
    ''' </summary>
    Public Function enviarLocaSMS(method As String, user As String, pwd As String, url As String) As String

        Dim dadosCompra As String
        Dim _reader As StreamReader = Nothing
        Dim objHttpWebRequest As HttpWebRequest
        Dim objResponse As WebResponse

        Try
            objHttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            objHttpWebRequest.Method = method
            objHttpWebRequest.Credentials = New NetworkCredential(user, pwd)
            ' The reply is only read here as UTF-8 text. PedidoLocaSMS parses it as JSON
            ' afterwards, so a body that is not valid JSON fails there, not in this function.
            objResponse = DirectCast(objHttpWebRequest.GetResponse(), HttpWebResponse)
            Dim resultado As Object = New StreamReader(objResponse.GetResponseStream(), Encoding.UTF8).ReadToEnd()
            objResponse.Close()

            dadosCompra = resultado.ToString
        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do LocaSMS!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do LocalSMS")
            dadosCompra = ""
        Finally

        End Try

        Return dadosCompra
    End Function
    ''' <summary>
    ''' Reports the network as available when the ping to My.Settings.EnderecoTesteInternet, with
    ''' its 1000 ms timeout argument, returns without throwing. An exception, such as a host name
    ''' that cannot be resolved, gives False.
    ''' </summary>
    Public Function conectadoInternet() As Boolean
        Try
            My.Computer.Network.Ping(My.Settings.EnderecoTesteInternet, 1000)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds an SMS text from the template stored in local parameter row 1 for pTipo and replaces
    ''' the #...# tags with the given values. It then keeps the first 160 characters and passes them
    ''' through TirarAcento. pMeio = 0, or any pTipo outside 0 to 4, leaves the text empty before
    ''' those two final steps.
    ''' </summary>
    Public Function geraMensagem(pTipo As Integer, pMeio As Integer, pNomeCliente As String, pValor As Decimal, pMulta As Decimal, pJuros As Decimal, pTotal As Decimal, pNumero As Integer, pData As String, pHistorico As String, pChaveinternet As String, pQtd As Integer) As String
        Dim mensagem As String = ""
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)

        Select Case pTipo
            Case 0 'Orçamento
                If pMeio = 0 Then   'E-mail

                Else                'SMS
                    mensagem = p.smsorcamento
                    ' Both the accented and the plain spelling of each tag are replaced, so a
                    ' template typed either way works. Numbers are padded to six digits: pNumero
                    ' 42 gives "000042".
                    mensagem = Replace(mensagem, "#Número#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Numero#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Orcamento#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Orçamento#", pNumero.ToString("000000"))
                    ' FormatNumber with 2 gives two decimal places in the current culture, so
                    ' 1234.5 shows as "1.234,50" under pt-BR.
                    mensagem = Replace(mensagem, "#Total#", FormatNumber(pTotal, 2).ToString)
                    mensagem = Replace(mensagem, "#Dataorcamento#", pData)
                    mensagem = Replace(mensagem, "#Cliente#", pNomeCliente)
                    ' #CR# becomes a carriage return plus line feed, two characters that count
                    ' toward the 160-character cut below.
                    mensagem = Replace(mensagem, "#CR#", vbCrLf)
                    mensagem = Replace(mensagem, "#Qtd#", pQtd.ToString)
                End If
            Case 1  'Cobranca
                If pMeio = 0 Then

                Else
                    mensagem = p.smscobranca
                    mensagem = Replace(mensagem, "#Total#", FormatNumber(pTotal, 2).ToString)
                    mensagem = Replace(mensagem, "#Vencimento#", pData)
                    mensagem = Replace(mensagem, "#Cliente#", pNomeCliente)
                    mensagem = Replace(mensagem, "#Número#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Numero#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#CR#", vbCrLf)
                End If
            Case 2  'Coleta
                If pMeio = 0 Then

                Else
                    mensagem = p.smscoleta
                    mensagem = Replace(mensagem, "#Datacoleta#", pData)
                    ' Here pQtd, an Integer, is passed straight to Replace, which converts it to
                    ' the same digits pQtd.ToString gives in the quotation case.
                    mensagem = Replace(mensagem, "#Qtd#", pQtd)
                    mensagem = Replace(mensagem, "#Cliente#", pNomeCliente)
                    mensagem = Replace(mensagem, "#Número#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Numero#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#CR#", vbCrLf)
                End If
            Case 3  'Coletado
                If pMeio = 0 Then

                Else
                    ' Case 3 reads smsentrega, the same template case 4 uses; the two cases differ
                    ' only in which tags they fill. #Datacoleta# and #Datavencto# both receive
                    ' pData here.
                    mensagem = p.smsentrega
                    mensagem = Replace(mensagem, "#Total#", FormatNumber(pTotal, 2).ToString)
                    mensagem = Replace(mensagem, "#Datacoleta#", pData)
                    mensagem = Replace(mensagem, "#Datavencto#", pData)
                    mensagem = Replace(mensagem, "#Cliente#", pNomeCliente)
                    mensagem = Replace(mensagem, "#Número#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Numero#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#CR#", vbCrLf)
                    mensagem = Replace(mensagem, "#Qtd#", pQtd)
                End If
            Case 4  'Entregue
                If pMeio = 0 Then

                Else
                    mensagem = p.smsentrega
                    mensagem = Replace(mensagem, "#Dataentrega#", pData)
                    mensagem = Replace(mensagem, "#Cliente#", pNomeCliente)
                    mensagem = Replace(mensagem, "#Número#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#Numero#", pNumero.ToString("000000"))
                    mensagem = Replace(mensagem, "#CR#", vbCrLf)
                    mensagem = Replace(mensagem, "#Qtd#", pQtd)
                End If
        End Select

        ' Mid keeps characters 1 to 160, and a shorter text passes unchanged. The cut is applied
        ' before TirarAcento runs.
        mensagem = Mid(mensagem, 1, 160)
        mensagem = TirarAcento(mensagem)

        Return mensagem
    End Function
    ''' <summary>
    ''' Returns the text up to and including the first space, with the first character kept and the
    ''' rest lowercased: "MARIA SILVA" gives "Maria ", trailing space included. A name with no space
    ''' comes back unchanged, case included.
    ''' </summary>
    Public Function primeiroNome(ByVal pnome As String) As String
        Dim retorno As String = pnome
        Dim espaco As Integer = InStr(pnome, " ")
        If espaco > 0 Then
            retorno = Mid(pnome, 1, espaco)
            retorno = Mid(retorno, 1, 1) & Mid(retorno, 2, retorno.Length).ToLower()
        End If
        Return retorno
    End Function
    ''' <summary>
    ''' The upper bound of Random.Next is exclusive, so (1, 10) returns 1 to 9. Equal bounds return
    ''' that value, and a lower bound above the upper one throws ArgumentOutOfRangeException. Each
    ''' call creates its own Random.
    ''' </summary>
    Public Function geraNumeroAleatorio(pNumeroInicial As Integer, pNumeroFinal As Integer) As Integer
        Dim numero As Integer = 0
        Dim aleatorio As Random = New Random

        numero = aleatorio.Next(pNumeroInicial, pNumeroFinal)
        Return numero
    End Function
    ''' <summary>
    ''' Applies the toolbar and status-bar settings to the main MDI form and shows or hides menu
    ''' items from module flags. It also opens, recolors or closes frmMenuAlternativo to match
    ''' mostrarBarraFerramentas. It returns True as an Object, since no return type is declared.
    ''' </summary>
    Public Function configuraMenu()

        mdiMenuPrinJalnenex.ToolBarToolStripMenuItem.Checked = My.Settings.mostrarBarraFerramentas
        mdiMenuPrinJalnenex.StatusBarToolStripMenuItem.Checked = My.Settings.mostrarBarraStatus

        If My.Settings.BarraFerramentasTopo Then
            mdiMenuPrinJalnenex.toolStripMnu.Dock = DockStyle.Top
            mdiMenuPrinJalnenex.toolStripMnu.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
            mdiMenuPrinJalnenex.btnRequisitantes.Visible = True
        Else
            ' The right and left settings are checked one after the other, so when both are True
            ' the toolbar ends up docked left. When neither is True the dock stays as it was, but
            ' the layout still turns vertical.
            If My.Settings.BarraFerramentasDireita Then
                mdiMenuPrinJalnenex.toolStripMnu.Dock = DockStyle.Right
            End If
            If My.Settings.BarraFerramentasEsquerda Then
                mdiMenuPrinJalnenex.toolStripMnu.Dock = DockStyle.Left
            End If
            mdiMenuPrinJalnenex.toolStripMnu.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            mdiMenuPrinJalnenex.btnRequisitantes.Visible = False
        End If
        mdiMenuPrinJalnenex.toolStripMnu.Visible = My.Settings.mostrarBarraFerramentas

        mdiMenuPrinJalnenex.TabelasMóduloVeterinárioToolStripMenuItem.Enabled = vHabilitarVet

        mdiMenuPrinJalnenex.DisponibilizarNaInternetToolStripMenuItem.Visible = False

        If Not IsNothing(vftpserver) And Not IsNothing(vusuarioftp) Then
            ' And binds tighter than Or. The item shows when server and user are both non-blank or
            ' the method is Versao2, and vHabilitarWeb is also True. Even for Versao2, this line
            ' runs only when both FTP values are non-Nothing; otherwise the item stays hidden.
            mdiMenuPrinJalnenex.DisponibilizarNaInternetToolStripMenuItem.Visible = (vftpserver.Trim <> "" And vusuarioftp.Trim <> "" Or vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2) And vHabilitarWeb
        End If

        If My.Settings.mostrarBarraFerramentas Then
            Dim bResultado As Boolean = False
            ' The child is found by its form Name, so an open frmMenuAlternativo is recolored with
            ' the form background color instead of being shown again.
            For Each frm As Form In mdiMenuPrinJalnenex.MdiChildren
                If frm.Name = "frmMenuAlternativo" Then
                    bResultado = True
                    Exit For
                End If
            Next

            If bResultado = True Then
                aplicarCor(frmMenuAlternativo, vCorFundoFormulario.R, vCorFundoFormulario.G, vCorFundoFormulario.B)
            Else
                'Mostra a ToolBar
                frmMenuAlternativo.MdiParent = mdiMenuPrinJalnenex
                frmMenuAlternativo.Show()
            End If
        Else
            For Each frm As Form In mdiMenuPrinJalnenex.MdiChildren
                If frm.Name = "frmMenuAlternativo" Then
                    ' The default instance is closed only when a child with that name is open.
                    frmMenuAlternativo.Close()
                    Exit For
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Colors the buttons among pForm's direct controls as a gradient, starting from the r, g and b
    ''' passed in. The first seven buttons (count 0 to 6) each get 10 more per channel than the one
    ''' before, and later buttons 10 less. Starting from 200,200,200 the buttons get 210, 220, 230,
    ''' 240, 250, 255, 255, then 245, 235. Controls inside containers are not visited.
    ''' </summary>
    Public Sub aplicarCor(ByVal pForm As Form, ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)

        Dim cor As System.Drawing.Color
        Dim ctrl As Control
        Dim count As Integer = 0
        For Each ctrl In pForm.Controls
            ' Controls that are not buttons keep their color and do not advance count, so the
            ' gradient follows button order in the Controls collection.
            If (TypeOf ctrl Is Button) Then
                If count <= 6 Then
                    r = r + 10
                    g = g + 10
                    b = b + 10

                    ' Only the top is clamped while lightening and only the bottom while
                    ' darkening. Starting values must therefore already lie in 0 to 255 for
                    ' FromArgb to accept every step.
                    If r > 255 Then r = 255
                    If g > 255 Then g = 255
                    If b > 255 Then b = 255
                Else
                    r = r - 10
                    g = g - 10
                    b = b - 10

                    If r < 0 Then r = 0
                    If g < 0 Then g = 0
                    If b < 0 Then b = 0
                End If

                cor = System.Drawing.Color.FromArgb(r, g, b)

                CType(ctrl, Button).BackColor = cor
                count = count + 1
            End If
        Next

    End Sub
End Module
