Imports System.Data.OleDb 'Para usar com os conectores do MSAccess
Imports System.IO 'Para poder utilizar os objetos de leitura e escrita do Sistema
Imports System.Data.SqlClient 'Para usar com os conectores do SQL Server
Imports Microsoft.Win32 'Para possibilitar leitura do registro
Imports System.Net 'lib para acesso a internet
Imports System.Net.WebClient
Imports System.Xml

Imports System.Text

Partial Module modJalnenex

    ''' <summary>
    ''' Decides whether the logged user holds the outro permission on the form named by Formulario.
    ''' vAdmin "3" grants it outright; otherwise a clnAlcada lookup for varCodUsuario and that form
    ''' decides. When a record exists but outro is False, no assignment runs and the function
    ''' returns the Boolean default False. With no record, it returns False explicitly.
    ''' </summary>
    Public Function PodeOutro(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then
            PodeOutro = True
        Else
            Dim objAlcada As New clnAlcada
            objAlcada.idusuario = varCodUsuario
            objAlcada.buscar(Formulario)
            If objAlcada.numregistros > 0 Then
                If objAlcada.outro Then
                    PodeOutro = True
                End If
            Else
                PodeOutro = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Starts as authorized and denies only when a record for the user and this post exists with
    ''' outro set, which is the reverse of how PodeOutro reads the same flag. Administrators (vAdmin
    ''' "3") and an empty post name are always authorized.
    ''' </summary>
    Public Function PodeMovimentarPosto(ByVal pNomePostoDeColeta As String) As Boolean
        Dim varAutorizado As Boolean = True

        If vAdmin = "3" Or pNomePostoDeColeta = "" Then
            Return varAutorizado
        End If

        Dim objAlcada As New clnAlcada
        objAlcada.idusuario = varCodUsuario
        objAlcada.buscar(pNomePostoDeColeta)
        If objAlcada.numregistros > 0 Then
            If objAlcada.outro Then
                varAutorizado = False
            End If
        End If
        Return varAutorizado

    End Function

    ''' <summary>
    ''' Writes one access-log row, plus one row per changed field for action 3 when an original
    ''' snapshot is given. Inputs are cut with Mid to 11, 50, 70 and 255 characters to fit the
    ''' columns. The time is the first 8 characters of TimeOfDay, hh:mm:ss. Always returns True;
    ''' errors only show a message box.
    ''' </summary>
    Public Function gravaLog(ByVal pUsuario As String, ByVal pNomeUsuario As String, ByVal pNomeForm As String, ByVal pTituloForm As String,
                             ByVal pAcao As Integer, ByVal pDescOutraAcao As String, ByVal pIdRegistro As Integer, ByVal pArrayOriginal As Array,
                             ByVal pArrayAtual As Array, ByVal pNomeTabela As String, ByVal pIdUsuario As Integer) As Boolean

        Dim objLog As New clnLog
        objLog.usuario = Mid(pUsuario, 1, 11)
        objLog.nomeusuario = Mid(pNomeUsuario, 1, 50)
        objLog.data = Date.Today
        objLog.horario = Mid(Date.Now.TimeOfDay.ToString, 1, 8)
        objLog.formulario = Mid(pNomeForm, 1, 70)
        objLog.acao = pAcao
        objLog.descoutraacao = Mid(pDescOutraAcao, 1, 255)
        objLog.idregistro = pIdRegistro
        objLog.nomeform = pTituloForm
        ' Combines host name and IP address into one station text, cut to 70 characters.
        objLog.estacao = Mid((modJalnenex.ObtemIP.ObtemHostName & " IP: " & modJalnenex.ObtemIP.ObtemEnderecoIP).ToString, 1, 70)
        objLog.idusuario = pIdUsuario

        Try
            objLog.Gravar()
            ' Finds the new log's id by user, date, time to the second, form and action. This
            ' relies on objLog.horario being the exact value Gravar stored.
            Dim varUltimoCodigoLog As Integer = objLog.UltimoCod(pUsuario, Date.Today, objLog.horario, pNomeForm, pAcao)

            ' Field-level rows are written only for action 3, a positive log id and a non-Nothing
            ' pArrayOriginal; pArrayAtual is not checked here.
            If pAcao = 3 And varUltimoCodigoLog > 0 Then
                If Not IsNothing(pArrayOriginal) Then
                    gravalogedicao(varUltimoCodigoLog, pIdRegistro, pNomeTabela, pArrayOriginal, pArrayAtual)
                End If
            End If

        Catch mensagem As Exception
            MsgBox("Ocorreu o erro: " & mensagem.Message & vbCr & "Na tentativa de gravar o log de registro de acesso.", MsgBoxStyle.Critical, "Gravar log do sistema")
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Compares two snapshots from dadosatuais, taken before and after an edit, entry by entry, and
    ''' writes a clnLogregistro for each index whose text differs. Both arrays must come from the
    ''' same form layout, so index i names the same control in each. pArrayAtual is read up to the
    ''' length of pArrayOriginal, and entries that are Nothing on either side are skipped.
    ''' </summary>
    Public Sub gravalogedicao(ByVal pidLog As Integer, ByVal pidRegistro As Integer, ByVal pTabela As String, ByVal pArrayOriginal As Array, ByVal pArrayAtual As Array)
        If pArrayOriginal.Length < 1 Then
            Exit Sub
        End If

        Dim i As Integer 'Contador registros
        Dim varPontoDoispontos As Integer
        Dim vpropriedade As String

        For i = 0 To pArrayOriginal.Length - 1
            If Not IsNothing(pArrayAtual(i)) And Not IsNothing(pArrayOriginal(i)) Then
                If pArrayOriginal(i).ToString <> pArrayAtual(i).ToString Then
                    ' Entries look like "txtNome: Ana". The colon position is taken from the
                    ' current entry and reused for the original, so both entries must share the
                    ' same "name: " prefix.
                    varPontoDoispontos = InStr(pArrayAtual(i), ":")
                    If varPontoDoispontos <= 0 Then
                        varPontoDoispontos = 1
                    End If

                    ' The property name skips the first three characters. For example, "txtNome:
                    ' Ana" has its colon at 8, so Mid runs from 4 for 4 characters and gives
                    ' "Nome". With no colon, the length clamps to 0 and the name is empty.
                    vpropriedade = Mid(pArrayAtual(i), 4, Math.Max(0, varPontoDoispontos - 4))
                    Dim objLogregistro As New clnLogregistro
                    objLogregistro.idlog = pidLog
                    objLogregistro.tabela = pTabela
                    objLogregistro.propriedade = vpropriedade

                    ' Properties starting with "senha", in any case, keep only the first character
                    ' of each value followed by "*****". Other values are cut to 255 characters.
                    ' Values begin two characters after the colon to skip ": ", and are trimmed.
                    If Mid(vpropriedade, 1, 5).ToUpper = "SENHA" Then
                        objLogregistro.valoranterior = Mid(Mid(pArrayOriginal(i).ToString, varPontoDoispontos + 2, pArrayOriginal(i).ToString.Length).Trim, 1, 1) & "*****"
                        objLogregistro.valoratual = Mid(Mid(pArrayAtual(i).ToString, varPontoDoispontos + 2, pArrayAtual(i).ToString.Length).Trim, 1, 1) & "*****"
                    Else
                        objLogregistro.valoranterior = Mid(Mid(pArrayOriginal(i).ToString, varPontoDoispontos + 2, pArrayOriginal(i).ToString.Length).Trim, 1, 255)
                        objLogregistro.valoratual = Mid(Mid(pArrayAtual(i).ToString, varPontoDoispontos + 2, pArrayAtual(i).ToString.Length).Trim, 1, 255)
                    End If

                    objLogregistro.idregistro = pidRegistro

                    ' A failed save shows a message, and the loop goes on with the next field.
                    Try
                        objLogregistro.Gravar()
                    Catch erro As Exception
                        MsgBox("Erro ao gravar o log da edição desse registro" & vbCr & erro.ToString, MsgBoxStyle.Information, "Gravação de log de registro")
                    End Try
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts the controls that dadosatuais records, which sets the size of that array. Both
    ''' methods must therefore use the same type filter and traversal order. Only the direct
    ''' children of pControl are examined, plus the children of the TabPages of any TabControl among
    ''' them; controls inside panels, group boxes or nested tabs are not counted. pControl is
    ''' untyped, so Controls is resolved at run time.
    ''' </summary>
    Public Function qtdControles(ByVal pControl) As Integer
        '--------------------------------------------------------------------------------------------------
        'Essa função retorna a quantidade de controles a serem mantidos sob rastro de log de edição
        'Foram mantidos aqui somente controles de textos
        '---------------------------------------------------------------------------------------------------

        Dim varQtd As Integer = 0 'utilizado para contar a quantidade de itens existentes no Control passado

        For Each c As Control In pControl.Controls
            If TypeOf (c) Is TextBox Or TypeOf (c) Is ComboBox Or
             TypeOf (c) Is RichTextBox Or TypeOf (c) Is MaskedTextBox Or
             TypeOf (c) Is DateTimePicker Or TypeOf (c) Is Label Or TypeOf (c) Is CheckBox Then
                varQtd = varQtd + 1
            End If

            If TypeOf (c) Is TabControl Then
                For Each Aba As Control In c.Controls
                    If TypeOf (Aba) Is TabPage Then
                        For Each ctl As Control In Aba.Controls
                            If TypeOf (ctl) Is TextBox Or TypeOf (ctl) Is ComboBox Or
                               TypeOf (ctl) Is RichTextBox Or TypeOf (ctl) Is MaskedTextBox Or
                               TypeOf (ctl) Is DateTimePicker Or TypeOf (ctl) Is Label Or TypeOf (ctl) Is CheckBox Then
                                varQtd = varQtd + 1
                            End If
                        Next
                    End If
                Next
            End If
        Next
        Return varQtd
    End Function

    ''' <summary>
    ''' Snapshots the form as "name: value" strings in the same order qtdControles counts them.
    ''' Every matched control advances varLinhaAtual, even when its slot is left Nothing or "".
    ''' gravalogedicao pairs two such snapshots by index. On any exception a message is shown and
    ''' Nothing is returned, which makes gravaLog skip field-level logging.
    ''' </summary>
    Public Function dadosatuais(ByVal pControl) As Array
        '----------------------------------------------------------------------------------------------------------------
        'Essa função retorna um array no qual a cada item é composto pelo nome o valor de retorno de cada controle
        'Nas propriedades desse control, o retorno deve ser o Text do controle. Por isso, cada item deve estar
        ' no modelo a seguir:
        '       texto: conteudo
        'Foram desconsiderados controles do tipo:
        'Table Layout Panel;Panel;Button;PictureBox e Menustrip
        '-----------------------------------------------------------------------------------------------------------------
        Dim i As Integer = 0
        Dim varQtd As Integer = 0

        Try

            'Cria o Array com a quantidade de informações possíveis
            'Nas propriedades desse control, o retorno deve ser o Text do cobntrole. Por isso, cada item deve estar
            'no modelo a seguir:
            '       texto: conteudo
            varQtd = qtdControles(pControl)
            Dim ArrayAtual As Array = Array.CreateInstance(GetType(String), varQtd)
            Dim varLinhaAtual As Integer = 0

            'Popula o array com os valores atuais
            Dim varContarControles As Integer = 0

            For Each c As Control In pControl.Controls
                If TypeOf (c) Is TextBox Or TypeOf (c) Is ComboBox Or
                   TypeOf (c) Is RichTextBox Or TypeOf (c) Is MaskedTextBox Or
                   TypeOf (c) Is DateTimePicker Or TypeOf (c) Is Label Or
                   TypeOf (c) Is CheckBox Then

                    If TypeOf (c) Is TextBox Then
                        ArrayAtual.SetValue(c.Name & ": " & c.Text.Trim, varLinhaAtual)
                        ' Text boxes whose names start with "senha" are stored as "", so their
                        ' content never reaches the log. That empty entry has no colon.
                        If UCase(Mid(c.Name, 1, 5)) = "SENHA" Then 'Não exibe senhas no log de edição
                            ArrayAtual.SetValue("", varLinhaAtual)
                        End If
                    Else
                        If TypeOf (c) Is ComboBox Then
                            ArrayAtual.SetValue(c.Name & ": " & c.Text.Trim, varLinhaAtual)
                        Else
                            ' A top-level RichTextBox leaves its slot Nothing, which
                            ' gravalogedicao skips; one on a tab page gets "" further down.
                            If TypeOf (c) Is RichTextBox Then
                            Else
                                If TypeOf (c) Is MaskedTextBox Then
                                    ArrayAtual.SetValue(c.Name & ": " & c.Text, varLinhaAtual)
                                Else
                                    If TypeOf (c) Is DateTimePicker Then
                                        ArrayAtual.SetValue(c.Name & ": " & c.Text, varLinhaAtual)
                                    Else
                                        If TypeOf (c) Is CheckBox Then
                                            ' CheckBox.ToString ends with "CheckState: n", so the
                                            ' last character is the state digit. A 0 gives
                                            ' Desmarcado, and 1 or 2 (indeterminate) give Marcado.
                                            If Mid(c.ToString, c.ToString.Length, 1) = "0" Then
                                                ArrayAtual.SetValue(c.Name & ": Desmarcado", varLinhaAtual)
                                            Else
                                                ArrayAtual.SetValue(c.Name & ": Marcado", varLinhaAtual)
                                            End If
                                        Else
                                            If TypeOf (c) Is Label Then
                                                ' Only labels whose names start with "lbl", in any
                                                ' case, are recorded; other labels keep a Nothing
                                                ' slot.
                                                If UCase(Mid(c.Name, 1, 3)) = "LBL" Then
                                                    ArrayAtual.SetValue(c.Name & ": " & c.Text, varLinhaAtual)
                                                End If

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    varLinhaAtual = varLinhaAtual + 1
                End If

                ' A TabControl takes no slot itself. The controls of its pages are appended at the
                ' point where it appears among its siblings, matching the order in qtdControles.
                If TypeOf (c) Is TabControl Then
                    For Each Aba As Control In c.Controls
                        If TypeOf (Aba) Is TabPage Then
                            For Each ctl As Control In Aba.Controls
                                If TypeOf (ctl) Is TextBox Or TypeOf (ctl) Is ComboBox Or
                                   TypeOf (ctl) Is RichTextBox Or TypeOf (ctl) Is MaskedTextBox Or
                                   TypeOf (ctl) Is DateTimePicker Or TypeOf (ctl) Is Label Or
                                   TypeOf (ctl) Is CheckBox Then

                                    If TypeOf (ctl) Is TextBox Then
                                        ArrayAtual.SetValue(ctl.Name & ": " & ctl.Text.Trim, varLinhaAtual)
                                        If UCase(Mid(ctl.Name, 1, 5)) = "SENHA" Then 'Não exibe senhas no log de edição
                                            ArrayAtual.SetValue("", varLinhaAtual)
                                        End If
                                    Else
                                        If TypeOf (ctl) Is ComboBox Then
                                            ArrayAtual.SetValue(ctl.Name & ": " & ctl.Text.Trim, varLinhaAtual)
                                        Else
                                            If TypeOf (ctl) Is RichTextBox Then
                                                ArrayAtual.SetValue("", varLinhaAtual)
                                            Else
                                                If TypeOf (ctl) Is MaskedTextBox Then
                                                    ArrayAtual.SetValue(ctl.Name & ": " & ctl.Text, varLinhaAtual)
                                                Else
                                                    If TypeOf (ctl) Is DateTimePicker Then
                                                        ArrayAtual.SetValue(ctl.Name & ": " & ctl.Text, varLinhaAtual)
                                                    Else
                                                        If TypeOf (ctl) Is CheckBox Then
                                                            If Mid(ctl.ToString, ctl.ToString.Length, 1) = "0" Then
                                                                ArrayAtual.SetValue(ctl.Name & ": Desmarcado", varLinhaAtual)
                                                            Else
                                                                ArrayAtual.SetValue(ctl.Name & ": Marcado", varLinhaAtual)
                                                            End If
                                                        Else
                                                            If TypeOf (ctl) Is Label Then
                                                                If UCase(Mid(ctl.Name, 1, 3)) = "LBL" Then
                                                                    ArrayAtual.SetValue(ctl.Name & ": " & ctl.Text, varLinhaAtual)
                                                                End If

                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    varLinhaAtual = varLinhaAtual + 1
                                End If
                            Next
                        End If
                    Next
                End If

            Next
            Return ArrayAtual
        Catch erro As Exception
            MsgBox("Erro gravando informações de rastreamento (log)" & vbCr & erro.Message, MsgBoxStyle.Critical, "Log de Registro")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sizes the array to all direct children of pControl and gives each child its own slot, in
    ''' child order, with "" for types it does not record. Tab pages are not walked, and CheckBoxes
    ''' fall into the "" branch. Its indices line up only with snapshots taken by this same method.
    ''' </summary>
    Public Function dadosatuaisbkp(ByVal pControl) As Array
        Dim i As Integer = 0

        'Cria o Array com a quantidade de informações possíveis
        'Nas propriedades desse control, o retorno deve ser o Text do cobntrole. Por isso, cada item deve estar
        'no modelo a seguir:
        '       texto: conteudo
        Dim ArrayAtual As Array = Array.CreateInstance(GetType(String), pControl.Controls.Count)

        'Popula o array com os valores atuais
        Dim varContarControles As Integer = 0
        For Each c As Control In pControl.Controls
            If TypeOf (c) Is TextBox Then
                ArrayAtual.SetValue(c.Name & ": " & c.Text.Trim, varContarControles)
                If UCase(Mid(c.Name, 1, 5)) = "SENHA" Then 'Não exibe senhas no log de edição
                    ArrayAtual.SetValue("", varContarControles)
                End If
            Else
                If TypeOf (c) Is ComboBox Then
                    ArrayAtual.SetValue(c.Name & ": " & c.Text.Trim, varContarControles)
                Else
                    If TypeOf (c) Is RichTextBox Then
                    Else
                        If TypeOf (c) Is MaskedTextBox Then
                            ArrayAtual.SetValue(c.Name & ": " & c.Text, varContarControles)
                        Else
                            If TypeOf (c) Is DateTimePicker Then
                                ArrayAtual.SetValue(c.Name & ": " & c.Text, varContarControles)
                            Else
                                If TypeOf (c) Is Label Then
                                    If UCase(Mid(c.Name, 1, 3)) = "LBL" Then
                                        ArrayAtual.SetValue(c.Name & ": " & c.Text, varContarControles)
                                    End If
                                Else
                                    ArrayAtual.SetValue("", varContarControles)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            varContarControles = varContarControles + 1
        Next
        Return ArrayAtual
    End Function

    ''' <summary>
    ''' Always returns 1.
    ''' </summary>
    Public Function ObtemQtdUsuarios() As Integer
        Dim varQtd As Integer

        varQtd = 1

        Return varQtd
    End Function

    ''' <summary>
    ''' Sends one ICMP echo to vAddress and returns True only for IPStatus.Success. reply.Address is
    ''' read with ?. because it can be Nothing when no reply arrives. Only PingException is caught,
    ''' so other errors, such as a Nothing address, reach the caller. For a PingException, the inner
    ''' exception's message is shown when requested.
    ''' </summary>
    Public Function PingIP(ByVal vAddress As String, ByVal mostrarMensagem As Boolean) As Boolean
        Dim vpingResult As Boolean

        Try
            Dim pingSender As New System.Net.NetworkInformation.Ping()

            Dim reply As System.Net.NetworkInformation.PingReply = pingSender.Send(vAddress)
            vpingResult = (reply.Status = System.Net.NetworkInformation.IPStatus.Success)
            If mostrarMensagem Then
                MsgBox("IPAddress: " & reply.Address?.ToString() & vbCr &
                           "Tempo de resposta (ms): " & reply.RoundtripTime.ToString() & vbCr &
                           "Endereço: " & reply.Address?.AddressFamily.ToString() & vbCr &
                           "Pinging Status: " & reply.Status.ToString, MsgBoxStyle.Information, "Checa conexão servidor")
            End If

        Catch exception As System.Net.NetworkInformation.PingException
            vpingResult = False
            If mostrarMensagem Then
                MessageBox.Show(exception.InnerException.Message)
            End If
        End Try

        Return vpingResult
    End Function

    ''' <summary>
    ''' Checks reachability through IsDestinationReachable, which fills qocInfo with link speeds and
    ''' flags, and times the call. A return of 1 means reachable. 0 and any other value both give
    ''' False but show different messages.
    ''' </summary>
    Public Function IsOnline(ByVal IpDestino As String, ByVal MostrarResultado As Boolean) As Boolean

        Dim strMsg As StringBuilder = New StringBuilder()
        Dim onlineStatus As Boolean
        onlineStatus = True
        Dim intReturn As Integer

        Dim qocInfo As qocStructure
        ' The structure's size is set before the call so the API knows how much of it may be
        ' filled.
        qocInfo.structureSize = Len(qocInfo)
        Dim startTime As Integer = Environment.TickCount()

        intReturn = IsDestinationReachable(IpDestino, qocInfo)
        Dim stopTime As Integer = Environment.TickCount()
        ' TickCount is in milliseconds, so roundTripTime spans the whole reachability call, not
        ' just network latency.
        Dim roundTripTime As Integer = stopTime - startTime
        strMsg.Append("IP Destino: " & IpDestino & vbCr)
        If (intReturn = 1) Then
            strMsg.Append("Sucesso na conexão" & vbCr)
        Else
            If intReturn = 0 Then
                strMsg.Append("Falha na conexão" & vbCr)
                onlineStatus = False
            Else
                strMsg.Append("Falha NO TESTE de conexão" & vbCr)
                onlineStatus = False
            End If
        End If

        strMsg.Append("Tempo de envio e recepção de dados: " + roundTripTime.ToString & " ms" & vbCr)
        ' Speeds in bits per second are divided by 1,000,000 to show Mbps, so 100000000 shows as
        ' 100.
        strMsg.Append("Down Speed: " + (qocInfo.inSpeed / 1000000).ToString + " mbps" & vbCr)
        strMsg.Append("Up Speed: " + (qocInfo.outSpeed / 1000000).ToString + " mbps" & vbCr)
        strMsg.Append("Tipo de rede/conexão: " + qocInfo.networkFlags.ToString & vbCr)
        If MostrarResultado Then
            MsgBox(strMsg.ToString, MsgBoxStyle.Information, "Teste de conexão")
        End If
        Return onlineStatus
    End Function

    ''' <summary>
    ''' Always returns "", whatever the arguments.
    ''' </summary>
    Public Function buscaNomeImagem(ByVal pEntidade As String, ByVal pIdRegistro As Integer, ByVal pOrdem As Integer, ByVal pNomeHash As Boolean) As String
        'Rotina inutilizada, mantida apenas para compatibilidade

        buscaNomeImagem = ""
        Exit Function

    End Function

    ''' <summary>
    ''' Loads an image file into picFoto. It reads all the file's bytes, wraps them in a
    ''' MemoryStream and builds a Bitmap from it. The MemoryStream stays open because a Bitmap built
    ''' from a stream needs that stream for the image's lifetime. Returns True as an Object, since
    ''' no return type is declared. A missing file raises to the caller.
    ''' </summary>
    Public Function MostraImagem(ByVal nmArquivo As String, ByVal picFoto As PictureBox)
        Dim Stream As System.IO.FileStream
        Stream = New System.IO.FileStream(nmArquivo, FileMode.Open, FileAccess.Read)

        Dim fInfo As System.IO.FileInfo = New System.IO.FileInfo(nmArquivo)

        Dim numBytes As Long = fInfo.Length

        ' Convert.ToInt32 throws OverflowException for a file longer than Int32.MaxValue bytes.
        Dim numread As Long = Convert.ToInt32(numBytes)

        Dim imgBytes(numread) As Byte

        Stream.Read(imgBytes, 0, numread)
        Stream.Close()

        Dim arrByte() As Byte
        'retorna a variável Byte para a variável declarada
        arrByte = imgBytes

        Dim cArrMS As New System.IO.MemoryStream(arrByte)
        Dim cBmp As New Bitmap(cArrMS)

        picFoto.Image = cBmp

        MostraImagem = True

    End Function

    'Conversão de bytes para imagem para poder ser mostrada na tela
    Public Function Bytes_Imagem(ByVal Imagem() As Byte) As System.Drawing.Image
        ' Decodes bytes, for example from a binary database column, into an Image. Nothing input
        ' or undecodable bytes give Nothing instead of an exception.
        Try
            If Imagem Is Nothing = False Then
                Dim ms As New IO.MemoryStream(Imagem)
                Dim ret As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                Bytes_Imagem = ret
            Else
                Bytes_Imagem = Nothing
            End If
        Catch ex As Exception
            Bytes_Imagem = Nothing
        End Try
    End Function

    'Conversão de imagem para bytes para poder gravar como binário em uma tabela do banco de dados
    Public Function Imagem_Bytes(ByVal Imagem As System.Drawing.Image) As Byte()
        ' Encodes any image as JPEG, so PNG or BMP sources lose transparency and are lossily
        ' compressed. Nothing gives Nothing.
        If Imagem Is Nothing = False Then
            Dim ms As New IO.MemoryStream
            Imagem.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            Return ms.GetBuffer()
        Else
            Return Nothing
        End If
    End Function

#Region "Twitter"
    ' Codigo para postar direto do Jalnenex
    ' Somente postar mensagens curtas de acrodo com os parâmetros do twitter

    Public Function PerformRequest(ByVal method As String, ByVal user As String, ByVal pwd As String, ByVal url As String) As DataSet
        ' Sends a request with the given method and network credentials to url and parses the
        ' response body as XML into a DataSet. Any failure shows the fixed over-capacity message,
        ' whatever the real cause, and returns Nothing. The reader is closed in Finally on both
        ' paths.
        Dim RespReader As StreamReader = Nothing
        Dim Result As New DataSet
        Try
            Dim r As System.Net.HttpWebRequest
            Dim vrs As System.Net.WebResponse
            ' The result is assigned to an HttpWebRequest, so url must use http or https. Other
            ' schemes yield another request type, and the failed conversion ends in the Catch.
            r = System.Net.WebRequest.Create(url)
            r.Method = method
            r.Credentials = New System.Net.NetworkCredential(user, pwd)

            vrs = r.GetResponse

            RespReader = New IO.StreamReader(vrs.GetResponseStream)

            Result.ReadXml(RespReader)
            Return Result
        Catch ex As System.Exception
            MsgBox("Erro ao conectar ao twitter!" & vbCr &
                   "Twitter is over capacity", MsgBoxStyle.Critical, "Acesso ao twitter")
            Return Nothing
        Finally
            If RespReader IsNot Nothing Then
                RespReader.Close()
            End If

        End Try
    End Function

    ' Para postar direto do Jalnenex
    Public Sub postarMsgTwitter(pTextoAPostar As String)
        ' Posts only when a silent ping to the service host succeeds; otherwise nothing happens
        ' and no message appears. The text is trimmed and followed by ". por " and the user name,
        ' then escaped with EscapeDataString so spaces and accents survive in the query string.
        ' The account comes from vUsuarioTwitter and vSenhaTwitter, and the DataSet returned by
        ' PerformRequest is discarded.
        If PingIP("www.twitter.com", False) Then
            Dim uri As String

            uri = String.Format("http://twitter.com/statuses/update.xml?status={0}", System.Uri.EscapeDataString(pTextoAPostar.Trim & ". por " & vUsuario.Trim))
            PerformRequest("POST", vUsuarioTwitter.Trim, vSenhaTwitter, uri)
        End If
    End Sub
#End Region

    'Para obter o nome do usuário
    Public Function NomeUsuarioWin() As String
        ' Returns the logon name of the user running the process, from Environment.UserName.
        NomeUsuarioWin = System.Environment.UserName
    End Function

End Module
