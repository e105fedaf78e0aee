''' <summary>
''' Impressão das tabelas auxiliares do sistema: escolhida a tabela, lista código e descrição pela
''' pré-visualização.
''' </summary>
Public Class frmImpTabelas

    ' Título, tabela, campo código e campo descrição de cada tabela que a tela imprime.
    Private ReadOnly vTabelas(,) As String = {
        {"Seções", "tbsecoes", "idsecao", "descricao"},
        {"Materiais", "tbmateriais", "idmaterial", "descricao"},
        {"Metodologias", "tbmetodologias", "idmetodologia", "descricao"},
        {"Unidades", "tbunidades", "idunidade", "descricao"},
        {"Exames", "tbexames", "idexame", "descricao"},
        {"Convênios", "tbconvenios", "idconvenio", "nome"},
        {"Requisitantes", "tbrequisitantes", "idrequisitante", "nome"},
        {"Instituições", "tbinstituicoes", "idinstituicao", "razaosocial"},
        {"Postos de coleta", "tbpostosdecoleta", "idpostodecoleta", "descricao"},
        {"Tabelas de preços", "tbtabeladeprecos", "idtabeladeprecos", "descricao"},
        {"Aparelhos", "tbaparelhos", "idaparelho", "descricao"},
        {"Medicamentos", "tbmedicamentos", "idmedicamento", "descricao"},
        {"Textos codificados", "tbtextoscodificados", "idtextocodificado", "texto"}}

    ''' <summary>
    ''' The combo items are added in vTabelas row order, so SelectedIndex is the very row index that
    ''' cmdImprimir_Click uses to read table, code and description columns; index 0 preselects the
    ''' first entry, Seções.
    ''' </summary>
    Private Sub frmImpTabelas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
        cboTabela.Items.Clear()
        For i As Integer = 0 To vTabelas.GetUpperBound(0)
            cboTabela.Items.Add(vTabelas(i, 0))
        Next
        cboTabela.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' GotFocus and LostFocus swap between the shared highlight and default field colours.
    ''' </summary>
    Private Sub cboTabela_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTabela.GotFocus
        cboTabela.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboTabela_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTabela.LostFocus
        cboTabela.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Only the chosen row of vTabelas goes into the query. Aliasing the columns as codigo and
    ''' descricao gives every table the same two column names handed to clsImpressaoLista. For
    ''' example, index 5 builds "Select idconvenio as codigo, nome as descricao From tbconvenios
    ''' order by nome".
    ''' </summary>
    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Dim i As Integer = cboTabela.SelectedIndex
        ' SelectedIndex is -1 when nothing is chosen, so this stops before vTabelas is indexed.
        If i < 0 Then MsgBox("Selecione uma tabela", MsgBoxStyle.Exclamation, Me.Text) : Exit Sub
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select " & vTabelas(i, 2) & " as codigo, " & vTabelas(i, 3) & " as descricao From " & vTabelas(i, 1) & " order by " & vTabelas(i, 3))
        ' An empty table shows a message instead of an empty preview.
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhum registro cadastrado na tabela de " & vTabelas(i, 0), MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The title is uppercased, as in "TABELA DE CONVÊNIOS". Column widths 90 and 560 follow
        ' the codigo and descricao order of the two name arrays.
        Dim lista As New clsImpressaoLista("TABELA DE " & vTabelas(i, 0).ToUpper, "", ds.Tables(0),
                                           New String() {"codigo", "descricao"}, New String() {"Código", "Descrição"}, New Integer() {90, 560})
        lista.Visualizar(Me)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
