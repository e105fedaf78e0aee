Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>Início e sistema: login, usuários, grupos, telas e permissões, auditoria, cópia de segurança, servidor.</summary>
<Collection("Banco")>
Public Class AcessoECopiaDeSegurancaTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts from the
    ''' administrator login that EntraComoAdmin sets (vAdmin "3", user code 1).
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    <Fact>
    Public Sub LoginAceitaSenhaDoBancoERecusaSenhaErrada()
        ' Clears the login state first, so the asserts below pass only if frmLogin itself sets
        ' LoginSis and vAdmin.
        LoginSis = False
        vAdmin = ""
        Using msg As New Mensagens, f As New frmLogin
            f.Show()
            f.txtUsuario.Text = "admin"
            f.txtSenha.Text = "errada"
            ' A wrong password must show the invalid-login message and leave LoginSis False.
            f.cmdOk.PerformClick()
            Assert.True(msg.Contem("Usuário ou senha inválidos"))
            Assert.False(LoginSis)
            f.txtSenha.Text = "admin"
            ' The same form instance takes the second attempt. After it, the asserts expect the
            ' admin profile "3", user code 1 and the company name "LABORATORIO" held in the test
            ' database.
            f.cmdOk.PerformClick()
        End Using
        Assert.True(LoginSis)
        Assert.Equal("3", vAdmin)
        Assert.Equal(1, varCodUsuario)
        Assert.Equal("LABORATORIO", vNomeRazao)
    End Sub

    <Fact>
    Public Sub UsuarioIncluidoRecebePermissoesDoGrupoESemNomeERecusado()
        Dim cDados As New clsDados
        ' Removes a user left by an earlier run, so the Assert.Null below only sees what this test
        ' writes.
        cDados.ExecutarComando("delete from tbusuarios where usuario = 'teste.p1'")
        Using msg As New Mensagens, f As New frmUsuarios
            f.Show()
            f.txtusuario.Text = "teste.p1"
            f.txtsenhausuario.Text = "s1"
            f.txtconfirmasenha.Text = "s1"
            ' The group is given both as the combo text and as id 1 in the label. Group 1 is the
            ' one whose tbalcadasgrupo rows are counted later.
            f.cboidgrupousuario.Text = "ADMINISTRADORES"
            f.lblidgrupousuario.Text = "1"
            ' The first click has no name, so it must be refused with "Informe o nome" and write
            ' no tbusuarios row.
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Informe o nome"))
            Assert.Null(Valor("select idusuario from tbusuarios where usuario = 'teste.p1'"))

            f.txtnome.Text = "USUARIO TESTE"
            f.cmdIncluir.PerformClick()
            ' The second argument joins every captured message, so a failing assert shows what the
            ' screen actually said.
            Assert.True(msg.Contem("Usuário incluído"), String.Join(" | ", msg.Textos))
        End Using
        Dim vId As Object = Valor("select idusuario from tbusuarios where usuario = 'teste.p1'")
        Assert.NotNull(vId)
        Assert.Equal("s1", Valor("select senhausuario from tbusuarios where idusuario = @id", New MySqlParameter("@id", vId)))
        ' The new user must get one tbalcadas row per tbalcadasgrupo row of group 1. For example,
        ' a group with 12 permissions gives the user 12.
        Assert.Equal(Valor("select count(*) from tbalcadasgrupo where idgrupousuario = 1"), Valor("select count(*) from tbalcadas where idusuario = @id", New MySqlParameter("@id", vId)))
        ' Permissions are deleted before the user row they point to.
        cDados.ExecutarComando("delete from tbalcadas where idusuario = @id", New MySqlParameter("@id", vId))
        cDados.ExecutarComando("delete from tbusuarios where idusuario = @id", New MySqlParameter("@id", vId))
    End Sub

    <Fact>
    Public Sub PermissaoGravadaNaTelaDeUsuariosEAplicadaPorPodeAcessar()
        Dim cDados As New clsDados
        cDados.ExecutarComando("delete from tbformularios where nomeform = 'frmTesteP1'")
        cDados.ExecutarComando("delete from tbusuarios where usuario = 'acesso.p1'")
        Using msg As New Mensagens
            Using t As New frmFormularios
                t.Show()
                t.txtnomeform.Text = "frmTesteP1"
                t.txtdescricaoform.Text = "Tela de teste"
                ' Registers the screen through frmFormularios, so it gets an idformulario that
                ' appears in the permission grid.
                t.cmdIncluir.PerformClick()
            End Using
            Dim vIdForm As Integer = Valor("select idformulario from tbformularios where nomeform = 'frmTesteP1'")
            ' The user is written directly through clnUsuarios with perfilsistema 0, not through
            ' the screen. BuscarCod then gives its id.
            Dim u As New clnUsuarios With {.usuario = "acesso.p1", .nome = "ACESSO", .perfilsistema = 0, .idgrupousuario = 1, .senhausuario = "x", .motivobloqueio = "", .dataativacao = Date.Today}
            u.Gravar()
            Dim vIdUsu As Integer = u.BuscarCod
            Using f As New frmUsuarios
                f.Show()
                ' Como o clique do usuário na linha dele na grade de pesquisa.
                Dim vLinha As Integer = f.dgvPesquisa.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idusuario").Value) = vIdUsu).Index
                ' The double-click handler is private, so it is called by reflection with column 0
                ' and the user's row index, as if the user had double-clicked that row.
                f.GetType.GetMethod("dgvPesquisa_CellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.dgvPesquisa, New DataGridViewCellEventArgs(0, vLinha)})
                ' cmdIncluirTelas fills dgvAlcadas. Only the frmTesteP1 row gets acessar = 1
                ' before cmdAlterar saves the grid.
                f.cmdIncluirTelas.PerformClick()
                For Each r As DataGridViewRow In f.dgvAlcadas.Rows
                    If CInt(r.Cells("idformulario").Value) = vIdForm Then r.Cells("acessar").Value = 1
                Next
                f.cmdAlterar.PerformClick()
            End Using
            ' Acts as that user with a non-admin profile, so PodeAcessar's answer follows the
            ' user's tbalcadas rows, as the True/False pair below shows.
            vAdmin = "0"
            varCodUsuario = vIdUsu
            Assert.True(PodeAcessar("frmTesteP1"))
            ' Clearing acessar in the table, without the screen, must turn the answer to False and
            ' show the denial message.
            cDados.ExecutarComando("update tbalcadas set acessar = 0 where idusuario = @u", New MySqlParameter("@u", vIdUsu))
            Assert.False(PodeAcessar("frmTesteP1"))
            Assert.True(msg.Contem("Você não tem acesso a este formulário"))
            ' Returns to the administrator login set in the constructor before cleaning up.
            vAdmin = "3"
            varCodUsuario = 1
            cDados.ExecutarComando("delete from tbalcadas where idusuario = @u", New MySqlParameter("@u", vIdUsu))
            cDados.ExecutarComando("delete from tbusuarios where idusuario = @u", New MySqlParameter("@u", vIdUsu))
            ' Deletes in dependency order: permissions, then the user, then the screen.
            cDados.ExecutarComando("delete from tbformularios where idformulario = @f", New MySqlParameter("@f", vIdForm))
        End Using
    End Sub

    <Fact>
    Public Sub GrupoIncluidoAlteradoEExcluido()
        Dim cDados As New clsDados
        ' The LIKE pattern also removes the renamed "GRUPO P1 ALTERADO" left by an earlier run.
        cDados.ExecutarComando("delete from tbgrupousuarios where descricao like 'GRUPO P1%'")
        Using msg As New Mensagens, f As New frmGrupousuarios
            f.Show()
            ' An empty description must be refused before anything is written.
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Informe a descrição do grupo"))
            f.txtdescricao.Text = "GRUPO P1"
            f.cmdIncluir.PerformClick()
            ' The id is found by description and then used to check the update and the delete of
            ' that same row.
            Dim vId As Object = Valor("select idgrupousuario from tbgrupousuarios where descricao = 'GRUPO P1'")
            Assert.NotNull(vId)
            f.txtdescricao.Text = "GRUPO P1 ALTERADO"
            f.cmdAlterar.PerformClick()
            Assert.Equal("GRUPO P1 ALTERADO", Valor("select descricao from tbgrupousuarios where idgrupousuario = @id", New MySqlParameter("@id", vId)))
            ' Deletes the group that is still loaded in the form; the row must be gone afterwards.
            f.cmdExcluir.PerformClick()
            Assert.Null(Valor("select idgrupousuario from tbgrupousuarios where idgrupousuario = @id", New MySqlParameter("@id", vId)))
        End Using
    End Sub

    <Fact>
    Public Sub CopiaDeSegurancaGravaArquivoERegistroDoDia()
        ' A fixed temp folder is emptied first, so the backup leaves exactly one file there for
        ' Single below.
        Dim vPasta As String = IO.Path.Combine(IO.Path.GetTempPath, "jalnenex-bkp-teste")
        IO.Directory.CreateDirectory(vPasta)
        For Each a As String In IO.Directory.GetFiles(vPasta) : IO.File.Delete(a) : Next
        Dim cDados As New clsDados
        ' Removes the marker row so that the backup is taken without it.
        cDados.ExecutarComando("delete from tbgrupousuarios where descricao = 'MARCA P1'")
        Using msg As New Mensagens, f As New frmBackup
            f.Show()
            f.txtpasta.Text = vPasta
            f.cmdBackup.PerformClick()
            Assert.True(msg.Contem("Cópia de segurança concluída"), String.Join(" | ", msg.Textos))
        End Using
        ' Single throws if the backup wrote no file or more than one.
        Dim vArquivo As String = IO.Directory.GetFiles(vPasta).Single
        Assert.Contains("CREATE TABLE", IO.File.ReadAllText(vArquivo))
        Dim b As New clnBackups
        ' Looks up backup records by the "data" column with today's date in SQL format; at least
        ' one must exist.
        b.Buscar("data", FormatoDataSql(Date.Today))
        Assert.True(b.NumRegistros > 0)

        ' A restauração devolve o banco ao estado da cópia: a linha gravada depois dela some.
        cDados.ExecutarComando("insert into tbgrupousuarios (descricao, observacoes) values ('MARCA P1', '')")
        ' Restoring the file must bring back the state at backup time, so the marker inserted
        ' afterwards must disappear.
        Using msg As New Mensagens, f As New frmRestore
            f.Show()
            f.txtarquivo.Text = vArquivo
            f.cmdRestaurar.PerformClick()
            Assert.True(msg.Contem("Restauração concluída"), String.Join(" | ", msg.Textos))
        End Using
        Assert.Null(Valor("select idgrupousuario from tbgrupousuarios where descricao = 'MARCA P1'"))
    End Sub

    <Fact>
    Public Sub DadosDoServidorGravadosRefazemAConexao()
        ' Keeps the current database name so the last step can write it back.
        Dim vBanco As String = vDataBaseName
        Using msg As New Mensagens, f As New frmDadosSGBD
            f.Show()
            Assert.Equal(vBanco, f.txtDataBaseName.Text)
            ' A non-numeric port must be refused with "Informe uma porta válida".
            f.txtPortaBase.Text = "porta"
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Informe uma porta válida"))
            f.txtPortaBase.Text = "3306"
            ' Saving a different database name must rebuild strConexao to contain
            ' "database=jalnenexweb;".
            f.txtDataBaseName.Text = "jalnenexweb"
            f.cmdGravar.PerformClick()
        End Using
        Assert.Contains("database=jalnenexweb;", strConexao)
        ' The reopened form must show the saved name. The original name is then saved again, so
        ' later tests connect to the original database.
        Using msg As New Mensagens, f As New frmDadosSGBD
            f.Show()
            Assert.Equal("jalnenexweb", f.txtDataBaseName.Text)
            f.txtDataBaseName.Text = vBanco
            f.cmdGravar.PerformClick()
        End Using
        Assert.Contains("database=" & vBanco & ";", strConexao)
    End Sub

    <Fact>
    Public Sub AuditoriaMostraOsRegistrosDaTelaDona()
        ' Writes one log row for screen frmTesteLog and record 987654. The grid below must list
        ' exactly this row, with action "Alterou Registro".
        gravaLog("admin", "ADMINISTRADOR", "frmTesteLog", "Teste", 3, "", 987654, Nothing, Nothing, "tbteste", 1)
        ' frmConsultaLog is given an owner holding a txtCodigo of 987654 and a Tag naming the
        ' screen. The test expects only that screen's rows for that record.
        Using dona As New Form, codigo As New TextBox With {.Name = "txtCodigo", .Text = "987654"}
            dona.Controls.Add(codigo)
            dona.Show()
            Using f As New frmConsultaLog
                f.Owner = dona
                f.Tag = "frmTesteLog"
                f.Show()
                Assert.Equal(1, f.dgvLog.Rows.Count)
                Assert.Equal("Alterou Registro", f.dgvLog.Rows(0).Cells("acao").Value)
            End Using
        End Using
        Dim cDados As New clsDados
        ' Removes the log rows for the test screen.
        cDados.ExecutarComando("delete from tblog where formulario = 'frmTesteLog'")
    End Sub

End Class
