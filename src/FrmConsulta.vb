Imports MySql.Data.MySqlClient

''' <summary>
''' Search window that the screens open with the table in Tag: it lists the rows whose name or
''' history holds the typed text, and Ok writes the chosen code into the owner's txtCodigo, whose
''' LostFocus then loads the record.
''' </summary>
Public Class FrmConsulta

    Private Function consulta() As String
        Select Case UCase(Me.Tag)
            ' Tipo 'P' rows are joined to suppliers and 'R' rows to clients. A match on either the
            ' name or the history keeps the row.
            Case "TBCONTACORRENTEP"
                Return "Select c.idcc as Código, f.nomerazao as Fornecedor, c.historico as Histórico, c.vencimento as Vencimento, c.valor as Valor, c.valorpago as Pago From jalnenex.tbcontacorrente c Left Join jalnenex.tbfornecedores f On f.idfornecedor = c.idpessoa Where c.tipo = 'P' and (f.nomerazao like @busca or c.historico like @busca) Order by c.vencimento"
            Case "TBCONTACORRENTER"
                Return "Select c.idcc as Código, p.nome as Cliente, c.historico as Histórico, c.vencimento as Vencimento, c.valor as Valor, c.valorpago as Pago From jalnenex.tbcontacorrente c Left Join jalnenex.tbclientes p On p.idcliente = c.idpessoa Where c.tipo = 'R' and (p.nome like @busca or c.historico like @busca) Order by c.vencimento"
            Case Else
                Return "Select p.idpedido as Código, c.nome as Cliente, p.data as Data From jalnenex.tbpedidos p Left Join jalnenex.tbclientes c On c.idcliente = p.idcliente Where c.nome like @busca Order by p.idpedido desc Limit 500"
        End Select
    End Function

    Private Sub FrmConsulta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        TxtBusca.Text = ""
        lblCodigo.Text = ""
        CarregaDados()
    End Sub

    Private Sub CarregaDados()
        ' The typed text is trimmed and wrapped in % for a contains match, so "ana" becomes
        ' "%ana%". An empty box becomes "%%" and lists everything. Only the first table of the
        ' result is shown.
        Dgv1.DataSource = New clsDados().RetornarDataSet(consulta(), New MySqlParameter("@busca", "%" & TxtBusca.Text.Trim & "%")).Tables(0)
    End Sub

    Private Sub TxtBusca_TextChanged(sender As Object, e As EventArgs) Handles TxtBusca.TextChanged
        ' Every change in the search box reruns the query.
        CarregaDados()
    End Sub

    Private Sub Dgv1_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellChanged
        If Dgv1.CurrentRow IsNot Nothing Then lblCodigo.Text = Dgv1.CurrentRow.Cells(0).Value.ToString
    End Sub

    Private Sub Dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellDoubleClick
        cmdOk_Click(sender, e)
    End Sub

    Private Sub FrmConsulta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Handled keeps the Enter key from also reaching the focused control.
            e.Handled = True
            cmdOk_Click(sender, e)
        ElseIf e.KeyChar = Convert.ToChar(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' A blank or non-numeric label means no row was chosen, so Ok does nothing and the window
        ' stays open.
        If Not IsNumeric(lblCodigo.Text) Then Exit Sub
        Dim vCampos() As Control = Me.Owner.Controls.Find("txtCodigo", True)
        ' Find searches nested controls as well, and only the first match is filled. If there is
        ' no match, the owner is left unchanged, but the Tab is still sent.
        If vCampos.Length > 0 Then vCampos(0).Text = lblCodigo.Text
        ' The Tab reaches the owner once this window closes, so its txtCodigo loses focus and loads.
        SendKeys.Send("{TAB}")
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
