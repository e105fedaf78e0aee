''' <summary>
''' Imports records into the application's medication and client tables from one of three sources
''' chosen in cbotipo. The sources are the six named worksheets of a .xls/.xlsx spreadsheet, the
''' lab_clie table reached through an ODBC DSN, or the Pacientes table of an .mdb file. Button1
''' picks a file and checks its extension before writing the path into txtNomeArquivo, and
''' cbotipo_SelectedIndexChanged enables only the controls the chosen source needs. cmdOK_Click then
''' runs the import under a wait cursor while ProgressBar1 and the count labels show progress. Each
''' source row is first looked up through the entity's Buscar, and NumRegistros decides whether to
''' insert, update or skip it.
''' </summary>
Public Class frmImporta

    Dim strversao As String
    Dim extensao As String
    Dim vConexao As String


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim nomearquivo As String = ""
        ' The textbox is cleared before the dialog opens, so a cancelled dialog or a rejected
        ' extension leaves no stale path for cmdOK_Click to use.
        txtNomeArquivo.Text = nomearquivo

        Try

            Dim ofd As New OpenFileDialog()

            ' Index 0 (spreadsheet) offers .xls and .xlsx, and any other index offers .mdb. Index
            ' 1 never reaches this point because Button1 is disabled for it.
            If cbotipo.SelectedIndex = 0 Then ofd.Filter = "Excel 2003/97(*.xls)|*.xls|Excel 2007(*.xlsx)|*.xlsx" Else ofd.Filter = "Access 2002-2003 MDB(*.mdb)|*.mdb"

            Dim vconteudo As String = ofd.Filter
            ofd.Title = "Selecione o arquivo Excel com os dados da tabela"
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ff As IO.FileInfo
                ff = New IO.FileInfo(ofd.FileName)
                If cbotipo.SelectedIndex = 0 Then
                    ' The third argument True makes the comparison ignore case, so "book.xls" and
                    ' "BOOK.XLS" both pass. A spreadsheet must end in .xls or .xlsx to be
                    ' accepted.
                    If String.Compare(ff.Extension, ".XLS", True) <> 0 And _
                                    String.Compare(ff.Extension, ".XLSX", True) <> 0 Then
                        MessageBox.Show("Esse tipo de arquivo não é suportado." & Chr(13) & "Por favor tente novamente.", "Alerta")
                        Exit Sub
                    End If
                Else
                    If String.Compare(ff.Extension, ".MDB", True) <> 0 Then
                        MessageBox.Show("Esse tipo de arquivo não é suportado." & Chr(13) & "Por favor tente novamente.", "Alerta")
                        Exit Sub
                    End If
                End If

                nomearquivo = ofd.FileName
                txtNomeArquivo.Text = nomearquivo
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        ' An empty Text means no import source has been chosen yet. Without this check the Select
        ' Case below would match no branch.
        If cbotipo.Text = "" Then
            MsgBox("Selecione um destino antes de confirmar", MsgBoxStyle.Information, Me.Text)
            cbotipo.Focus()
            Exit Sub
        End If

        If MsgBox("Confirma a importação dos dados da tabela acima?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        ' Only the spreadsheet path checks the file here. The .mdb path fails later when its
        ' connection opens, and the DSN path uses no file.
        If cbotipo.SelectedIndex = 0 Then
            If System.IO.File.Exists(txtNomeArquivo.Text) = False Then
                MsgBox("O arquivo selecionado não foi localizado", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Visible = True

        Select Case cbotipo.SelectedIndex
            ' Each of the six worksheets is read into a DataSet over one shared OLE DB connection.
            ' Every data row is upserted into clnMedicamentos, with its TISS code in column 3 as
            ' the key.
            Case 0 ' Medicamentos TISS 740 Excel

                ProgressBar1.Refresh()
                Me.Refresh()

                ProgressBar1.Minimum = 1
                ProgressBar1.Step = 1

                Dim versao As String = "Excel 9.0"

                versao = "Excel 8.0"

                ' The data source is the picked spreadsheet path. The worksheets are then queried
                ' as tables by name.
                Dim strConcon As String = "Provider=Microsoft.Jet.OleDb.4.0;data source=" & txtNomeArquivo.Text & ";Extended Properties=" & versao & "; OLE DB Services= -1;"

                Dim cn As OleDb.OleDbConnection

                Dim ds As DataSet
                Dim da As OleDb.OleDbDataAdapter

                Try
                    cn = New OleDb.OleDbConnection(strConcon)

                    Dim dbSchema As New DataTable
                    Dim strTableName As String
                    Dim criterio(3) As Object

                    ' In the Tables schema restriction array, slot 3 is TABLE_TYPE. Setting it to
                    ' "TABLE" limits the returned schema rows to real tables, which here are the
                    ' worksheets.
                    criterio(3) = "TABLE"

                    cn.Open()

                    dbSchema = cn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, criterio)


                    Dim plani As Integer
                    ' plani runs 0 to 5 and picks a worksheet name. The same number is stored in
                    ' obj.tipo, so it records which sheet a medication came from: 0 for MEDIC$, up
                    ' to 5 for RESTRITOS$.
                    For plani = 0 To 5
                        Dim planilha As String = "MEDIC$"
                        If plani = 0 Then
                            planilha = "MEDIC$"
                        ElseIf plani = 1 Then
                            planilha = "SOL$"
                        ElseIf plani = 2 Then
                            planilha = "HOSP$"
                        ElseIf plani = 3 Then
                            planilha = "INS_IMP$"
                        ElseIf plani = 4 Then
                            planilha = "MAT$"
                        ElseIf plani = 5 Then
                            planilha = "RESTRITOS$"
                        End If

                        strTableName = dbSchema.Rows(0)("TABLE_NAME").ToString()

                        ' Square brackets plus the trailing $ address a worksheet by name. If a
                        ' sheet is missing, Fill throws, the Catch reports it, and any later
                        ' sheets are not imported.
                        da = New OleDb.OleDbDataAdapter("select * from [" & planilha & "]", cn)
                        ds = New DataSet
                        da.Fill(ds)

                        Dim vRegistro As Integer = ds.Tables(0).Rows.Count

                        ' verificar se já existe para inclusao ou alteracao
                        ProgressBar1.Maximum = Math.Max(vRegistro - 1, 1)

                        Dim m As Integer
                        For m = 0 To ds.Tables(0).Rows.Count - 1
                            ProgressBar1.PerformStep()

                            Dim obj As New clnMedicamentos
                            ' Rows whose first cell starts with LAB_DESC are header lines and are
                            ' skipped. Mid returns the first 8 characters of the upper-cased text,
                            ' so "lab_descricao" is matched as well.
                            If Mid(ds.Tables(0).Rows(m)(0).ToString.ToUpper, 1, 8) <> "LAB_DESC" Then
                                Dim vIdExistente As Integer = 0
                                ' The TISS code in column 3 is the lookup key. Exactly one match
                                ' stores its id and later leads to Editar. No match, or several
                                ' matches, leaves vIdExistente at 0, so the row is inserted with
                                ' Gravar.
                                obj.Buscar("codigotiss", ds.Tables(0).Rows(m)(3))

                                If obj.NumRegistros = 1 Then vIdExistente = obj.idmedicamento
                                ' Each text column is cut to a fixed length with Mid: laboratory
                                ' 40, description 70, presentation 80 characters. DBNull cells are
                                ' skipped and keep the object's defaults.
                                If Not IsDBNull(ds.Tables(0).Rows(m)(0)) Then obj.laboratorio = Mid(ds.Tables(0).Rows(m)(0), 1, 40)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(1)) Then obj.descricao = Mid(ds.Tables(0).Rows(m)(1), 1, 70)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(2)) Then obj.apresentacao = Mid(ds.Tables(0).Rows(m)(2), 1, 80)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(3)) Then obj.codigotiss = ds.Tables(0).Rows(m)(3)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(4)) Then obj.codauxlab = ds.Tables(0).Rows(m)(4)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(5)) Then obj.codaxmed = ds.Tables(0).Rows(m)(5)
                                If Not IsDBNull(ds.Tables(0).Rows(m)(6)) Then obj.codauxapr = ds.Tables(0).Rows(m)(6)
                                obj.tipo = plani

                                If vIdExistente = 0 Then
                                    obj.Gravar()
                                Else
                                    obj.Editar()
                                End If
                            End If
                        Next

                        ' The DataSet and adapter of each sheet are released before the next
                        ' sheet's query. The connection stays open for all six.
                        ds.Dispose()
                        da.Dispose()
                    Next

                    cn.Close()
                    cn.Dispose()

                Catch ex As Exception
                    ' On error the Finally still closes the connection. Exit Select then jumps
                    ' past the line that hides the bar, straight to the cursor reset and the
                    ' closing message.
                    MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
                    Exit Select
                Finally
                    If cn IsNot Nothing Then cn.Close()
                    ds = Nothing
                    da = Nothing
                    cn = Nothing
                End Try

                ProgressBar1.Visible = False

            Case 1 ' Dados Jalnenex  (importação de arquivos *.dad do DOS)

                ProgressBar1.Visible = True
                Me.Refresh()

                ProgressBar1.Minimum = 1
                ' The shared import connection string is set to a DSN before the query through
                ' clsDadosImportacao runs.
                strConexaoImporta = "Dsn=lab_dos"

                Dim ldbo As New clsDadosImportacao

                Dim ds As DataSet = ldbo.RetornarDataSet("select * from lab_clie")
                ' This uses the same floor-of-1 rule as the spreadsheet path, so an empty table
                ' still gives a valid Maximum.
                ProgressBar1.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)

                If ds.Tables(0).Rows.Count > 0 Then
                    ' A new clnClientes instance is created for every row of the DOS table. Each
                    ' insert sets its fields again.
                    Dim obj As New clnClientes

                    Dim vvconta As Integer

                    For vvconta = 0 To ds.Tables(0).Rows.Count - 1

                        obj = New clnClientes
                        ProgressBar1.Step = 1
                        ProgressBar1.PerformStep()
                        ProgressBar1.Refresh()

                        ' Apostrophes are stripped from the name both for the lookup and for the
                        ' stored value. That way a name already imported is found again, and the
                        ' row is inserted only when NumRegistros is 0.
                        obj.Buscar("nome", Replace(ds.Tables(0).Rows(vvconta)("nome"), "'", ""))

                        If obj.NumRegistros = 0 Then

                            obj.nome = Replace(ds.Tables(0).Rows(vvconta)("nome"), "'", "")
                            obj.logradouro = ""
                            obj.bairro = ""
                            If Not IsDBNull(ds.Tables(0).Rows(vvconta)("endereco")) Then obj.logradouro = ds.Tables(0).Rows(vvconta)("endereco")
                            If Not IsDBNull(ds.Tables(0).Rows(vvconta)("bairro")) Then obj.bairro = ds.Tables(0).Rows(vvconta)("bairro")

                            obj.cidade = ""
                            obj.codmunibge = 0
                            obj.uf = ""
                            If Not IsDBNull(ds.Tables(0).Rows(vvconta)("cidade")) Then
                                ' Only this one upper-case city name is recognized. It sets the
                                ' accented city, the IBGE code and the UF together. Any other city
                                ' leaves the three fields empty and 0.
                                If ds.Tables(0).Rows(vvconta)("cidade").ToString.ToUpper = "SAO FELIX DO XINGU" Then
                                    obj.cidade = "São Félix do Xingú"
                                    obj.codmunibge = 7300
                                    obj.uf = "PA"
                                End If
                            End If

                            obj.cep = ""
                            obj.sexo = 2
                            ' A cep of "000" after trimming means no postal code, so the empty
                            ' default stays. A DBNull cep turns into "" through ToString.
                            If ds.Tables(0).Rows(vvconta)("cep").ToString.Trim <> "000" Then obj.cep = ds.Tables(0).Rows(vvconta)("cep").ToString
                            If Not IsDBNull(ds.Tables(0).Rows(vvconta)("nascimento")) Then obj.datanascimento = ds.Tables(0).Rows(vvconta)("nascimento")
                            If Not IsDBNull(ds.Tables(0).Rows(vvconta)("sexo")) Then
                                ' Sex defaults to 2 when the column is null. "F" maps to 1, and
                                ' any other non-null value maps to 0.
                                If ds.Tables(0).Rows(vvconta)("sexo") = "F" Then
                                    obj.sexo = 1
                                Else
                                    obj.sexo = 0
                                End If
                            End If

                            obj.cpf = ""
                            obj.numcartaonacional = ""
                            obj.nomeresponsavel = ""
                            obj.parentesco = ""
                            obj.telefonefixo = ""
                            obj.telefonecelular = ""
                            obj.email = ""
                            obj.rg = ""
                            obj.numero = ""
                            obj.datacadastro = Date.Today

                            obj.peso = 0.0
                            obj.altura = 0.0
                            obj.matriculaconvenio = ""
                            ' Every client imported from this source is tied to convenio 1 with an
                            ' empty member number, and peso and altura are set to 0.
                            obj.idconvenio = 1

                            Try
                                Call obj.Gravar()
                            Catch ex As Exception
                                ' The first failed insert reports its zero-based row index and
                                ' stops the loop. Rows already saved stay saved.
                                MsgBox("Ocorreu um erro na importação do registro da linha " & vvconta & Chr(13) & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
                                Exit For
                            End Try
                        End If
                    Next

                End If


                ldbo = Nothing
                ds.Dispose()

                ProgressBar1.Visible = False

            ' This path streams the Pacientes table of the picked .mdb file through a DataReader.
            ' It inserts only patients whose normalized name is not already a client.
            Case 2 'tabela Access

                ProgressBar1.Refresh()
                Me.Refresh()

                ProgressBar1.Minimum = 1
                ProgressBar1.Step = 1

                Dim cnAccess As New OleDb.OleDbConnection
                Dim syscon As New OleDb.OleDbConnection
                Dim ds As DataSet
                Dim da As OleDb.OleDbDataAdapter

                Dim tabela As String
                tabela = "Pacientes"

                Dim vRegIni As Integer = 1
                ' A numeric value in mskInicio sets the lowest Identificação to import. For
                ' example, "500" limits both the count and the main query to ids 500 and above,
                ' which allows resuming a partial import. Any other text falls back to 1.
                If IsNumeric(mskInicio.Text) Then vRegIni = mskInicio.Text

                Try

                    Dim strConnection As String
                    strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source = " & txtNomeArquivo.Text
                    Dim tt As Integer
                    Dim pos As Integer
                    Dim vreg As Integer = 0
                    syscon.ConnectionString = strConnection

                    syscon.Open()

                    Dim syscomm As New OleDb.OleDbCommand
                    Dim sysread As OleDb.OleDbDataReader
                    syscomm.Connection = syscon

                    ' A separate connection only counts the qualifying rows. The total feeds
                    ' lblQtd and the bar's Maximum before streaming begins. CloseConnection lets
                    ' the reader's Close also close syscon.
                    syscomm.CommandText = "SELECT count(*) as qtd from " & tabela & " where Identificação >= " & vRegIni

                    sysread = syscomm.ExecuteReader(CommandBehavior.CloseConnection)

                    While sysread.Read
                        tt = sysread.Item("qtd")
                    End While

                    sysread.Close()
                    syscon.Close()

                    cnAccess.ConnectionString = strConnection
                    cnAccess.Open()

                    Dim cmd As New OleDb.OleDbCommand
                    Dim dr As OleDb.OleDbDataReader
                    cmd.Connection = cnAccess

                    cmd.CommandText = "SELECT * from " & tabela & " where Identificação >= " & vRegIni

                    lblQtd.Text = tt
                    lblQtd.Refresh()
                    ' Unlike the other paths, Maximum here is the raw count minus one, with no
                    ' floor of 1.
                    ProgressBar1.Maximum = tt - 1

                    dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                    Dim ok As Boolean = True
                    While dr.Read

                        Dim obj As New clnClientes
                        pos = 0
                        ok = True

                        If IsDBNull(dr("nome")) = False Then
                            ' The lookup key is normalized the same way as obj.nome below:
                            ' upper-cased, cut to 60 characters, apostrophes removed, and CR and
                            ' LF replaced with spaces. A name already stored is therefore found
                            ' again.
                            obj.Buscar("nome", Replace(Mid(dr("nome").ToString.ToUpper, 1, 60), "'", "").Replace(Chr(10), " ").Replace(Chr(13), " "))

                            If obj.NumRegistros = 0 And IsDBNull(dr("nome")) = False Then

                                obj.nome = Replace(Mid(dr("nome").ToString.ToUpper, 1, 60), "'", "")
                                obj.nome = obj.nome.Replace(Chr(10), " ").Replace(Chr(13), " ")
                                Dim cpf As String = ""
                                Dim vv As String = ""

                                If IsDBNull(dr("cpf")) = False Then
                                    If cpf <> "NULL" Then cpf = Replace(Mid(Replace(Replace(dr("cpf"), ".", ""), "-", ""), 1, 11), "'", "")
                                End If
                                ' Dots and hyphens are removed and the result is left-padded with
                                ' zeros to 11 digits. For example, "123.456.789-0" becomes
                                ' "1234567890", and one pad gives "01234567890".
                                If cpf <> "" Then
                                    Dim quant As Integer = 11 - cpf.Length
                                    cpf = StrDup(quant, "0") & cpf
                                End If
                                ' The literal text NULL appears in this source as a placeholder. A
                                ' "NULL" cpf padded to 11 characters becomes "0000000NULL", and
                                ' both forms are rejected.
                                If cpf <> "NULL" And cpf <> "" And cpf <> "0000000NULL" Then obj.cpf = cpf
                                If IsDBNull(dr("rg")) = False Then
                                    If dr("rg") <> "NULL" Then obj.rg = Mid(dr("rg"), 1, 20)
                                End If
                                If IsDBNull(dr("CARTÃO_SUS")) = False Then
                                    If dr("CARTÃO_SUS") <> "NULL" Then obj.numcartaonacional = Mid(dr("CARTÃO_SUS"), 1, 20)
                                End If
                                If IsDBNull(dr("SEXO")) = False Then
                                    If dr("SEXO") <> "NULL" Then
                                        ' The full words MASCULINO and FEMININO map to 0 and 1.
                                        ' Any other non-null text maps to 2. Null or "NULL" leaves
                                        ' sex unassigned.
                                        If dr("SEXO") = "MASCULINO" Then
                                            obj.sexo = 0
                                        ElseIf dr("SEXO") = "FEMININO" Then
                                            obj.sexo = 1
                                        Else
                                            obj.sexo = 2
                                        End If
                                    End If
                                End If
                                If IsDBNull(dr("NASCIMENTO")) = False Then
                                    If IsDate(dr("NASCIMENTO")) = True Then
                                        ' Only dates with a year after 1900 are stored. A birth
                                        ' date more than 80 years before today clears ok, and the
                                        ' whole patient is then skipped rather than saved.
                                        If CDate(dr("NASCIMENTO")).Year > 1900 Then
                                            obj.datanascimento = dr("NASCIMENTO")
                                            If CDate(dr("NASCIMENTO")) < Today.AddYears(-80) Then
                                                ok = False
                                            End If
                                        End If
                                    End If
                                End If
                                If IsDBNull(dr("NOME_RESPONSÁVEL")) = False Then
                                    If dr("NOME_RESPONSÁVEL") <> "NULL" Then obj.nomeresponsavel = Mid(dr("NOME_RESPONSÁVEL"), 1, 70)
                                End If
                                If IsDBNull(dr("TELEFONE FIXO E/OU CELULAR")) = False Then
                                    If dr("TELEFONE FIXO E/OU CELULAR") <> "NULL" Then obj.telefonecelular = Mid(dr("TELEFONE FIXO E/OU CELULAR"), 1, 15)
                                End If
                                If IsDBNull(dr("EMAIL")) = False Then
                                    If dr("EMAIL") <> "NULL" Then obj.email = Mid(dr("EMAIL"), 1, 50)
                                End If
                                If IsDBNull(dr("EMAIL")) = False Then
                                    If dr("EMAIL") <> "NULL" Then obj.email = Mid(dr("EMAIL"), 1, 50)
                                End If

                                If IsDBNull(dr("cep")) = False Then obj.cep = dr("cep")
                                ' The cep loses dots and hyphens and is cut to 8 characters, so
                                ' "12.345-678" becomes "12345678".
                                obj.cep = Replace(Replace(obj.cep, ".", ""), "-", "")
                                obj.cep = Mid(obj.cep, 1, 8)
                                If IsDBNull(dr("bairro")) = False Then obj.bairro = Mid(dr("bairro"), 1, 70)
                                If IsDBNull(dr("logradouro")) = False Then obj.logradouro = Mid(dr("logradouro"), 1, 70)
                                If IsDBNull(dr("NÚMERO")) = False Then obj.numero = Mid(dr("NÚMERO"), 1, 10)
                                If IsDBNull(dr("complemento")) = False Then obj.complemento = Mid(dr("complemento"), 1, 20)
                                If IsDBNull(dr("uf")) = False Then obj.uf = Mid(dr("uf"), 1, 2)

                                If IsDBNull(dr("cidade")) = False Then
                                    If IsDBNull(dr("uf")) = False Then

                                        Dim objMunicipio As New clnMunicipio
                                        ' A UF longer than two characters is treated as a full
                                        ' state name. It is replaced with the matching siglauf
                                        ' when clnMunicipio finds it, so the municipality search
                                        ' below gets the two-letter code.
                                        If dr("uf").ToString.Length > 2 Then
                                            objMunicipio.Buscar("nomeuf", dr("uf").ToString)
                                            If objMunicipio.NumRegistros > 0 Then obj.uf = objMunicipio.siglauf
                                        End If

                                        Dim vcidade As String = dr("cidade")

                                        If vcidade = "SAO GONCALO" Then vcidade = "SÃO GONÇALO"

                                        ' The city is looked up by description within the resolved
                                        ' UF. The IBGE code is taken only when exactly one
                                        ' municipality matches; zero or several matches leave it
                                        ' unset.
                                        objMunicipio.buscarMunicipio("descricao", vcidade, obj.uf)
                                        If objMunicipio.NumRegistros = 1 Then obj.codmunibge = objMunicipio.codmunibge
                                        objMunicipio = Nothing
                                    End If
                                End If

                                obj.datacadastro = Date.Today
                                obj.idconvenio = vidconveniopadrao
                                obj.relacaoconvenio = 0

                                ' Rows cleared by the age check are not saved, and are also not
                                ' counted in vreg. That count is what lblAtual shows.
                                If ok = True Then
                                    Call obj.Gravar()
                                    vGerarCodigo = False
                                    vreg = vreg + 1
                                    pos = obj.BuscarCod - 1
                                End If

                            Else
                                pos = obj.idcliente
                            End If

                        End If

                        ' The bar advances once for every row read, whether it was inserted,
                        ' skipped as a duplicate or rejected. The bar reflects rows processed,
                        ' while lblAtual counts only inserts.
                        ProgressBar1.PerformStep()
                        lblAtual.Text = vreg
                        lblAtual.Refresh()


                    End While

                    dr.Close()
                    cnAccess.Close()

                Catch ex As Exception
                    ' The error text is compared exactly with a localized message about a missing
                    ' OLE DB provider, to add download guidance. Every other error gets the plain
                    ' message.
                    If ex.Message = "O provedor 'Microsoft.ACE.OLEDB.12.0' não está registrado na máquina local." Then
                        MsgBox("Erro: " & ex.Message & Chr(13) & "Baixe o Microsoft Access database engine do site da Microsoft e atualize sua máquina:" & Chr(13) & "http://www.microsoft.com/downloads/details.aspx?FamilyID=C06B8369-60DD-4B64-A44B-84B371EDE16D&displaylang=en", MsgBoxStyle.Critical, Me.Text)
                    Else
                        MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
                    End If
                    cnAccess.Close()
                    Exit Select
                Finally
                    ' The Finally closes the main connection and disposes the counting connection
                    ' whatever the outcome. The nulled locals end the path's references.
                    cnAccess.Close()
                    syscon.Dispose()
                    ds = Nothing
                    da = Nothing
                    cnAccess = Nothing
                End Try

                ProgressBar1.Visible = False
        End Select

        ' This runs after every branch, including the error exits, so the cursor is always
        ' restored and the closing message always appears.
        Me.Cursor = Cursors.Default
        MsgBox("Fim da operação", MsgBoxStyle.Information, Me.Text)

    End Sub

    Private Sub frmImporta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub cbotipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbotipo.SelectedIndexChanged
        ' The path textbox is editable only for the spreadsheet source. Button1 is disabled only
        ' for the DSN source, which reads no file, so .mdb paths can be filled only through the
        ' dialog.
        txtNomeArquivo.Enabled = cbotipo.SelectedIndex = 0
        Button1.Enabled = cbotipo.SelectedIndex <> 1
    End Sub

End Class
