Imports System.Windows.Forms

''' <summary>Falhas simples achadas nos trabalhos de início e sistema, cada uma com o caso que a mostrava.</summary>
<Collection("Banco")>
Public Class ParametrosEAuditoriaFalhasTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts logged in as
    ''' the administrator.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    <Fact>
    Public Sub IrParaASecaoDeImpressaoEscolhidaMostraAAbaDeImpressao()
        Using msg As New Mensagens, f As New frmParametros
            f.Show()
            ' Entries 5, 6 and 7 of cboAcesso are the three choices that lead to the print
            ' section.
            For Each item In {5, 6, 7}
                ' TabControl3 is put back on TabPage9 before each click. Finding TabPage7 selected
                ' afterwards can then only come from btnAcesso, not from the previous pass.
                f.TabControl3.SelectedTab = f.TabPage9
                f.cboAcesso.SelectedIndex = item
                f.btnAcesso.PerformClick()
                Assert.Same(f.TabPage3, f.TabControl1.SelectedTab)
                Assert.Same(f.TabPage7, f.TabControl3.SelectedTab)
            Next
            ' After the last pass, which is entry 7, the inner TabControl4 must show TabPage12.
            Assert.Same(f.TabPage12, f.TabControl4.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub LogDeAcessoGravaOIPDaEstacaoENaoODoServidor()
        ' Um servidor de dados que não é esta estação.
        Dim vServidor As String = vIPServer
        ' A loopback address other than this machine's own is set as the data server, so the
        ' server IP cannot match a local one. Finally restores the saved value even if gravaLog
        ' throws, because other code reads vIPServer.
        vIPServer = "127.0.0.2"
        Try
            gravaLog("admin", "ADMINISTRADOR", "frmTesteFA", "Teste", 1, "", 0, Nothing, Nothing, "tbteste", 1)
        Finally
            vIPServer = vServidor
        End Try
        Dim cDados As New clsDados
        ' The newest row for the test form name is taken by highest idlog. The rows are deleted
        ' before the asserts, so a failed assert leaves none behind.
        Dim vEstacao As String = CStr(cDados.RetornarDataSet("select estacao from tblog where formulario = 'frmTesteFA' order by idlog desc limit 1").Tables(0).Rows(0)(0))
        cDados.ExecutarComando("delete from tblog where formulario = 'frmTesteFA'")
        ' The expected value is the host name, then " IP: ", then one of this host's own resolved
        ' addresses. The text after the prefix must equal one of them.
        Dim vPrefixo As String = Net.Dns.GetHostName & " IP: "
        Assert.StartsWith(vPrefixo, vEstacao)
        Assert.Contains(vEstacao.Substring(vPrefixo.Length), Net.Dns.GetHostAddresses(Net.Dns.GetHostName).Select(Function(a) a.ToString))
    End Sub

End Class
