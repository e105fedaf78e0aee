''' <summary>
''' Looks up people (clients or suppliers, by the table in lblTabela) by name and writes the code
''' picked into the calling form: lblidcliente on frmPedidos and frmOrcamento, txtcodcliente on frmContasAReceber,
''' txtcodigo on frmFornecedores. The Tag brings the text to start the search with.
''' </summary>
Public Class frmConsultaPessoas

    ''' <summary>
    ''' Setting the search text here also raises TextChanged when the text differs, so the grid may
    ''' load once before the explicit CarregaDados call below.
    ''' </summary>
    Private Sub frmConsultaPessoas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = vcorFundoFormPesq
        Dgv1C.ForeColor = Color.Black
        If Me.Tag IsNot Nothing Then TxtBusca.Text = Me.Tag.ToString
        CarregaDados()
        TxtBusca.Focus()
        ' The caret goes to the end of the seeded text so further typing extends the search
        ' instead of replacing it.
        TxtBusca.SelectionStart = Len(TxtBusca.Text)
    End Sub

    ''' <summary>
    ''' Column and table names are picked from lblTabela and joined into the SQL, while only the
    ''' search text goes as a parameter. Any value other than "tbfornecedores" (any case) falls back
    ''' to clients. The "%" suffix makes it a prefix match: "ana" becomes "ana%", and an empty box
    ''' gives "%", listing the first 500 names in order.
    ''' </summary>
    Private Sub CarregaDados()
        Dim vCodigo As String = "idcliente"
        Dim vNome As String = "nome"
        Dim vTabela As String = "tbclientes"
        If lblTabela.Text.ToLower = "tbfornecedores" Then
            vCodigo = "idfornecedor"
            vNome = "nomerazao"
            vTabela = "tbfornecedores"
        End If
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("select " & vCodigo & " as Codigo, " & vNome & " as Nome from jalnenex." & vTabela &
                                                   " where " & vNome & " like @busca order by " & vNome & " limit 500",
                                                   New MySql.Data.MySqlClient.MySqlParameter("@busca", TxtBusca.Text.Trim & "%"))
        ' The query aliases the columns as Codigo and Nome, so index 0 is always the code that
        ' cmdOk_Click reads.
        Dgv1C.DataSource = ds.Tables(0)
        Dgv1C.Columns(0).Width = 80
        Dgv1C.Columns(1).Width = 420
        lblTotRegistros.Text = ds.Tables(0).Rows.Count & " registro(s)"
    End Sub

    ''' <summary>
    ''' Every keystroke re-runs the query.
    ''' </summary>
    Private Sub TxtBusca_TextChanged(sender As Object, e As EventArgs) Handles TxtBusca.TextChanged
        CarregaDados()
    End Sub

    Private Sub TxtBusca_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtBusca.KeyDown
        ' Down only moves into the grid when it has rows; Enter confirms whatever row is current.
        If e.KeyCode = Keys.Down And Dgv1C.Rows.Count > 0 Then Dgv1C.Focus()
        If e.KeyCode = Keys.Enter Then cmdOk_Click(sender, e)
    End Sub

    Private Sub Dgv1C_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1C.CellDoubleClick
        ' RowIndex -1 is the header row, so double-clicking a header does not pick a record.
        If e.RowIndex >= 0 Then cmdOk_Click(sender, e)
    End Sub

    Private Sub Dgv1C_KeyDown(sender As Object, e As KeyEventArgs) Handles Dgv1C.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also moving to the next row, so the row
            ' under the cursor is the one chosen.
            e.Handled = True
            cmdOk_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The target control depends on the owner form's name, with txtcodigo as the default. If the
    ''' control is not found, or there is no owner, nothing is written, but the form still closes.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Dgv1C.CurrentRow Is Nothing Then Exit Sub
        Dim vCodigo As String = Dgv1C.CurrentRow.Cells(0).Value.ToString
        If Me.Owner IsNot Nothing Then
            Dim vDestino As String = "txtcodigo"
            Select Case Me.Owner.Name.ToLower
                Case "frmpedidos", "frmorcamento"
                    vDestino = "lblidcliente"
                Case "frmcontasareceber"
                    vDestino = "txtcodcliente"
            End Select
            Dim vAchados() As Control = Me.Owner.Controls.Find(vDestino, True)
            If vAchados.Length > 0 Then vAchados(0).Text = vCodigo
        End If
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
