Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Janela principal (mdiMenuPrinJalnenex). O Load dela faz a verificação da licença, que encerra um programa sem
''' licença; os testes começam depois dela: a janela é criada (com o identificador) sem ser mostrada, e o Load não
''' corre. Os menus são acionados como o usuário os clica.
''' </summary>
<Collection("Banco")>
Public Class JanelaPrincipalTests
    Implements IDisposable

    ''' <summary>
    ''' Settings are fetched by reflection from the application assembly's My.MySettings.Default and
    ''' held as Object. Members such as mostrarBarraFerramentas and Reload are therefore late-bound
    ''' and resolved at run time. One instance is shared by every test in the class.
    ''' </summary>
    Private Shared ReadOnly vConfig As Object = GetType(clsDados).Assembly.GetType("Jalnenex.My.MySettings").GetProperty("Default").GetValue(Nothing)
    Private ReadOnly vPrincipal As mdiMenuPrinJalnenex

    ''' <summary>
    ''' Session globals are set before the main form is fetched, so each test starts from the same
    ''' state that Dispose puts back.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
        varCodUsuario = 1
        LoginSis = True
        vPrincipal = Padrao("mdiMenuPrinJalnenex")
        Dim vIdentificador As IntPtr = vPrincipal.Handle
    End Sub

    ' Visível como foi pedido, mesmo com a janela principal escondida (campo do controle no Mono).
    Private Shared Function VisivelComoPedido(ByVal pControle As Control) As Boolean
        ' GetValue returns Object, which is converted to Boolean. This only works where Control
        ' has this private field; elsewhere GetField returns Nothing and the call throws.
        Return GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pControle)
    End Function

    ''' <summary>
    ''' Built again on every call, so each assertion sees the MDI children open at that moment, by
    ''' form Name.
    ''' </summary>
    Private Function Filhas() As String()
        Return vPrincipal.MdiChildren.Select(Function(f) f.Name).ToArray
    End Function

    ''' <summary>
    ''' Children are closed through the menu before the main form is disposed. Clearing the Padrao
    ''' entry makes the next test get a new main form. The globals a test may change, such as the
    ''' ones set in the access test, are restored.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        vPrincipal.CloseAllToolStripMenuItem.PerformClick()
        vPrincipal.Dispose()
        Padrao("mdiMenuPrinJalnenex") = Nothing
        vAdmin = "3"
        varCodUsuario = 1
    End Sub

    <Fact>
    Public Sub MenuDeCadastroAbreATelaComoFilhaSoComAcesso()
        ' Opened before any click, so message boxes raised by the menus are answered and recorded
        ' instead of blocking the test.
        Using msg As New Mensagens
            vPrincipal.SeçõesToolStripMenuItem.PerformClick()
            Assert.Contains("frmSecoes", Filhas)
            ' The screen opened by the menu is the same instance Padrao hands back, with the main
            ' window as its MDI parent.
            Assert.Same(vPrincipal, Padrao("frmSecoes").MdiParent)

            ' Usuário comum sem a tela cadastrada nas alçadas dele.
            vAdmin = "0"
            varCodUsuario = -1
            vPrincipal.UnidadesToolStripMenuItem.PerformClick()
            Assert.DoesNotContain("frmUnidades", Filhas)
            Assert.True(msg.Contem("Este formulário não está cadastrado para você."), String.Join(" | ", msg.Textos))
        End Using
    End Sub

    <Fact>
    Public Sub BarrasDeFerramentasEDeStatusFicamNasConfiguracoes()
        ' The stored values are kept so that Finally can write them back and Save them, because
        ' the clicks below persist their changes.
        Dim vFerramentas As Boolean = vConfig.mostrarBarraFerramentas, vStatus As Boolean = vConfig.mostrarBarraStatus
        Try
            ' Both items are forced to checked first, so the click under test starts from "on"
            ' whatever the stored settings were.
            vPrincipal.ToolBarToolStripMenuItem.Checked = True
            vPrincipal.StatusBarToolStripMenuItem.Checked = True
            vPrincipal.ToolBarToolStripMenuItem.PerformClick()
            vPrincipal.StatusBarToolStripMenuItem.PerformClick()
            ' Reload rereads the stored settings, so the asserts check what the clicks saved and
            ' not only what is held in memory.
            vConfig.Reload()
            Assert.False(vConfig.mostrarBarraFerramentas)
            Assert.False(vConfig.mostrarBarraStatus)
            Assert.False(VisivelComoPedido(vPrincipal.toolStripMnu))
            Assert.False(VisivelComoPedido(vPrincipal.StatusStrip))

            vPrincipal.ToolBarToolStripMenuItem.PerformClick()
            vConfig.Reload()
            Assert.True(vConfig.mostrarBarraFerramentas)
            Assert.True(VisivelComoPedido(vPrincipal.toolStripMnu))
        Finally
            vConfig.mostrarBarraFerramentas = vFerramentas
            vConfig.mostrarBarraStatus = vStatus
            vConfig.Save()
        End Try
    End Sub

    <Fact>
    Public Sub CascataEFecharTodasAgemNasJanelasFilhas()
        vPrincipal.SeçõesToolStripMenuItem.PerformClick()
        vPrincipal.UnidadesToolStripMenuItem.PerformClick()
        Dim a As Form = Padrao("frmSecoes"), b As Form = Padrao("frmUnidades")
        ' Both forms are put at the same point, so Cascade has to separate them and move at least
        ' one of them left of 300.
        a.Location = New Drawing.Point(300, 300)
        b.Location = New Drawing.Point(300, 300)
        vPrincipal.CascadeToolStripMenuItem.PerformClick()
        Assert.NotEqual(a.Location, b.Location)
        Assert.True(Math.Min(a.Left, b.Left) < 300)

        vPrincipal.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(vPrincipal.MdiChildren)
        Assert.True(a.IsDisposed And b.IsDisposed)
    End Sub

    ' Pela barra de ferramentas e pelo menu Arquivo > Mudar de usuário.
    <Theory>
    <InlineData("btnLogOffMenu")>
    <InlineData("MudarDeUsuárioToolStripMenuItem")>
    Public Sub TrocarUsuarioMostraOLoginEEntraDeNovo(pItem As String)
        ' Changed beforehand, so the label asserted at the end does not come from the starting
        ' session.
        vOperador = "OUTRO"
        Dim vViuLogin As Boolean = False
        ' WinForms timer ticks run on the UI thread, so this handler can only act while the click
        ' on the menu item is inside a modal message loop. There it fills in and confirms the
        ' login form and closes any new-user notice.
        Using msg As New Mensagens, vRelogio As New Timer With {.Interval = 100}
            AddHandler vRelogio.Tick, Sub()
                                          Dim l As frmLogin = Application.OpenForms.OfType(Of frmLogin).FirstOrDefault(Function(x) x.Visible)
                                          If l IsNot Nothing Then
                                              vViuLogin = True
                                              l.txtUsuario.Text = "admin"
                                              l.txtSenha.Text = "admin"
                                              l.cmdOk.PerformClick()
                                          End If
                                          For Each a As frmAvisoNovoUsuario In Application.OpenForms.OfType(Of frmAvisoNovoUsuario).Where(Function(x) x.Visible).ToList
                                              a.Close()
                                          Next
                                      End Sub
            vRelogio.Start()
            ' The item is looked up by name through reflection, so one theory covers both the
            ' toolbar button and the menu item. The click returns only after the login has
            ' finished.
            CType(vPrincipal.GetType.GetProperty(pItem, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(vPrincipal), ToolStripItem).PerformClick()
        End Using
        Assert.True(vViuLogin)
        Assert.True(LoginSis)
        Assert.Equal("Usuários Sistema: ADMINISTRADOR", vPrincipal.tsStLUsuario.Text)
    End Sub

    <Fact>
    Public Sub ConfiguraMenuSegueAsConfiguracoesEOModuloVeterinario()
        ' Finally restores both values in memory only; unlike the toolbar test, nothing is saved
        ' here.
        Dim vFerramentas As Boolean = vConfig.mostrarBarraFerramentas, vVet As Boolean = vHabilitarVet
        Try
            vConfig.mostrarBarraFerramentas = True
            vHabilitarVet = False
            ' Called directly, because Load never runs on this form. The first pass has the
            ' toolbar on and the veterinary module off; the second pass inverts both.
            configuraMenu()
            Assert.True(vPrincipal.ToolBarToolStripMenuItem.Checked)
            Assert.Contains("frmMenuAlternativo", Filhas)
            Assert.False(vPrincipal.TabelasMóduloVeterinárioToolStripMenuItem.Enabled)

            vConfig.mostrarBarraFerramentas = False
            vHabilitarVet = True
            configuraMenu()
            Assert.False(vPrincipal.ToolBarToolStripMenuItem.Checked)
            Assert.DoesNotContain("frmMenuAlternativo", Filhas)
            Assert.False(VisivelComoPedido(vPrincipal.toolStripMnu))
            Assert.True(vPrincipal.TabelasMóduloVeterinárioToolStripMenuItem.Enabled)
        Finally
            vConfig.mostrarBarraFerramentas = vFerramentas
            vHabilitarVet = vVet
        End Try
    End Sub
End Class
