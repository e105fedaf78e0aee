Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Falhas corrigidas nos cadastros de pacientes, exames, leiautes e laboratórios de apoio: cada teste faz o trabalho
''' pela tela e confere as linhas gravadas. Os registros de cada teste têm nomes únicos e são apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class PacientesEExamesFalhasTests
    Inherits ComLimpeza

    ''' <summary>
    ''' A new test-class instance is built for each fact, so every test gets its own suffix: a
    ''' space, a fixed tag and six uppercase hex digits from a fresh GUID. Every name the tests
    ''' create carries it, and the checks look rows up by it.
    ''' </summary>
    Private ReadOnly vSufixo As String = " C3" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    ''' <summary>
    ''' Wraps the text and the suffix in single quotes so the result can go straight into an
    ''' insert's value list. For example, "EXAME" becomes 'EXAME' plus the suffix, still quoted.
    ''' </summary>
    Private Function Texto(ByVal pTexto As String) As String
        Return "'" & pTexto & vSufixo & "'"
    End Function

    ''' <summary>Leiaute de um exame, ainda sem propriedades; as linhas (e as propriedades que o teste lhe der) são apagadas ao fim.</summary>
    Private Function Leiaute(ByRef vExame As Integer) As Integer
        ' The new exam's id comes back through the ByRef argument, so callers get both the exam
        ' and the layout from one call.
        vExame = Insere("jalnenex.tbexames", "idexame", "descricao, ativo", Texto("EXAME") & ", -1")
        Dim vLeiaute As Integer = Insere("jalnenex.tbexameslaudos", "idexamelaudo", "descricao, idexame, ativo, modelo, tipoleiaute", Texto("LEIAUTE") & ", " & vExame & ", 1, 0, 0")
        ' The delete is registered before any property exists, so properties the test later
        ' creates through the screen are removed too.
        Apaga("delete from jalnenex.tbexameslaudospropriedades where idexamelaudo = " & vLeiaute)
        Return vLeiaute
    End Function

    ''' <summary>Como o usuário: "Novo" na propriedade, a descrição e "Gravar" (sem escolher cor).</summary>
    Private Shared Sub NovaPropriedade(ByVal f As frmExameslaudos, ByVal pDescricao As String)
        Evento(f, "cmdAdd_Click")
        f.txtdescricaoProp.Text = pDescricao
        Evento(f, "btnGravar_Click")
    End Sub

    ' ---------------------------------------------------------------- paciente: endereço pelo CEP e cidade pelo estado

    <Fact>
    Public Sub PacienteGravadoComACidadeDoCep()
        ' Next(99999) yields 0 to 99998, so the municipality code falls between 9000000 and
        ' 9099998.
        Dim vCodMunicipio As Integer = 9000000 + New Random().Next(99999)
        Insere("jalnenex.tbmunicipio", "idmunicipio", "codmunibge, descricao, coduf, nomeuf, siglauf", vCodMunicipio & ", " & Texto("CIDADE") & ", '35', 'São Paulo', 'SP'")
        ' The CEP is "99" plus six zero-padded digits, always eight characters. For example, 42
        ' gives "99000042".
        Dim vCep As String = "99" & New Random().Next(999999).ToString("000000")
        ' The CEP row names its municipality by the same text Texto gave the inserted
        ' municipality, so the screen can only reach codmunibge through that name.
        cDados.ExecutarComando("insert into jalnenex.tbcep (cep, municipio, descricao, uf, tipologra, bairrosetor) values (@c, @m, 'DAS FLORES', 'SP', 'RUA', 'CENTRO')",
                               New MySqlParameter("@c", vCep), New MySqlParameter("@m", "CIDADE" & vSufixo))
        Apaga("delete from jalnenex.tbcep where cep = '" & vCep & "'")
        ' Mensagens is built before the form, so its timer is already running when the form opens
        ' message boxes. Using disposes the form first and the watcher last.
        Using msg As New Mensagens, f As New frmClientes
            f.Show()
            f.cmdAdd.PerformClick()
            f.txtnome.Text = "PACIENTE" & vSufixo
            f.cboSexo.SelectedIndex = 1
            f.mskdatanascimento.Text = "10/05/1980"
            f.mskcep.Text = vCep
            ' Leaving the CEP field is what fills the address fields checked below, such as
            ' logradouro, uf and codmunibge.
            PerdeFoco(f.mskcep)
            f.txtcomplemento.Text = "FUNDOS\"
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Registro cadastrado com sucesso"), String.Join(" | ", msg.Textos))
            ' The delete is only registered here: the select right after still finds the row. The
            ' id is the code the form showed after the insert.
            Apaga("delete from jalnenex.tbclientes where idcliente = " & CInt(f.txtCodigo.Text))
            Dim c As DataRow = cDados.RetornarDataSet("select * from jalnenex.tbclientes where idcliente = " & CInt(f.txtCodigo.Text)).Tables(0).Rows(0)
            ' The street is built from the CEP's tipologra and descricao, "RUA" plus "DAS FLORES".
            Assert.Equal("RUA DAS FLORES", c("logradouro"))
            Assert.Equal("SP", c("uf"))
            ' The trailing backslash must come back unchanged from the database.
            Assert.Equal("FUNDOS\", c("complemento"))
            Assert.Equal(vCodMunicipio, CInt(c("codmunibge")))
        End Using
    End Sub

    ' ---------------------------------------------------------------- paciente reaberto com o seu pedido

    <Fact>
    Public Sub PacienteComPedidoReabreComOExameNaGrade()
        ' CPF, phones and CEP are empty strings, not null.
        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome, sexo, datanascimento, cpf, telefonefixo, telefonecelular, cep", Texto("PACIENTE") & ", 1, '1980-05-10', '', '', '', ''")
        Dim vTabela As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", Texto("TABELA"))
        Dim vConvenio As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome, idtabeladeprecos", Texto("CONVENIO") & ", " & vTabela)
        Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", Texto("SANGUE"))
        Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, ativo, idmaterial", Texto("EXAME") & ", -1, " & vMaterial)
        Insere("jalnenex.tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, qtdch, valorreal", vExame & ", " & vTabela & ", 1, 30")
        Dim vPedido As Integer = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, idconvenio", vCliente & ", " & vConvenio)
        Dim vPedidoExame As Integer = Insere("jalnenex.tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, valoracobrar", vPedido & ", " & vExame & ", " & vMaterial & ", 30")
        Insere("jalnenex.tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, dataentrega", vPedidoExame & ", '2026-03-09'")
        Using msg As New Mensagens, f As New frmClientes
            f.Show()
            f.txtnome.Focus()
            f.txtCodigo.Text = vCliente
            PerdeFoco(f.txtCodigo)
            Assert.Equal("PACIENTE" & vSufixo, f.txtnome.Text)
            ' The grid holds one row for the single order exam. Cell 1 shows the order id and cell
            ' 12 shows the delivery date in the current culture's short format.
            Assert.Equal(1, f.Dgv2.Rows.Count)
            Assert.Equal(vPedido.ToString, f.Dgv2.Rows(0).Cells(1).Value)
            Assert.Equal(New Date(2026, 3, 9).ToShortDateString, f.Dgv2.Rows(0).Cells(12).Value)
            ' Reopening the patient must not raise any message box.
            Assert.True(msg.Textos.Count = 0, String.Join(" | ", msg.Textos))
        End Using
    End Sub

    ' ---------------------------------------------------------------- exame: um preço por tabela

    <Fact>
    Public Sub PrecoNovoDoExameMudaALinhaQueATabelaJaTem()
        Dim vTabela As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", Texto("TABELA"))
        Dim ex As New clnExames With {.descricao = "EXAME" & vSufixo}
        ex.Gravar()
        ' The exam is saved through the class rather than the screen, and its id is read back with
        ' BuscarCod.
        Dim vExame As Integer = ex.BuscarCod()
        Apaga("delete from jalnenex.tbexames where idexame = " & vExame)
        Apaga("delete from jalnenex.tbexamepreco where idexame = " & vExame)
        ' The conveioexamepreco rows are reached through a join on the exam's price rows, since
        ' they carry only idexamepreco.
        Apaga("delete c from jalnenex.tbconveioexamepreco c join jalnenex.tbexamepreco p on p.idexamepreco = c.idexamepreco where p.idexame = " & vExame)
        Using msg As New Mensagens, f As New frmExames
            f.Show()
            f.txtCodigo.Text = vExame
            PerdeFoco(f.txtCodigo)
            Evento(f, "btnaddplano_Click")
            Escolhe(f.cboidtabeladeprecos, "TABELA" & vSufixo)
            ' FormatNumber uses the current culture, so the text matches what the masked field
            ' expects for 25 with two decimals.
            f.mskvalorreal.Text = FormatNumber(25, 2)
            Evento(f, "btnGravar_Click")
            Assert.True(msg.Textos.Count = 0, String.Join(" | ", msg.Textos))
        End Using
        Dim ds As DataSet = cDados.RetornarDataSet("select valorreal from jalnenex.tbexamepreco where idexame = " & vExame & " and idtabeladeprecos = " & vTabela)
        ' Exactly one price row may exist for this exam and table pair, and it must hold the new
        ' value.
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        Assert.Equal(25D, CDec(ds.Tables(0).Rows(0)(0)))
    End Sub

    ' ---------------------------------------------------------------- leiaute: a cor do texto

    <Fact>
    Public Sub PropriedadeGravadaSemCorEscolhidaFicaComACorDoLeiaute()
        Dim vExame As Integer
        Dim vLeiaute As Integer = Leiaute(vExame)
        ' concat_ws returns the four font colours of one property, joined by "|", in the order
        ' description, data, formula, reference. @d chooses the property by description.
        Dim vCores As String = "select concat_ws('|', fontedescricaocor, fontedadocor, fonteformulacor, fontereferenciacor) from jalnenex.tbexameslaudospropriedades where idexamelaudo = " & vLeiaute & " and descricao = @d"
        ' Colours are compared as the decimal string of their ARGB integer, the same form the
        ' update below writes.
        Dim vPreta As String = Color.Black.ToArgb.ToString
        Dim vVermelha As String = Color.Red.ToArgb.ToString
        Using msg As New Mensagens, f As New frmExameslaudos
            f.lblIdexamelaudo.Text = vLeiaute
            f.Show()
            NovaPropriedade(f, "Resultado")
        End Using
        ' A property saved without picking any colour gets black in all four slots.
        Assert.Equal(String.Join("|", vPreta, vPreta, vPreta, vPreta), Valor(vCores, New MySqlParameter("@d", "Resultado")))

        ' The update paints the data colour red on every property of the layout. At this point
        ' only "Resultado" exists.
        cDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set fontedadocor = '" & vVermelha & "' where idexamelaudo = " & vLeiaute)
        Using msg As New Mensagens, f As New frmExameslaudos
            f.lblIdexamelaudo.Text = vLeiaute
            f.Show()
            ' Clicking cell (0,0) loads the first grid row into the fields, so the save that
            ' follows re-saves that property. Then "Sódio" is added as a new one.
            Evento(f, "Dgv1_CellContentClick", New DataGridViewCellEventArgs(0, 0))
            Evento(f, "btnGravar_Click")
            NovaPropriedade(f, "Sódio")
            ' Both saves must produce exactly one "Propriedade gravada" each, and nothing else.
            Assert.True(msg.Textos.Count = 2 AndAlso msg.Textos.All(Function(t) t = "Propriedade gravada"), String.Join(" | ", msg.Textos))
        End Using
        ' The re-saved property keeps its red data colour. The new one starts all black and does
        ' not take the red from the row that was loaded before.
        Assert.Equal(String.Join("|", vPreta, vVermelha, vPreta, vPreta), Valor(vCores, New MySqlParameter("@d", "Resultado")))
        Assert.Equal(String.Join("|", vPreta, vPreta, vPreta, vPreta), Valor(vCores, New MySqlParameter("@d", "Sódio")))
    End Sub

    ''' <summary>Duas propriedades seguidas na mesma tela com a mesma unidade: a segunda, escolhida de novo, também a grava.</summary>
    <Fact>
    Public Sub DuasPropriedadesSeguidasComAMesmaUnidade()
        Dim vExame As Integer
        Dim vLeiaute As Integer = Leiaute(vExame)
        ' Trim drops the suffix's leading space, so the unit code has no blank in it.
        Dim vSigla As String = "U" & vSufixo.Trim
        Dim vUnidade As Integer = Insere("jalnenex.tbunidades", "idunidade", "sigla", "'" & vSigla & "'")
        Using msg As New Mensagens, f As New frmExameslaudos
            f.lblIdexamelaudo.Text = vLeiaute
            f.Show()
            For Each vDescricao As String In {"Sódio", "Potássio"}
                Evento(f, "cmdAdd_Click")
                f.txtdescricaoProp.Text = vDescricao
                ' The unit is chosen again on each pass, since the second save must also store it.
                Escolhe(f.cboidunidade, vSigla)
                Evento(f, "btnGravar_Click")
            Next
        End Using
        Assert.Equal(2, CInt(Valor("select count(*) from jalnenex.tbexameslaudospropriedades where idexamelaudo = @l and idunidade = @u", New MySqlParameter("@l", vLeiaute), New MySqlParameter("@u", vUnidade))))
        ' Um campo sem linha não esconde a menor linha dos outros campos do leiaute.
        cDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set linha = if(descricao = @d, null, 3) where idexamelaudo = " & vLeiaute, New MySqlParameter("@d", "Sódio"))
        Dim vLinhas As New clnExameslaudospropriedades
        vLinhas.BuscarTipoPropriedade(vLeiaute, TipoProprieadeLaudo.Campo)
        Assert.Equal(3, vLinhas.menorlinha)
        Assert.Equal(3, vLinhas.maiorlinhaP)
    End Sub

    ' ---------------------------------------------------------------- leiaute: o exame no laboratório de apoio

    <Fact>
    Public Sub LeiauteGravaSeuCodigoEParametroNoLaboratorioDeApoio()
        Dim vExame As Integer
        Dim vLeiaute As Integer = Leiaute(vExame)
        Insere("jalnenex.tblaboratoriosapoio", "idlaboratorioapoio", "nome, tipointegracao", Texto("APOIO") & ", 2")
        Apaga("delete from jalnenex.tbexamesapoio where idexamelaudo = " & vLeiaute)
        Apaga("delete p from jalnenex.tbexamesapoioparam p join jalnenex.tbexamesapoio a on a.idexamesapoio = p.idexamesapoio where a.idexamelaudo = " & vLeiaute)
        Dim vPlanilha As String = IO.Path.Combine(IO.Path.GetTempPath, "apoio" & vSufixo.Trim & ".xlsx")
        ' The sheet has a header row and two codes. Only the first matches the code saved later,
        ' and the import is expected to list only its description.
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("Exames")
            ws.Cell(1, 1).Value = "codigo" : ws.Cell(1, 2).Value = "descricao"
            ws.Cell(2, 1).Value = "GLI" & vSufixo.Trim : ws.Cell(2, 2).Value = "GLICOSE"
            ws.Cell(3, 1).Value = "URE" : ws.Cell(3, 2).Value = "UREIA"
            wb.SaveAs(vPlanilha)
        End Using
        Using msg As New Mensagens, f As New frmExameslaudos
            f.lblIdexamelaudo.Text = vLeiaute
            f.Show()
            NovaPropriedade(f, "Resultado")
            f.TabControl1.SelectedTab = f.TabPage6
            Escolhe(f.cboidlaboratorioapoio, "APOIO" & vSufixo)
            ' Saving a parameter before the support-lab exam exists must only warn.
            f.btnSavetbexamesapoioparam.PerformClick()
            Assert.True(msg.Contem("Grave o exame no laboratório de apoio antes dos parâmetros"), String.Join(" | ", msg.Textos))

            f.txtcodigoapoio.Text = "GLI" & vSufixo.Trim
            f.btnCriarApoio.PerformClick()
            ' Single requires that creating the record wrote exactly one row for this layout.
            Dim a As DataRow = cDados.RetornarDataSet("select * from jalnenex.tbexamesapoio where idexamelaudo = " & vLeiaute).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal("GLI" & vSufixo.Trim, a("codigoapoio"))
            Assert.Equal(vExame, CInt(a("idexame")))

            NoDialogo(Of frmImportarExcel)(Sub() f.btnExcel.PerformClick(),
                Sub(d)
                    d.CaminhoArquivo = vPlanilha
                    ' CaminhoArquivo is set directly, then the non-public column loader is called
                    ' by reflection. This happens before the column combos are chosen.
                    d.GetType.GetMethod("CarregarColunasExcel", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, Nothing)
                    Escolhe(d.cboColunaCodigo, "codigo")
                    Escolhe(d.cboColunaDescricao, "descricao")
                    d.btnImportar.PerformClick()
                End Sub)
            ' "URE" is left out because it is not the code saved for this exam.
            Assert.Equal({"GLICOSE"}, f.cbodescricaola.Items.Cast(Of String).ToArray)

            f.btnAddtbexamesapoioparam.PerformClick()
            f.cbodescricaola.SelectedIndex = 0
            f.chkconverterparanumerico.Checked = True
            f.btnSavetbexamesapoioparam.PerformClick()
            Dim p As DataRow = cDados.RetornarDataSet("select * from jalnenex.tbexamesapoioparam where idexamesapoio = " & CInt(a("idexamesapoio"))).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal("GLICOSE", p("descricao"))
            ' The layout has only the "Resultado" property, so this query returns its id, and the
            ' parameter must point to it.
            Assert.Equal(CInt(Valor("select idexamelaudopropriedade from jalnenex.tbexameslaudospropriedades where idexamelaudo = " & vLeiaute)), CInt(p("idexamelaudopropriedade")))
            Assert.True(CBool(p("converterparanumerico")))
            Assert.Equal(1, f.dgvtbexamesapoioparam.Rows.Count)

            ' Depois de Add (campos vazios), a linha escolhida na grade volta aos campos, é alterada no lugar (Save não
            ' acrescenta outra) e depois removida.
            f.btnAddtbexamesapoioparam.PerformClick()
            Evento(f, "dgvtbexamesapoioparam_CellClick", New DataGridViewCellEventArgs(0, 0))
            f.chkusarunidadeapoio.Checked = True
            f.btnSavetbexamesapoioparam.PerformClick()
            ' The query multiplies the two flags through "and", so it is true only when the edit
            ' set the unit flag and the conversion flag survived.
            Dim vParametro As String = "select usarunidadeapoio and converterparanumerico from jalnenex.tbexamesapoioparam where idexamesapoio = " & CInt(a("idexamesapoio"))
            ' Single also proves that Save changed the row in place and added no second one.
            Assert.True(CBool(cDados.RetornarDataSet(vParametro).Tables(0).Rows.Cast(Of DataRow).Single()(0)))
            f.btnRemovetbexamesapoioparam.PerformClick()
            ' After removal the query finds no row, and Valor gives Nothing.
            Assert.Null(Valor(vParametro))
        End Using
        ' The temporary spreadsheet is deleted only after the form and the dialog are closed.
        IO.File.Delete(vPlanilha)
    End Sub

End Class
