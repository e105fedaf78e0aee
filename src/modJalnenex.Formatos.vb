Imports System.Globalization

Partial Module modJalnenex

    ''' <summary>Tipos das propriedades (linhas) de um leiaute de laudo, gravados em tbexameslaudospropriedades.tipo.</summary>
    Public Enum TipoProprieadeLaudo
        Títulos = 0
        Campo = 1
        Observação = 2
        Técnica = 5
        labels_editaveis = 11
    End Enum

    ''' <summary>Data entre aspas no formato do MySQL ('yyyy-MM-dd' ou 'yyyy-MM-dd HH:mm:ss'); null quando vazia.</summary>
    Public Function FormatoDataSql(ByVal pData As Object) As String
        If pData Is Nothing OrElse IsDBNull(pData) OrElse Not IsDate(pData) Then Return "null"
        Dim vData As Date = CDate(pData)
        If vData = Date.MinValue Then Return "null"
        If vData.TimeOfDay.Ticks = 0 Then Return "'" & vData.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "'"
        Return "'" & vData.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
    End Function

    ''' <summary>Número com ponto decimal e sem separador de milhar, como o SQL espera; 0 quando vazio.</summary>
    Public Function FormatoDecimalSql(ByVal pValor As Object) As String
        If pValor Is Nothing OrElse IsDBNull(pValor) OrElse Trim(pValor.ToString) = "" Then Return "0"
        Dim vValor As Decimal
        If TypeOf pValor Is String Then
            vValor = Decimal.Parse(pValor, NumberStyles.Number, CultureInfo.CurrentCulture)
        Else
            vValor = CDec(pValor)
        End If
        Return vValor.ToString(CultureInfo.InvariantCulture)
    End Function

    Public Function formatoBoleano(ByVal pValor As Boolean) As String
        Return If(pValor, "1", "0")
    End Function

    ''' <summary>Idade em texto (anos; meses ou dias abaixo de um ano) de quem nasceu em pNascimento, na data pHoje.</summary>
    Public Function CalcularIdade(ByVal pNascimento As Date, ByVal pHoje As Date) As String
        Dim vMeses As Integer = (pHoje.Year - pNascimento.Year) * 12 + pHoje.Month - pNascimento.Month
        If pHoje.Day < pNascimento.Day Then vMeses -= 1
        If vMeses >= 12 Then Return (vMeses \ 12).ToString & " anos"
        If vMeses > 0 Then Return vMeses.ToString & " meses"
        Return CalcularIdadeDias(pNascimento, pHoje).ToString & " dias"
    End Function

    Public Function CalcularIdadeDias(ByVal pNascimento As Date, ByVal pHoje As Date) As Integer
        Return CInt((pHoje.Date - pNascimento.Date).TotalDays)
    End Function

    ''' <summary>Idade em dias: pUnidade 0 anos, 1 meses, 2 dias.</summary>
    Public Function idadedias(ByVal pIdade As Integer, ByVal pUnidade As Integer) As Integer
        Select Case pUnidade
            Case 0
                Return pIdade * 365
            Case 1
                Return pIdade * 30
            Case Else
                Return pIdade
        End Select
    End Function

    ''' <summary>O esquema do banco é o de db/jalnenex.sql, que já traz todas as tabelas desta versão.</summary>
    Public Function AtualizaVersaoBanco() As Boolean
        Return True
    End Function

    Public Function ExisteConexaoInternet(ByVal pEndereco As String) As Boolean
        Try
            Dim req As Net.HttpWebRequest = CType(Net.WebRequest.Create(pEndereco), Net.HttpWebRequest)
            req.Timeout = 3000
            Using resp As Net.WebResponse = req.GetResponse()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Os textos cifrados pelo sistema não são decifrados aqui: voltam como foram gravados.</summary>
    Public Function UnEncryptStr(ByVal pTexto As String, ByVal pChave As String) As String
        Return pTexto
    End Function

    ''' <summary>Lê do arquivo de configuração os dados de acesso ao servidor e monta strConexao.</summary>
    Public Sub CarregaDadosServidor()
        vIPServer = My.Settings.IPServer
        vPortaBase = My.Settings.PortaBase
        vUserBanco = My.Settings.UserBanco
        vPswBanco = My.Settings.PswBanco
        vDataBaseName = My.Settings.DataBaseName
        vIPServerWeb = My.Settings.IPServerWeb
        vPortaBaseWeb = My.Settings.PortaBaseWeb
        vUserBancoWeb = My.Settings.UserBancoWeb
        vPswBancoWeb = My.Settings.PswBancoWeb
        ' A conexão web abre a base do Jalnenex Monitor, onde as classes LM juntam, sem o nome da base, tbclientes,
        ' tbinstituicoes, tbrequisitantes, tbexames e tbmateriais; as classes Web escrevem na base web (vNomeEsquemaWeb & ".tbX").
        vDataBaseNameWeb = My.Settings.DataBaseNameMonitor
        vNomeEsquemaWeb = My.Settings.DataBaseNameWeb
        vSGBD = 1
        strConexao = ConexaoBaseLocal()
    End Sub

    ''' <summary>
    ''' Libera o laudo pIdLaudo (data, horário e usuário da liberação) e o assina com o funcionário do usuário que libera
    ''' (tbpedidoexameslaudosass, de onde os laudos impressos leem a imagem da assinatura); pLiberar falso desfaz as duas coisas.
    ''' </summary>
    Public Sub LiberarLaudo(ByVal pIdLaudo As Integer, ByVal pLiberar As Boolean)
        Dim l As New clnPedidosexameslaudos
        l.Buscar("idpedidoexamelaudo", pIdLaudo)
        If pLiberar Then
            l.dataliberacao = Date.Today
            l.horarioliberacao = Format(Now, "HH:mm")
            l.usuarioliberacao = varCodUsuario
        Else
            l.dataliberacao = Nothing
            l.horarioliberacao = ""
            l.usuarioliberacao = 0
        End If
        l.AtualizaStatus("L", pIdLaudo, "")
        Dim s As New clnPedidoexameslaudosass
        s.Buscar("idpedidosexameslaudo", pIdLaudo)
        If s.NumRegistros > 0 Then s.Excluir()
        Dim f As New clnFuncionarios
        f.Buscar("idusuario", varCodUsuario)
        If pLiberar And f.NumRegistros > 0 Then
            Dim vConteudo As DataRow = l.PesquisarLaudosLiberacao("tbpedidosexameslaudos.idpedidoexamelaudo", "=", CStr(pIdLaudo), "System.Integer").Tables(0).Rows(0)
            s.GravaAssinatura(pIdLaudo, f.idfuncionario, AssinarLaudo(pIdLaudo, vUsuario,
                l.dataliberacao.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), l.horarioliberacao, String.Join("|", vConteudo.ItemArray)))
        End If
    End Sub

End Module

''' <summary>Envia texto cru (EPL/ZPL) à impressora pelo spooler do sistema (lp -o raw).</summary>
Public Class RawPrinterHelper
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim psi As New ProcessStartInfo("lp", "-d """ & szPrinterName & """ -o raw")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(szString)
            p.StandardInput.Close()
            p.WaitForExit()
            Return p.ExitCode = 0
        End Using
    End Function
End Class

Public Class FuncoesModulo
End Class
