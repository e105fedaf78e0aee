Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>Convênios, exames e leiautes, etiquetas, laboratórios de apoio (pelas telas).</summary>
<Collection("Banco")>
Public Class ConveniosEExamesTests

    ''' <summary>
    ''' Used outside the screens: Novo's inserts, max-id reads and the deletes that clean up after
    ''' each test.
    ''' </summary>
    Private ReadOnly cDados As New clsDados

    ''' <summary>
    ''' xUnit builds a new instance for each test, so EntraComoAdmin sets the admin login globals
    ''' before every test. The BancoDeTeste argument isn't used in this body.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    ''' <summary>
    ''' Inserts a row with only the description and returns the table's largest id as the new row's
    ''' id. This holds only while ids grow and no other insert into the same table lands between the
    ''' two commands.
    ''' </summary>
    Private Function Novo(ByVal pTabela As String, ByVal pCampoId As String, ByVal pDescricao As String) As Integer
        cDados.ExecutarComando("insert into " & pTabela & " (descricao) values (@d)", New MySqlParameter("@d", pDescricao))
        Return CInt(Valor("select max(" & pCampoId & ") from " & pTabela))
    End Function

    <Fact>
    Public Sub ConvenioComPlanoETabelaDePrecosIncluidoAlteradoEExcluido()
        ' The price table is created straight in the database so the convenio can point at it. The
        ' Finally block removes it even when an assertion fails.
        Dim vTabela As Integer = Novo("tbtabeladeprecos", "idtabeladeprecos", "TABELA TESTE P3")
        Try
            Using msg As New Mensagens, f As New frmConvenios
                f.Show()
                ' cmdAdd puts the screen in new-record mode. Including with the name still empty
                ' must show the validation message; the shown texts are joined into the
                ' assertion's failure message.
                f.cmdAdd.PerformClick()
                f.cmdIncluir.PerformClick()
                Assert.True(msg.Contem("O Nome é obrigatório"), String.Join(" | ", msg.Textos))

                f.txtnome.Text = "CONVENIO TESTE P3"
                ' The combo text and the id label are set by hand, as choosing the item would do.
                ' The label's value is the one saved in idtabeladeprecos and checked below.
                f.cboidtabeladeprecos.Text = "TABELA TESTE P3"
                f.lblidtabeladeprecos.Text = vTabela
                f.mskretinss.Text = "2"
                f.mskiniciovigencia.Text = "01/01/2026"
                f.cmdIncluir.PerformClick()
                ' After a successful insert, txtCodigo holds the id the screen saved, and every
                ' query below uses it.
                Dim vId As Integer = CInt(f.txtCodigo.Text)
                Assert.Equal(vTabela, CInt(Valor("select idtabeladeprecos from tbconvenios where idconvenio = @id", New MySqlParameter("@id", vId))))
                ' The mask text "2" must come back from the database as the decimal 2.
                Assert.Equal(2D, CDec(Valor("select retinss from tbconvenios where idconvenio = @id", New MySqlParameter("@id", vId))))

                ' Evento calls the handler by reflection, so it runs even when the button sits on
                ' a tab that isn't shown.
                Evento(f, "btnaddplano_Click")
                f.txtdescricao.Text = "PLANO OURO"
                Evento(f, "btnGravar_Click")
                Assert.Equal("PLANO OURO", Valor("select descricao from tbconvenioplanos where idconvenio = @id", New MySqlParameter("@id", vId)))

                f.txtnome.Text = "CONVENIO TESTE P3 ALTERADO"
                f.cmdAlterar.PerformClick()
                Assert.Equal("CONVENIO TESTE P3 ALTERADO", Valor("select nome from tbconvenios where idconvenio = @id", New MySqlParameter("@id", vId)))

                ' Deleting the convenio must also remove its plans: neither the convenio row nor
                ' any plan row for that id may remain.
                f.cmdExcluir.PerformClick()
                Assert.Null(Valor("select idconvenio from tbconvenios where idconvenio = @id", New MySqlParameter("@id", vId)))
                Assert.Null(Valor("select idconvenioplano from tbconvenioplanos where idconvenio = @id", New MySqlParameter("@id", vId)))
            End Using
        Finally
            cDados.ExecutarComando("delete from tbtabeladeprecos where idtabeladeprecos = @id", New MySqlParameter("@id", vTabela))
        End Try
    End Sub

    <Fact>
    Public Sub ExameIncluidoAbreLeiauteQueGuardaPropriedade()
        ' Material, method and section rows give the exam's three combos something to point at.
        ' They are all removed in the Finally block.
        Dim vMaterial As Integer = Novo("tbmateriais", "idmaterial", "MATERIAL TESTE P3")
        Dim vMetodo As Integer = Novo("tbmetodologias", "idmetodologia", "METODO TESTE P3")
        Dim vSecao As Integer = Novo("tbsecoes", "idsecao", "SECAO TESTE P3")
        ' vLeiaute starts as "" and becomes "-" as soon as a tick claims the dialog, so later
        ' ticks don't drive it twice. The layout's real id then replaces it.
        Dim vLeiaute As String = ""
        ' It stays 0 if the success message never appears, and the Finally delete of id 0 then
        ' matches no row.
        Dim vOutro As Integer = 0
        ' The exam's insert opens the layout editor as a dialog: it is driven from its own message loop.
        Dim vRelogio As New Timer With {.Interval = 100}
        ' The Forms timer ticks on the UI thread while the dialog's modal loop runs. BeginInvoke
        ' queues the clicks, so the tick handler returns first.
        AddHandler vRelogio.Tick, Sub()
                                      For Each l As frmExameslaudos In Application.OpenForms.OfType(Of frmExameslaudos).ToList
                                          If l.Visible And vLeiaute = "" Then
                                              vLeiaute = "-"
                                              l.BeginInvoke(New Action(Sub()
                                                                           l.cmdIncluir.PerformClick()
                                                                           ' Right after cmdIncluir, the label holds the new
                                                                           ' layout's id; the assertions later parse it as the
                                                                           ' layout key.
                                                                           vLeiaute = l.lblIdexamelaudo.Text
                                                                           l.txtdescricaoProp.Text = "Resultado"
                                                                           Evento(l, "btnGravar_Click")
                                                                           ' Closing the dialog ends its modal loop, so the
                                                                           ' exam's cmdIncluir can return to the test.
                                                                           l.Close()
                                                                       End Sub))
                                          End If
                                      Next
                                  End Sub
        Try
            Using msg As New Mensagens, f As New frmExames
                f.Show()
                f.cmdAdd.PerformClick()
                f.cmdIncluir.PerformClick()
                Assert.True(msg.Contem("A Descrição é obrigatória"), String.Join(" | ", msg.Textos))

                f.txtdescricao.Text = "EXAME TESTE P3"
                f.cboidmaterial.Text = "MATERIAL TESTE P3" : f.lblidmaterial.Text = vMaterial
                f.cboidmetodologia.Text = "METODO TESTE P3" : f.lblidmetodologia.Text = vMetodo
                f.cboidsecao.Text = "SECAO TESTE P3" : f.lblidsecao.Text = vSecao
                f.cbotipoprazoentrega.SelectedIndex = 0
                f.cbosexoaqueseaplica.SelectedIndex = 2
                ' Another workstation saves an exam while the success message is open: the screen still reloads the exam it saved.
                msg.AoMostrar = Sub(t)
                                    ' A second exam is inserted while the success message is open,
                                    ' so it gets a larger id than the exam just saved. If the
                                    ' screen reloaded by the largest id, txtCodigo would point at
                                    ' that exam and the description check would fail.
                                    If t.StartsWith("Registro cadastrado") Then vOutro = CInt(Valor("insert into tbexames (descricao) values ('EXAME OUTRA ESTACAO P3'); select last_insert_id()"))
                                End Sub
                ' The timer runs only around the insert that opens the layout dialog.
                vRelogio.Start()
                f.cmdIncluir.PerformClick()
                vRelogio.Stop()
                Dim vId As Integer = CInt(f.txtCodigo.Text)
                Assert.Equal("EXAME TESTE P3", Valor("select descricao from tbexames where idexame = @id", New MySqlParameter("@id", vId)))
                ' If the dialog never appeared, vLeiaute is still "" (or "-"), so CInt throws and
                ' the test fails here.
                Assert.Equal(vId, CInt(Valor("select idexame from tbexameslaudos where idexamelaudo = @id", New MySqlParameter("@id", CInt(vLeiaute)))))
                Assert.Equal("Resultado", Valor("select descricao from tbexameslaudospropriedades where idexamelaudo = @id", New MySqlParameter("@id", CInt(vLeiaute))))
                Assert.Equal(1, f.dgv2.Rows.Count)

                ' After the exam is deleted, its layout properties, layouts and prices are removed
                ' by the test. Properties go first because they are found by the layout id.
                f.cmdExcluir.PerformClick()
                Assert.Null(Valor("select idexame from tbexames where idexame = @id", New MySqlParameter("@id", vId)))
                cDados.ExecutarComando("delete from tbexameslaudospropriedades where idexamelaudo = @id", New MySqlParameter("@id", CInt(vLeiaute)))
                cDados.ExecutarComando("delete from tbexameslaudos where idexame = @id", New MySqlParameter("@id", vId))
                cDados.ExecutarComando("delete from tbexamepreco where idexame = @id", New MySqlParameter("@id", vId))
            End Using
        Finally
            ' These deletes run even after a failed assertion, so the extra exam and the three
            ' lookup rows don't pile up.
            cDados.ExecutarComando("delete from tbexames where idexame = @id", New MySqlParameter("@id", vOutro))
            cDados.ExecutarComando("delete from tbmateriais where idmaterial = @id", New MySqlParameter("@id", vMaterial))
            cDados.ExecutarComando("delete from tbmetodologias where idmetodologia = @id", New MySqlParameter("@id", vMetodo))
            cDados.ExecutarComando("delete from tbsecoes where idsecao = @id", New MySqlParameter("@id", vSecao))
        End Try
    End Sub

    <Fact>
    Public Sub EtiquetaGravadaExportadaEmXmlEExcluida()
        Using msg As New Mensagens, f As New frmEtiquetas
            f.Show()
            f.cmdAdd.PerformClick()
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("A Descrição é obrigatória"), String.Join(" | ", msg.Textos))

            f.txtdescricao.Text = "ETIQUETA TESTE P3"
            f.cbouso.SelectedIndex = 1
            f.msketiquetaporlinha.Text = "3"
            f.msklinhasporpagina.Text = "10"
            f.cmdIncluir.PerformClick()
            Dim vId As Integer = CInt(f.txtCodigo.Text)
            Assert.Equal(1, CInt(Valor("select uso from tbetiquetas2 where idetiqueta = @id", New MySqlParameter("@id", vId))))
            Assert.Equal(3, CInt(Valor("select etiquetaporlinha from tbetiquetas2 where idetiqueta = @id", New MySqlParameter("@id", vId))))

            f.btnXML.PerformClick()
            ' btnXML writes etiqueta_<id>.xml to the current directory. The file must contain the
            ' description and is deleted right after the check.
            Assert.Contains("ETIQUETA TESTE P3", IO.File.ReadAllText("etiqueta_" & vId & ".xml"))
            IO.File.Delete("etiqueta_" & vId & ".xml")

            f.cmdExcluir.PerformClick()
            Assert.Null(Valor("select idetiqueta from tbetiquetas2 where idetiqueta = @id", New MySqlParameter("@id", vId)))
        End Using
    End Sub

    <Fact>
    Public Sub LaboratorioDeApoioComConfiguracaoIncluidoEExcluido()
        Using msg As New Mensagens, f As New frmLaboratoriosapoio
            f.Show()
            f.cmdAdd.PerformClick()
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("O Nome é obrigatório"), String.Join(" | ", msg.Textos))

            f.txtnome.Text = "LAB APOIO TESTE P3"
            ' The chosen index must be saved as the number 2 in tipointegracao.
            f.cbotipointegracao.SelectedIndex = 2
            f.cmdIncluir.PerformClick()
            Dim vId As Integer = CInt(f.txtCodigo.Text)
            Assert.Equal(2, CInt(Valor("select tipointegracao from tblaboratoriosapoio where idlaboratorioapoio = @id", New MySqlParameter("@id", vId))))

            ' The configuration's add handler is called directly. The save button is then clicked
            ' to store the chave/valor pair for this laboratory.
            Evento(f, "btnAddtblaboratoriosapoioconf_Click")
            f.txtchave.Text = "url"
            f.txtvalor.Text = "http://127.0.0.1/"
            f.btnSavetblaboratoriosapoioconf.PerformClick()
            Assert.Equal("http://127.0.0.1/", Valor("select valor from tblaboratoriosapoioconf where idlaboratorioapoio = @id and chave = 'url'", New MySqlParameter("@id", vId)))

            f.cmdExcluir.PerformClick()
            Assert.Null(Valor("select idlaboratorioapoio from tblaboratoriosapoio where idlaboratorioapoio = @id", New MySqlParameter("@id", vId)))
            ' Deleting the laboratory must also leave no configuration rows for its id.
            Assert.Null(Valor("select idlaboratorioapoioconf from tblaboratoriosapoioconf where idlaboratorioapoio = @id", New MySqlParameter("@id", vId)))
        End Using
    End Sub

End Class
