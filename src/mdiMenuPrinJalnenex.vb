' Main MDI parent window for the application: each menu item and toolbar button opens a child form
' inside it, but only when PodeAcessar approves the given key, and toolbar buttons reuse the
' matching menu handler so that check is written once. Leaving goes through one exit handler that,
' when vRunAtServer is set, may start a backup before closing, using the shared flag
' vFazerbkpDireto to mark a forced backup. The visibility of the toolbar and status bar is written
' to My.Settings so it carries over between runs. Each time the window is activated while LoginSis
' is False, it shows the login dialog modally and then updates the user label in the status bar.
Partial Public Class mdiMenuPrinJalnenex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared exit path for the menu item and btnSairMenu. A backup prompt is considered only when
    ''' running at the server, on Monday, Wednesday or Friday, and when no backup record exists for
    ''' today; otherwise the application exits at once. For example, on a Tuesday it exits directly,
    ''' and on a Wednesday with no record the user is asked, and answering No still exits.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' Cleared on every exit attempt so a True left from an earlier Friday run is not reused;
        ' it is set only on the forced weekly path below.
        vFazerbkpDireto = False

        If vRunAtServer Then
            ' Or is not short-circuiting, so all three day comparisons are evaluated; the result
            ' is the same as with OrElse.
            If Date.Today.DayOfWeek = DayOfWeek.Monday Or _
               Date.Today.DayOfWeek = DayOfWeek.Wednesday Or _
               Date.Today.DayOfWeek = DayOfWeek.Friday Then
                Dim objBkp As New clnBackups
                ' Looks up backup records whose "data" field matches today's date, formatted by
                ' FormatoDataSql for the query; a count of zero means no backup was recorded
                ' today.
                objBkp.Buscar("data", FormatoDataSql(Date.Today))
                If objBkp.NumRegistros = 0 Then

                    ' Friday backups are not optional: the user only gets an informational
                    ' message, with no choice to skip.
                    If Date.Today.DayOfWeek = DayOfWeek.Friday Then
                        ' Set before the backup handler is called so that handler can tell a
                        ' forced weekly backup from one the user chose.
                        vFazerbkpDireto = True
                        MsgBox("Será realizada cópia semanal de segurança do sistema", MsgBoxStyle.Exclamation, "Cópia de segurança dos dados")
                        CópiaDeSegurançaToolStripMenuItem_Click(sender, e)
                        ' Returns without calling Application.Exit, so after a backup starts here
                        ' the application is not closed by this handler.
                        Exit Sub
                    Else
                        ' Monday and Wednesday only recommend a backup; answering No falls through
                        ' to Application.Exit.
                        If MsgBox("Recomendamos realizar cópia de segurança antes de fechar o sistema." & Chr(13) & " Confirma?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Backup de Dados") = MsgBoxResult.Yes Then
                            CópiaDeSegurançaToolStripMenuItem_Click(sender, e)
                            Exit Sub
                        End If
                    End If

                End If

            End If
        End If

        ' Reached when not running at the server, on other weekdays, when a backup already exists
        ' for today, or when the user declines the backup.
        Application.Exit()

    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        Dim ChildForm As Form
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Although the name suggests a "New" button, this handles btnPedidosMenu and opens orders
    ''' through the same handler as the menu, with the same permission check.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPedidosMenu.Click
        pedidosMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The new Checked state is saved to My.Settings right away, so the toolbar keeps this
    ''' visibility the next time the application starts.
    ''' </summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        My.Settings.mostrarBarraFerramentas = Me.ToolBarToolStripMenuItem.Checked
        My.Settings.Save()
        Me.toolStripMnu.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as the toolbar item: the state is saved first, and then the status strip is
    ''' shown or hidden.
    ''' </summary>
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        My.Settings.mostrarBarraStatus = Me.StatusBarToolStripMenuItem.Checked
        My.Settings.Save()
        Me.StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Sends the toolbar exit button through the full exit logic, including the backup check,
    ''' instead of calling Application.Exit directly.
    ''' </summary>
    Private Sub btnSairMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSairMenu.Click
        ExitToolsStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SeçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeçõesToolStripMenuItem.Click

        ' Pattern used by every form-opening item: the form's name is passed to PodeAcessar, and
        ' only on True is the form made an MDI child of this window and shown; if access is
        ' refused, nothing happens.
        If PodeAcessar("frmSecoes") Then
            frmSecoes.MdiParent = Me
            frmSecoes.Show()
        End If

    End Sub
    Private Sub MetodologiasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetodologiasToolStripMenuItem.Click

        If PodeAcessar("frmMetodologias") Then
            frmMetodologias.MdiParent = Me
            frmMetodologias.Show()
        End If

    End Sub
    Private Sub MateriaisParaColetaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MateriaisParaColetaToolStripMenuItem.Click
        If PodeAcessar("frmMateriais") Then
            frmMateriais.MdiParent = Me
            frmMateriais.Show()
        End If
    End Sub

    Private Sub UnidadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesToolStripMenuItem.Click
        If PodeAcessar("frmUnidades") Then
            frmUnidades.MdiParent = Me
            frmUnidades.Show()
        End If
    End Sub

    Private Sub clientesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clientesMenu.Click

        If PodeAcessar("frmClientes") Then
            frmClientes.MdiParent = Me
            frmClientes.Show()
        End If

    End Sub

    ''' <summary>
    ''' Toolbar shortcut that reuses the clients menu handler, so the permission check stays in one
    ''' place.
    ''' </summary>
    Private Sub btnClientesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientesMenu.Click
        clientesMenu_Click(sender, e)
    End Sub

    Private Sub CEPsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CEPsToolStripMenuItem.Click

        ' The permission key keeps the same capitalisation as the form name, "FrmCep", so any
        ' matching of keys relies on this exact string.
        If PodeAcessar("FrmCep") Then
            FrmCep.MdiParent = Me
            FrmCep.Show()
        End If

    End Sub

    Private Sub GrupoCBOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupoCBOToolStripMenuItem.Click

        If PodeAcessar("frmCbogrupo") Then
            frmCbogrupo.MdiParent = Me
            frmCbogrupo.Show()
        End If

    End Sub
    Private Sub CBOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBOSToolStripMenuItem.Click
        If PodeAcessar("frmCbo") Then
            frmCbo.MdiParent = Me
            frmCbo.Show()
        End If
    End Sub

    Private Sub ConselhosDeClasseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConselhosDeClasseToolStripMenuItem.Click
        If PodeAcessar("frmConselhos") Then
            frmConselhos.MdiParent = Me
            frmConselhos.Show()
        End If
    End Sub

    Private Sub requisitantesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles requisitantesMenu.Click
        If PodeAcessar("frmRequisitantes") Then
            frmRequisitantes.MdiParent = Me
            frmRequisitantes.Show()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar shortcut that reuses the requesters menu handler.
    ''' </summary>
    Private Sub btnRequisitantes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequisitantes.Click
        requisitantesMenu_Click(sender, e)
    End Sub

    Private Sub MateriaisParaColetaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AparelhosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AparelhosToolStripMenuItem.Click
        If PodeAcessar("frmAparelhos") Then
            frmAparelhos.MdiParent = Me
            frmAparelhos.Show()
        End If
    End Sub

    Private Sub TextosCodificadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextosCodificadosToolStripMenuItem.Click
        If PodeAcessar("frmTextoscodificados") Then
            frmTextoscodificados.MdiParent = Me
            frmTextoscodificados.Show()
        End If
    End Sub

    Private Sub TabelaDePreçosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelaDePreçosToolStripMenuItem.Click
        If PodeAcessar("frmTabeladeprecos") Then
            frmTabeladeprecos.MdiParent = Me
            frmTabeladeprecos.Show()
        End If
    End Sub

    Private Sub PostosDeColetasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostosDeColetasToolStripMenuItem.Click
        If PodeAcessar("frmPostosdecoleta") Then
            frmPostosdecoleta.MdiParent = Me
            frmPostosdecoleta.Show()
        End If
    End Sub

    Private Sub MunicípiosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MunicípiosToolStripMenuItem.Click
        If PodeAcessar("frmMunicipio") Then
            frmMunicipio.MdiParent = Me
            frmMunicipio.Show()
        End If
    End Sub

    Private Sub ExamesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamesToolStripMenuItem.Click
        If PodeAcessar("frmExames") Then
            frmExames.MdiParent = Me
            frmExames.Show()
        End If
    End Sub

    ''' <summary>
    ''' This item opens frmConvenios, while InstituiçõesToolStripMenuItem further down opens
    ''' frmInstituicoes, so the two similarly named entries lead to different forms.
    ''' </summary>
    Private Sub instituicoesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles instituicoesMenu.Click
        If PodeAcessar("frmConvenios") Then
            frmConvenios.MdiParent = Me
            frmConvenios.Show()
        End If
    End Sub

    Private Sub FeriadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeriadosToolStripMenuItem.Click
        If PodeAcessar("frmFeriados") Then
            frmFeriados.MdiParent = Me
            frmFeriados.Show()
        End If
    End Sub

    Private Sub UsuáriosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuáriosToolStripMenuItem1.Click
        If PodeAcessar("frmUsuarios") Then
            frmUsuarios.MdiParent = Me
            frmUsuarios.Show()
        End If
    End Sub

    Private Sub GruposDeUsuáriosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GruposDeUsuáriosToolStripMenuItem1.Click
        If PodeAcessar("frmGrupousuarios") Then
            frmGrupousuarios.MdiParent = Me
            frmGrupousuarios.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens the form whose entries are used as permission keys, such as the form names passed to
    ''' PodeAcessar.
    ''' </summary>
    Private Sub CadastroDeTelasDoSistemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CadastroDeTelasDoSistemaToolStripMenuItem.Click
        If PodeAcessar("frmFormularios") Then
            frmFormularios.MdiParent = Me
            frmFormularios.Show()
        End If
    End Sub

    Private Sub MedicamentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedicamentosToolStripMenuItem.Click
        If PodeAcessar("frmMedicamentos") Then
            frmMedicamentos.MdiParent = Me 'MEDICAMENTOS
            frmMedicamentos.Show()
        End If
    End Sub

    Private Sub ImportaçãoDeArquivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaçãoDeArquivosToolStripMenuItem.Click
        If PodeAcessar("frmImporta") Then
            frmImporta.MdiParent = Me
            frmImporta.Show()
        End If
    End Sub
    Private Sub LogradourosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogradourosToolStripMenuItem.Click
        If PodeAcessar("frmTipologradouro") Then
            frmTipologradouro.MdiParent = Me
            frmTipologradouro.Show()
        End If
    End Sub


    Private Sub EmpregadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpregadosToolStripMenuItem.Click
        If PodeAcessar("frmFuncionarios") Then
            frmFuncionarios.MdiParent = Me
            frmFuncionarios.Show()
        End If
    End Sub

    Private Sub MateriaisEspeciaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MateriaisEspeciaisToolStripMenuItem.Click
        If PodeAcessar("frmMateriaisespeciais") Then
            frmMateriaisespeciais.MdiParent = Me
            frmMateriaisespeciais.Show()
        End If
    End Sub

    Private Sub InstituiçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstituiçõesToolStripMenuItem.Click
        If PodeAcessar("frmInstituicoes") Then
            frmInstituicoes.MdiParent = Me
            frmInstituicoes.Show()
        End If
    End Sub
    ''' <summary>
    ''' Toolbar shortcut that opens frmInstituicoes through the menu handler, not frmConvenios.
    ''' </summary>
    Private Sub btnInstituicoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstituicoes.Click
        InstituiçõesToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pedidosMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pedidosMenu.Click
        If PodeAcessar("frmPedidos") Then
            frmPedidos.MdiParent = Me
            frmPedidos.Show()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other items, the permission key is "IMPRESSAO" rather than the form's name, and
    ''' fecharJanela runs before the check, so it runs even when access is then refused.
    ''' </summary>
    Private Sub impressaoExameMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles impressaoExameMenu.Click
        fecharJanela(frmResultados)
        If PodeAcessar("IMPRESSAO") Then
            frmResultados.MdiParent = Me
            ' The Tag receives the same "IMPRESSAO" string used as the permission key, marking
            ' this opening of frmResultados.
            frmResultados.Tag = "IMPRESSAO"
            frmResultados.Show()
        End If
    End Sub

    Private Sub AtualizarVersãoDoBancoDeDadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarVersãoDoBancoDeDadosToolStripMenuItem.Click
        AtualizaVersaoBanco()
    End Sub

    Private Sub ParâmetrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParâmetrosToolStripMenuItem.Click
        If PodeAcessar("frmParametros") Then
            frmParametros.MdiParent = Me
            frmParametros.Show()
        End If
    End Sub

    ''' <summary>
    ''' Activated fires every time this window gains focus, so the LoginSis test makes the login
    ''' appear only while no one is logged in; if the dialog closes with LoginSis still False, the
    ''' next activation shows it again.
    ''' </summary>
    Private Sub mdiMenuPrinJalnenex_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Any runtime error in this handler jumps to the erro label just before End Sub and is
        ' dropped without a message.
        On Error GoTo erro
        If Not LoginSis Then
            ' ShowDialog blocks until the login form closes, so the label update and the notice
            ' check below run only afterwards, using the vOperador value that the login left in
            ' place.
            frmLogin.ShowDialog()
            tsStLUsuario.Text = "Usuários Sistema: " & Trim(vOperador)
            checaSeJaLeuAviso()
        End If
        ' Leaves before the erro label on the normal path; since the label is empty, both paths
        ' end in the same way.
        Return
erro:
    End Sub
End Class
