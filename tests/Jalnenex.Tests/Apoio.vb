Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>Ajudas comuns dos testes: o usuário do login, consultas ao banco, eventos e diálogos das telas, as instâncias padrão (My.Forms).</summary>
Public Module Apoio

    Private ReadOnly vForms As PropertyInfo = GetType(clsDados).Assembly.GetType("Jalnenex.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static)

    ''' <summary>Como no login do administrador.</summary>
    Public Sub EntraComoAdmin()
        vAdmin = "3"
        vUsuario = "admin"
        vOperador = "ADMINISTRADOR"
        varCodUsuario = 1
    End Sub

    ''' <summary>O primeiro valor da primeira linha da consulta (Nothing sem linhas).</summary>
    Public Function Valor(ByVal pSql As String, ByVal ParamArray p() As MySqlParameter) As Object
        Dim ds As DataSet = New clsDados().RetornarDataSet(pSql, p)
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>A instância padrão de uma tela (My.Forms), a que o programa usa ao chamá-la pelo nome; Nothing a descarta.</summary>
    Public Property Padrao(ByVal pNome As String) As Form
        Get
            Return vForms.PropertyType.GetProperty(pNome).GetValue(vForms.GetValue(Nothing))
        End Get
        Set(value As Form)
            vForms.PropertyType.GetProperty(pNome).SetValue(vForms.GetValue(Nothing), value)
        End Set
    End Property

    ''' <summary>Descarta as instâncias padrão que o teste abriu, para o próximo começar do zero.</summary>
    Public Sub Descarta(ByVal ParamArray pNomes() As String)
        For Each n As String In pNomes
            Padrao(n) = Nothing
        Next
    End Sub

    ''' <summary>Roda um evento da tela como o usuário o causaria (sair do campo, clicar na célula, um botão numa aba escondida).</summary>
    Public Sub Evento(ByVal pTela As Form, ByVal pMetodo As String, Optional ByVal e As EventArgs = Nothing)
        pTela.GetType.GetMethod(pMetodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pTela, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Como o usuário saindo do campo.</summary>
    Public Sub PerdeFoco(ByVal pCampo As Control)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pCampo, {EventArgs.Empty})
    End Sub

    ''' <summary>Como o usuário escolhendo o item da lista.</summary>
    Public Sub Escolhe(ByVal pCombo As ComboBox, ByVal pTexto As String)
        pCombo.SelectedIndex = pCombo.Items.IndexOf(pTexto)
    End Sub

    ''' <summary>
    ''' Quantas páginas o documento imprime (numa pré-visualização, sem impressora); pPrimeira recebe a imagem da primeira.
    ''' Com pLimite, a impressão para nessa página (um documento sem fim dá pLimite).
    ''' </summary>
    Public Function Paginas(ByVal doc As PrintDocument, Optional ByRef pPrimeira As Drawing.Bitmap = Nothing, Optional ByVal pLimite As Integer = 0) As Integer
        If pLimite > 0 Then
            Dim vContadas As Integer = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          vContadas += 1
                                          If vContadas >= pLimite Then e.HasMorePages = False
                                      End Sub
        End If
        Dim controle As New PreviewPrintController
        doc.PrintController = controle
        doc.Print()
        Dim vPaginas As PreviewPageInfo() = controle.GetPreviewPageInfo()
        If vPaginas.Length > 0 Then pPrimeira = New Drawing.Bitmap(vPaginas(0).Image)
        Return vPaginas.Length
    End Function

    ''' <summary>Abre pela tela do programa um diálogo T e age nele (no laço de mensagens dele); o diálogo é fechado ao fim e um erro nele volta ao teste.</summary>
    Public Sub NoDialogo(Of T As Form)(ByVal pAbre As Action, ByVal pAcao As Action(Of T))
        Dim vErro As Exception = Nothing
        Using vRelogio As New Timer With {.Interval = 100}
            AddHandler vRelogio.Tick, Sub()
                                          Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                          If d Is Nothing Then Return
                                          vRelogio.Stop()
                                          Try
                                              pAcao(d)
                                          Catch ex As Exception
                                              vErro = ex
                                          Finally
                                              If Not d.IsDisposed AndAlso d.Visible Then d.Close()
                                          End Try
                                      End Sub
            vRelogio.Start()
            pAbre()
        End Using
        If vErro IsNot Nothing Then Throw New Exception("Em " & GetType(T).Name & ": " & vErro.Message, vErro)
    End Sub

End Module

''' <summary>
''' Dados de teste de nomes únicos: cada um leva o sufixo do teste (a marca e um código novo) e é achado por ele para ser apagado.
''' </summary>
Public MustInherit Class ComNomesUnicos

    Protected ReadOnly cDados As New clsDados
    Protected ReadOnly vSufixo As String

    Protected Sub New(ByVal pMarca As String)
        vSufixo = " " & pMarca & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    End Sub

    Protected Function Nome(ByVal pNome As String) As String
        Return pNome & vSufixo
    End Function

    ''' <summary>Roda o insert com @d = Nome(pNome) e devolve o id que o banco deu.</summary>
    Protected Function Insere(ByVal pSql As String, ByVal pNome As String) As Integer
        Return CInt(Valor(pSql & "; select last_insert_id()", New MySqlParameter("@d", Nome(pNome))))
    End Function

End Class

''' <summary>
''' O servidor SMTP do Debian (python3-aiosmtpd) nesta máquina, numa porta livre, guardando cada mensagem recebida numa
''' pasta temporária de nome pCaixa (apagada ao começar); Dispose o encerra.
''' </summary>
Public Class ServidorSmtp
    Implements IDisposable

    Public ReadOnly Porta As Integer
    Private ReadOnly vCaixa As String
    Private ReadOnly vProcesso As Process

    Public Sub New(ByVal pCaixa As String)
        vCaixa = IO.Path.Combine(IO.Path.GetTempPath, pCaixa)
        If IO.Directory.Exists(vCaixa) Then IO.Directory.Delete(vCaixa, True)
        Dim vLivre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        vLivre.Start()
        Porta = CType(vLivre.LocalEndpoint, Net.IPEndPoint).Port
        vLivre.Stop()
        vProcesso = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Porta & " -c aiosmtpd.handlers.Mailbox " & vCaixa) With {.UseShellExecute = False})
    End Sub

    ''' <summary>Espera (até 15 s) o servidor criar a caixa e aceitar conexões.</summary>
    Public Sub Espera()
        Dim vInicio As Date = Now
        Do Until IO.Directory.Exists(IO.Path.Combine(vCaixa, "new")) AndAlso Ouve() OrElse (Now - vInicio).TotalSeconds > 15
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Private Function Ouve() As Boolean
        Try
            Using c As New Net.Sockets.TcpClient("127.0.0.1", Porta)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    ''' <summary>O texto de cada mensagem recebida.</summary>
    Public Function Recebidas() As String()
        Return IO.Directory.GetFiles(IO.Path.Combine(vCaixa, "new")).Select(Function(a) IO.File.ReadAllText(a)).ToArray
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not vProcesso.HasExited Then vProcesso.Kill()
        vProcesso.WaitForExit()
    End Sub
End Class

''' <summary>Linhas que o teste cria e apaga ao fim: cada delete registrado roda no Dispose, o último registrado primeiro.</summary>
Public MustInherit Class ComLimpeza
    Implements IDisposable

    Protected ReadOnly cDados As New clsDados
    Private ReadOnly vLimpeza As New List(Of String)

    ''' <summary>Registra um delete para o fim do teste (antes dos registrados até aqui).</summary>
    Protected Sub Apaga(ByVal pSql As String)
        vLimpeza.Add(pSql)
    End Sub

    ''' <summary>Insere uma linha e devolve o id que o banco lhe deu; ela é apagada ao fim do teste.</summary>
    Protected Function Insere(ByVal pTabela As String, ByVal pChave As String, ByVal pColunas As String, ByVal pValores As String) As Integer
        Dim vId As Integer = CInt(Valor("insert into " & pTabela & " (" & pColunas & ") values (" & pValores & "); select last_insert_id()"))
        Apaga("delete from " & pTabela & " where " & pChave & " = " & vId)
        Return vId
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = vLimpeza.Count - 1 To 0 Step -1
            cDados.ExecutarComando(vLimpeza(i))
        Next
    End Sub
End Class
