Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Falhas corrigidas nos cadastros, nos usuários e na integração: cada teste faz o trabalho
''' pela tela do programa e confere as linhas gravadas. Os registros de cada teste têm nomes únicos e são apagados.
''' </summary>
<Collection("Banco")>
Public Class CadastrosEIntegracaoFalhasTests
    Inherits ComLimpeza

    ''' <summary>
    ''' The suffix is " F27" plus six uppercase hex characters, for example " F27A1B2C3". It makes
    ''' every name unique to this test instance, so its rows can be found and removed.
    ''' </summary>
    Private ReadOnly vSufixo As String = " F27" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    ''' <summary>
    ''' Each test gets a new instance. The deletes registered through Apaga and Insere run in
    ''' reverse order when ComLimpeza's Dispose runs.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    ''' <summary>
    ''' Find also searches nested containers. Single throws if the name is missing or appears twice,
    ''' so a renamed control makes the test fail.
    ''' </summary>
    Private Shared Function Campo(ByVal pTela As Form, ByVal pNome As String) As Control
        Return pTela.Controls.Find(pNome, True).Single
    End Function

    ''' <summary>Uma imagem pequena num arquivo temporário (o arquivo que o usuário escolhe).</summary>
    Private Shared Function ArquivoDeImagem(ByVal pNome As String) As String
        ' The file sits in the temp folder under a fixed name and is overwritten each run. The
        ' 60x20 bitmap with a blue line gives non-blank bytes to compare with the stored blob.
        Dim vArquivo As String = IO.Path.Combine(IO.Path.GetTempPath, pNome & ".png")
        Using b As New Drawing.Bitmap(60, 20)
            Drawing.Graphics.FromImage(b).DrawLine(Drawing.Pens.Blue, 0, 10, 59, 10)
            b.Save(vArquivo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return vArquivo
    End Function

    ' ---------------------------------------------------------------- cadastros com itens e imagens

    <Fact>
    Public Sub GrupoDeExamesExcluidoLevaOsSeusExames()
        ' Two active exams are inserted through Insere, which registers their deletes.
        Dim vExames() As Integer = {Insere("jalnenex.tbexames", "idexame", "descricao, ativo", "'EXAME A" & vSufixo & "', 1"),
                                    Insere("jalnenex.tbexames", "idexame", "descricao, ativo", "'EXAME B" & vSufixo & "', 1")}
        Dim vGrupo As Integer
        Using msg As New Mensagens, f As New frmGrupoexames
            f.Show()
            Campo(f, "txtdescricao").Text = "GRUPO" & vSufixo
            ' The group is saved first, so txtCodigo holds its id before items are added.
            f.cmdGravar.PerformClick()
            vGrupo = CInt(f.txtCodigo.Text)
            ' These deletes are registered after the exams' deletes, so they run before them:
            ' links first, then the group, then the exams.
            Apaga("delete from jalnenex.tbgrupoexamesexames where idgrupoexame = " & vGrupo)
            Apaga("delete from jalnenex.tbgrupoexames where idgrupoexame = " & vGrupo)
            For Each vExame As Integer In vExames
                ' Chooses each exam by its id through SelectedValue and adds it. The grid must
                ' then hold two rows.
                CType(Campo(f, "cboidexame"), ComboBox).SelectedValue = vExame
                f.cmdAdicionarItem.PerformClick()
            Next
            Assert.Equal(2, f.grdDetalhe.Rows.Count)
            ' Deleting the group must also remove its rows in tbgrupoexamesexames. CLng and 0L
            ' make both sides Long.
            f.cmdExcluir.PerformClick()
            Assert.True(msg.Contem("Registro excluído"), String.Join(" | ", msg.Textos))
        End Using
        Assert.Equal(0L, CLng(Valor("select count(*) from jalnenex.tbgrupoexamesexames where idgrupoexame = @g", New MySqlParameter("@g", vGrupo))))
    End Sub

    <Fact>
    Public Sub FuncionarioGravaAImagemEOLeiauteDaAssinatura()
        Dim vArquivo As String = ArquivoDeImagem("assinatura_f27")
        Dim vId As Integer
        Using msg As New Mensagens, f As New frmFuncionarios
            f.Show()
            Campo(f, "txtnome").Text = "FUNCIONARIO" & vSufixo
            ' The signature layout includes a negative column offset (-10). It must come back
            ' unchanged.
            Campo(f, "txtarquivoassinatura").Text = vArquivo
            Campo(f, "txtalturaass").Text = "40"
            Campo(f, "txtlarguraass").Text = "120"
            Campo(f, "txtsomalinhaass").Text = "5"
            Campo(f, "txtsomacolunaass").Text = "-10"
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))
            vId = CInt(f.txtCodigo.Text)
            Apaga("delete from jalnenex.tbfuncionarios where idfuncionario = " & vId)
        End Using
        ' The stored image must be byte-for-byte the chosen file.
        Assert.Equal(IO.File.ReadAllBytes(vArquivo), CType(Valor("select imagemassinatura from jalnenex.tbfuncionarios where idfuncionario = @id", New MySqlParameter("@id", vId)), Byte()))
        ' O que a impressão do laudo lê do funcionário que assina.
        Dim vFuncionario As New clnFuncionarios
        ' Reads the employee back through clnFuncionarios, the class whose fields the test checks.
        vFuncionario.Buscar("idfuncionario", vId)
        Assert.NotEqual("", vFuncionario.arquivoassinatura)
        ' Compares height, width, line offset and column offset, in that order.
        Assert.Equal({40, 120, 5, -10}, {vFuncionario.alturaass, vFuncionario.larguraass, vFuncionario.somalinhaass, vFuncionario.somacolunaass})
    End Sub

    <Fact>
    Public Sub InstituicaoGravaOLogo()
        Dim vArquivo As String = ArquivoDeImagem("logo_f27")
        Dim vId As Integer
        Using msg As New Mensagens, f As New frmInstituicoes
            f.Show()
            Campo(f, "txtrazaosocial").Text = "INSTITUICAO" & vSufixo
            ' Same check as for the signature: the logo blob must equal the file's bytes.
            Campo(f, "txtarquivofoto").Text = vArquivo
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))
            vId = CInt(f.txtCodigo.Text)
            Apaga("delete from jalnenex.tbinstituicoes where idinstituicao = " & vId)
        End Using
        Assert.Equal(IO.File.ReadAllBytes(vArquivo), CType(Valor("select logo from jalnenex.tbinstituicoes where idinstituicao = @id", New MySqlParameter("@id", vId)), Byte()))
    End Sub

    ' ---------------------------------------------------------------- Jalnenex Monitor e tabelas na internet

    <Fact>
    Public Sub SemPrePedidosOsExamesDoLaboratorioVaoAoMonitor()
        Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, ativo", "'EXAME MONITOR" & vSufixo & "', 1")
        ' Uma empresa sem pré-pedidos no Monitor.
        Dim vEmpresa As Integer = 900000 + New Random().Next(99999)
        Apaga("delete from jalnenexmonitor.tbexames where idempresa = " & vEmpresa)
        ' vIdempresa is restored in Finally, even if opening the form throws.
        Dim vEmpresaAntes As Integer = vIdempresa
        vIdempresa = vEmpresa
        Try
            Using msg As New Mensagens, f As New frmImportarPedidosLM
                f.Show()
                ' Opening the screen with no pre-orders must show this message. It must also copy
                ' the laboratory's exams to jalnenexmonitor.tbexames, keyed by the exam id as text
                ' in codsistemaorigem.
                Assert.True(msg.Contem("Solicite que a instituição/Hospital faça seus pedidos"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            vIdempresa = vEmpresaAntes
        End Try
        Assert.Equal("EXAME MONITOR" & vSufixo, Valor("select descricao from jalnenexmonitor.tbexames where codsistemaorigem = @c and idempresa = @e",
                                                     New MySqlParameter("@c", CStr(vExame)), New MySqlParameter("@e", vEmpresa)))
    End Sub

    <Fact>
    Public Sub TabelaDePrecosSemCodigoTissEPublicadaNaInternet()
        ' Uma tabela gravada sem o código TISS (como as de versões anteriores) e outra pelo cadastro.
        Dim vAntiga As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA ANTIGA" & vSufixo & "'")
        ' Insere only registers the local delete, so the published copy of the old table is
        ' registered for deletion here.
        Apaga("delete from jalnenexweb.tbtabeladeprecos where idtabeladeprecos = " & vAntiga)
        Dim vNova As Integer
        Using msg As New Mensagens, f As New frmTabeladeprecos
            f.Show()
            Campo(f, "txtdescricao").Text = "TABELA NOVA" & vSufixo
            ' The new table gets TISS code "22", which must reach the web copy.
            Campo(f, "txtcodigotiss").Text = "22"
            f.cmdGravar.PerformClick()
            vNova = CInt(f.txtCodigo.Text)
            Apaga("delete from jalnenex.tbtabeladeprecos where idtabeladeprecos = " & vNova)
            Apaga("delete from jalnenexweb.tbtabeladeprecos where idtabeladeprecos = " & vNova)
        End Using
        ' The storage method is set to BaseWeb before the publishing screen opens.
        vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb
        Using msg As New Mensagens, f As New frmAtualizaTabelasWeb
            f.Show()
            ' Publishing must raise no error. Afterwards, the table without a TISS code keeps its
            ' description online and the new one carries "22".
            f.btnInternet.PerformClick()
            Assert.False(msg.Contem("Erro atualizando tabelas de preço na internet"), String.Join(" | ", msg.Textos))
        End Using
        Assert.Equal("TABELA ANTIGA" & vSufixo, Valor("select descricao from jalnenexweb.tbtabeladeprecos where idtabeladeprecos = @id", New MySqlParameter("@id", vAntiga)))
        Assert.Equal("22", Valor("select codigotiss from jalnenexweb.tbtabeladeprecos where idtabeladeprecos = @id", New MySqlParameter("@id", vNova)))
    End Sub

    ' ---------------------------------------------------------------- usuários e janela principal

    <Fact>
    Public Sub DoisUsuariosDoMesmoGrupoUmDepoisDoOutroNaMesmaTela()
        ' Substring(4) drops " F27" and keeps the six characters, so the logins look like
        ' "f27aa1b2c3" and "f27ba1b2c3".
        Dim vLogins() As String = {"f27a" & vSufixo.Substring(4).ToLower, "f27b" & vSufixo.Substring(4).ToLower}
        For Each vLogin As String In vLogins
            Apaga("delete from jalnenex.tbalcadas where idusuario in (select idusuario from jalnenex.tbusuarios where usuario = '" & vLogin & "')")
            Apaga("delete from jalnenex.tbusuarios where usuario = '" & vLogin & "'")
        Next
        Using msg As New Mensagens, f As New frmUsuarios
            f.Show()
            For Each vLogin As String In vLogins
                ' cmdCancelar clears the form, so the second user is entered on the same open
                ' screen after the first.
                f.cmdCancelar.PerformClick()
                f.txtusuario.Text = vLogin
                f.txtnome.Text = "USUARIO" & vSufixo
                f.txtsenhausuario.Text = "s1"
                f.txtconfirmasenha.Text = "s1"
                ' Escolhe picks the group as a user would, through SelectedIndex. Neither insert
                ' may be refused with "Informe o grupo do usuário".
                Escolhe(f.cboidgrupousuario, "ADMINISTRADORES")
                f.cmdIncluir.PerformClick()
            Next
            Assert.False(msg.Contem("Informe o grupo do usuário"), String.Join(" | ", msg.Textos))
        End Using
        For Each vLogin As String In vLogins
            ' Both users must be saved in group 1, ADMINISTRADORES.
            Assert.Equal(1, CInt(Valor("select idgrupousuario from jalnenex.tbusuarios where usuario = @u", New MySqlParameter("@u", vLogin))))
        Next
    End Sub

End Class
