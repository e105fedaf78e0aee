''' <summary>
''' A selection dialog for picking a layout: the caller passes a DataSet to CarregarLeiautes, shows
''' the form, and on OK reads IdSelecionado, taken from the hidden Idexamelaudo column of the
''' current row. Cancel closes the form without touching IdSelecionado.
''' </summary>
Public Class frmSelecionaLeiaute

    ''' <summary>
    ''' Stays 0 until OK is pressed with a row selected, and is never reset, so the caller should
    ''' check the dialog result first.
    ''' </summary>
    Public Property IdSelecionado As Integer = 0


    ''' <summary>
    ''' Only the first table is bound, and every column named below must exist in it, or the lookup
    ''' fails.
    ''' </summary>
    Public Sub CarregarLeiautes(ds As DataSet)
        dgvLeiautes.DataSource = ds.Tables(0)

        dgvLeiautes.Columns("Idexamelaudo").Visible = False
        dgvLeiautes.Columns("modelo").HeaderText = "Modelo"
        dgvLeiautes.Columns("descricao").HeaderText = "Descrição"
        dgvLeiautes.Columns("idmetodologia").Visible = False
        dgvLeiautes.Columns("idmaterial").Visible = False
        dgvLeiautes.Columns("tipoleiaute").Visible = False
        dgvLeiautes.Columns("notaderodape").Visible = False
        dgvLeiautes.Columns("observacaocoleta").Visible = False
        dgvLeiautes.Columns("agrupar").Visible = False
        dgvLeiautes.Columns("ativo").Visible = False
        dgvLeiautes.Columns("naoincrementarlinharef").Visible = False
        dgvLeiautes.Columns("idexame").Visible = False
        dgvLeiautes.Columns("volumelaboratorial").Visible = False
        dgvLeiautes.Columns("armazenamento").Visible = False
        dgvLeiautes.Columns("interferentes").Visible = False
        dgvLeiautes.Columns("idempresa").Visible = False
        ' modelo was given a header above but is hidden here, so Descrição is the only column
        ' named here that stays visible.
        dgvLeiautes.Columns("modelo").Visible = False

        dgvLeiautes.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With an empty grid there is no current row, so OK does nothing and the dialog stays
        ' open.
        If Not dgvLeiautes.CurrentRow Is Nothing Then
            IdSelecionado = CInt(dgvLeiautes.CurrentRow.Cells("Idexamelaudo").Value)
            ' Setting DialogResult closes a form shown modally.
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub frmSelecionaLeiaute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
    End Sub
End Class
