Imports MySql.Data.MySqlClient

Partial Public Class frmLaboratoriosapoio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the last tbexamesapoiodb load. It stays Nothing until refreshed; the code filter and
    ''' both exports work on it.
    ''' </summary>
    Private dsDB As DataSet

    Private Sub frmLaboratoriosapoio_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The tag is set before ConfigForm and every log call. Lowercased, it is the table name
        ' passed to gravaLog. Opening logs action 1, while including, altering and deleting log 2,
        ' 3 and 4.
        Me.Tag = "TBLABORATORIOSAPOIO"
        ConfigForm(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
    End Sub

    ''' <summary>
    ''' Enter is swallowed and sent on as Tab, so it moves to the next field.
    ''' </summary>
    Private Sub frmLaboratoriosapoio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLaboratoriosapoio_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Navigation keys are left alone. Key values 48-57 are the top-row digits, 96-105 the keypad
    ''' digits, and 8 is Backspace. Any other key strips every non-digit and puts the caret at the
    ''' end, so typing "12a" leaves "12".
    ''' </summary>
    Private Sub txtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyUp
        Select Case e.KeyCode
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete, Keys.Home, Keys.End, Keys.Escape
                Exit Sub
        End Select
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And Not (e.KeyValue = 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' The code box is locked once a code is loaded, so the shown record's key cannot change
        ' while it is edited.
        If txtCodigo.Text.Trim = "" Or Not IsNumeric(txtCodigo.Text) Then Exit Sub
        txtCodigo.Enabled = False
        Dim v As New clnLaboratoriosapoio
        v.Buscar("idlaboratorioapoio", CInt(txtCodigo.Text))
        LimparForm(GroupBox1)
        If v.NumRegistros > 0 Then
            txtCodigo.Text = v.idlaboratorioapoio
            txtnome.Text = v.nome
            mskcnpj.Text = v.cnpj
            txttelefonesuporte.Text = v.telefonesuporte
            txtemailsuporte.Text = v.emailsuporte
            txtcontatosuporte.Text = v.contatosuporte
            ' A stored integration type outside the combo's range leaves the combo unset rather
            ' than throwing.
            If v.tipointegracao >= 0 And v.tipointegracao < cbotipointegracao.Items.Count Then cbotipointegracao.SelectedIndex = v.tipointegracao
            mskidempresa.Text = v.idempresa
            ' This snapshot is the "before" state that the alter and delete logs compare against.
            vdadosoriginais = dadosatuais(GroupBox1)
            ParaAlterar(GroupBox2)
        Else
            ' <AUT> marks a new record whose id is assigned on insert. It also fails the numeric
            ' checks of the alter, delete and configuration handlers.
            txtCodigo.Text = "<AUT>"
            ParaGravar(GroupBox2)
        End If
        ' Configurations need a saved laboratory, so their group is enabled only when the code was
        ' found.
        GroupBox3.Enabled = (v.NumRegistros > 0)
        carregaGridConf()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        txtCodigo.Enabled = True
        ' The code goes through txtCodigo_LostFocus. When no laboratory has it, the form clears
        ' and shows <AUT>, ready for inclusion.
        txtCodigo.Text = "99999999"
        txtCodigo_LostFocus(sender, e)
        txtnome.Focus()
    End Sub

    ''' <summary>
    ''' Validation failures are joined, one per line, and returned without touching v. An empty
    ''' return means v holds the screen data, and a blank company code becomes 0 through Val.
    ''' </summary>
    Private Function LaboratorioDaTela(v As clnLaboratoriosapoio) As String
        Dim vmsg As New System.Text.StringBuilder
        If txtnome.Text.Trim = "" Then vmsg.Append(" O Nome é obrigatório" & Chr(13))
        If cbotipointegracao.SelectedIndex < 0 Then vmsg.Append(" Informe o tipo de integração" & Chr(13))
        If mskidempresa.Text.Trim <> "" And Not IsNumeric(mskidempresa.Text) Then vmsg.Append(" O código da empresa deve ser numérico" & Chr(13))
        If vmsg.ToString <> "" Then Return vmsg.ToString
        v.nome = txtnome.Text.Trim
        v.cnpj = mskcnpj.Text
        v.telefonesuporte = txttelefonesuporte.Text
        v.emailsuporte = txtemailsuporte.Text
        v.contatosuporte = txtcontatosuporte.Text
        v.tipointegracao = cbotipointegracao.SelectedIndex
        v.idempresa = Val(mskidempresa.Text)
        Return ""
    End Function

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If PodeIncluir("frmlaboratoriosapoio") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnLaboratoriosapoio
        Dim vmsg As String = LaboratorioDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        Dim vId As Integer
        Try
            ' Gravar returns the new id. The id is logged and then reloaded through
            ' txtCodigo_LostFocus, so the form switches to alter mode on the saved record.
            vId = v.Gravar()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro cadastrado com sucesso", vbInformation, "Sucesso")
        txtCodigo.Text = vId
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmlaboratoriosapoio") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim v As New clnLaboratoriosapoio
        Dim vmsg As String = LaboratorioDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        v.idlaboratorioapoio = txtCodigo.Text
        Try
            v.Editar()
            ' After the edit, the current screen becomes the new baseline, so the next alteration
            ' logs only changes made after this one.
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.idlaboratorioapoio, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
            vdadosoriginais = vdadosatuais
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro alterado com sucesso", vbInformation, "Sucesso")
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If PodeExcluir("frmlaboratoriosapoio") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do laboratório de apoio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnLaboratoriosapoio
        v.idlaboratorioapoio = txtCodigo.Text
        Try
            Dim cDados As New clsDados
            ' The laboratory's configuration rows are deleted first, so none remain pointing at
            ' the removed laboratory.
            cDados.ExecutarComando("delete from tblaboratoriosapoioconf where idlaboratorioapoio = @id", New MySqlParameter("@id", v.idlaboratorioapoio))
            v.Excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.idlaboratorioapoio, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro excluído com sucesso", vbInformation, "Sucesso")
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm(GroupBox1)
        dgvtblaboratoriosapoioconf.Rows.Clear()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        ParaGravar(GroupBox2)
        txtCodigo.Focus()
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim v As New clnLaboratoriosapoio
        ' Every laboratory with an id above 0 is listed in the prompt, with the first code as
        ' default. Cancelling returns an empty string, which the numeric check turns away.
        Dim ds As DataSet = v.Pesquisar("idlaboratorioapoio", ">", "0", "System.Integer")
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhum laboratório de apoio cadastrado", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim lista As New System.Text.StringBuilder
        For Each r As DataRow In ds.Tables(0).Rows
            lista.Append(r("idlaboratorioapoio") & " - " & r("nome") & Chr(13))
        Next
        Dim vCodigo As String = InputBox(lista.ToString & Chr(13) & "Código do laboratório:", Me.Text, ds.Tables(0).Rows(0)("idlaboratorioapoio").ToString)
        If Not IsNumeric(vCodigo) Then Exit Sub
        cmdCancelar_Click(sender, e)
        txtCodigo.Text = vCodigo
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            ' The log viewer reads this form's name from its Tag.
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    '---- settings of the laboratory (key / value)

    Private Sub carregaGridConf()
        ' The key, value and id editors are cleared along with the grid. The grid columns are
        ' config id, laboratory id, key and value, the order that mostraConf reads as cells 0, 2
        ' and 3.
        dgvtblaboratoriosapoioconf.Rows.Clear()
        txtchave.Text = ""
        txtvalor.Text = ""
        lblidlaboratorioapoioconf.Text = ""
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim c As New clnLaboratoriosapoioconf
        Dim ds As DataSet = c.Pesquisar("idlaboratorioapoio", "=", txtCodigo.Text, "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            dgvtblaboratoriosapoioconf.Rows.Add(r("idlaboratorioapoioconf"), r("idlaboratorioapoio"), r("chave"), r("valor"))
        Next
    End Sub

    Private Sub mostraConf(pLinha As Integer)
        ' A row index below zero comes from a header click and is ignored.
        If pLinha < 0 Then Exit Sub
        Dim r As DataGridViewRow = dgvtblaboratoriosapoioconf.Rows(pLinha)
        lblidlaboratorioapoioconf.Text = Convert.ToString(r.Cells(0).Value)
        txtchave.Text = Convert.ToString(r.Cells(2).Value)
        txtvalor.Text = Convert.ToString(r.Cells(3).Value)
    End Sub

    Private Sub dgvtblaboratoriosapoioconf_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtblaboratoriosapoioconf.CellClick
        mostraConf(e.RowIndex)
    End Sub

    Private Sub dgvtblaboratoriosapoioconf_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvtblaboratoriosapoioconf.CurrentCellChanged
        ' This keeps the editors in step when the current row moves by keyboard as well as by
        ' click.
        If dgvtblaboratoriosapoioconf.CurrentRow IsNot Nothing Then mostraConf(dgvtblaboratoriosapoioconf.CurrentRow.Index)
    End Sub

    Private Sub btnAddtblaboratoriosapoioconf_Click(sender As Object, e As EventArgs) Handles btnAddtblaboratoriosapoioconf.Click
        ' Clearing the id label makes the next save insert instead of edit.
        lblidlaboratorioapoioconf.Text = ""
        txtchave.Text = ""
        txtvalor.Text = ""
        txtchave.Focus()
    End Sub

    Private Sub btnSavetblaboratoriosapoioconf_Click(sender As Object, e As EventArgs) Handles btnSavetblaboratoriosapoioconf.Click
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Grave o laboratório antes das configurações", vbInformation, Me.Text)
            Exit Sub
        End If
        If txtchave.Text.Trim = "" Then
            MsgBox("Informe a chave", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim c As New clnLaboratoriosapoioconf
        c.idlaboratorioapoio = txtCodigo.Text
        c.chave = txtchave.Text.Trim
        c.valor = txtvalor.Text
        Try
            ' A numeric id label means an existing configuration is being edited. Otherwise a new
            ' one is inserted for the laboratory in txtCodigo.
            If IsNumeric(lblidlaboratorioapoioconf.Text) Then
                c.idlaboratorioapoioconf = lblidlaboratorioapoioconf.Text
                c.Editar()
            Else
                c.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        carregaGridConf()
    End Sub

    Private Sub btnRemovetblaboratoriosapoioconf_Click(sender As Object, e As EventArgs) Handles btnRemovetblaboratoriosapoioconf.Click
        If Not IsNumeric(lblidlaboratorioapoioconf.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão da configuração " & txtchave.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim c As New clnLaboratoriosapoioconf
        c.idlaboratorioapoioconf = lblidlaboratorioapoioconf.Text
        c.Excluir()
        carregaGridConf()
    End Sub

    '---- exam codes of the DB support laboratory (tbexamesapoiodb)

    Private Sub btnRefreshDB_Click(sender As Object, e As EventArgs) Handles btnRefreshDB.Click
        Dim cDados As New clsDados
        ' Rows are ordered by exam code, then sequencia. The combo gets each code once, in
        ' first-appearance order, which that ordering keeps sorted. The grid shows the unfiltered
        ' table.
        dsDB = cDados.RetornarDataSet("select * from tbexamesapoiodb order by codigoexamedb, sequencia")
        DataGridViewDB.DataSource = dsDB.Tables(0)
        cboCodigoExameDB.Items.Clear()
        For Each r As DataRow In dsDB.Tables(0).Rows
            If Not cboCodigoExameDB.Items.Contains(r("codigoexamedb").ToString) Then cboCodigoExameDB.Items.Add(r("codigoexamedb").ToString)
        Next
    End Sub

    ''' <summary>Shows only the parameters of the chosen exam code.</summary>
    Private Sub cboCodigoExameDB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCodigoExameDB.SelectedIndexChanged
        If dsDB Is Nothing Then Exit Sub
        ' Single quotes are doubled for the DataView filter expression. The grid is rebound to the
        ' filtered view.
        dsDB.Tables(0).DefaultView.RowFilter = "codigoexamedb = '" & cboCodigoExameDB.Text.Replace("'", "''") & "'"
        DataGridViewDB.DataSource = dsDB.Tables(0).DefaultView
    End Sub

    Private Sub DataGridViewDB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewDB.CellClick
        If e.RowIndex < 0 Then Exit Sub
        cboCodigoExameDB.Text = DataGridViewDB.Rows(e.RowIndex).Cells("codigoexamedb").Value.ToString
    End Sub

    Private Sub btnXmlDB_Click(sender As Object, e As EventArgs) Handles btnXmlDB.Click
        ' Data is loaded first if it was never refreshed. The XML holds the whole dataset with its
        ' schema, ignoring any code filter. The path resolves against the current directory.
        If dsDB Is Nothing Then btnRefreshDB_Click(sender, e)
        Dim nomeArquivo As String = IO.Path.GetFullPath("examesapoiodb.xml")
        dsDB.WriteXml(nomeArquivo, XmlWriteMode.WriteSchema)
        MsgBox("Arquivo gerado: " & nomeArquivo, vbInformation, Me.Text)
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If dsDB Is Nothing Then btnRefreshDB_Click(sender, e)
        Dim nomeArquivo As String = IO.Path.GetFullPath("examesapoiodb.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            ' DefaultView.ToTable exports only the rows the current code filter leaves, unlike the
            ' XML export.
            wb.Worksheets.Add(dsDB.Tables(0).DefaultView.ToTable(), "ExamesDB")
            wb.SaveAs(nomeArquivo)
        End Using
        MsgBox("Arquivo gerado: " & nomeArquivo, vbInformation, Me.Text)
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cbotipointegracao.GotFocus, mskcnpj.GotFocus, mskidempresa.GotFocus, txtCodigo.GotFocus, txtchave.GotFocus, txtcontatosuporte.GotFocus, txtemailsuporte.GotFocus, txtnome.GotFocus, txttelefonesuporte.GotFocus, txtvalor.GotFocus
        ' sender is used late-bound. txtCodigo is left out of the LostFocus list below because its
        ' own LostFocus handler resets its colour.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cbotipointegracao.LostFocus, mskcnpj.LostFocus, mskidempresa.LostFocus, txtchave.LostFocus, txtcontatosuporte.LostFocus, txtemailsuporte.LostFocus, txtnome.LostFocus, txttelefonesuporte.LostFocus, txtvalor.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles DataGridViewDB.CellContentClick, Me.Paint, dgvtblaboratoriosapoioconf.CellContentClick, lblidlaboratorioapoioconf.TextChanged, txtCodigo.TextChanged
    End Sub
End Class
