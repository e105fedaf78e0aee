' Lists tutorial videos from the site database in a grid and lets the user open or copy the link
' of the chosen row. On load the form checks for internet access and stops there if there is none;
' otherwise Carregadados briefly points the shared strConexao at strConexaoSiteWC so clsDados
' queries that database, then restores it. Clicking a row copies its id, link and description into
' labels, and the link label then acts as the current selection for the open and copy buttons.
Imports System.Text

Public Class frmvideotutoriais
    Private Sub Frmvideotutoriais_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)

        If Not ExisteConexaoInternet("https://www.google.com") Then
            MsgBox("Sem conexão com a internet",MsgBoxStyle.Critical,Me.Text)
            Exit Sub
        End If

        Carregadados()
    End Sub
    ''' <summary>
    ''' Captured when the form is created, before Carregadados swaps the shared connection string,
    ''' so both its success and error paths can put the original back.
    ''' </summary>
    Private stringConexaoOriginal As String = strConexao
    Private Sub Carregadados()
        ' clsDados reads the shared strConexao, so it must be switched before the query runs.
        strConexao = strConexaoSiteWC

        Dim dadosDg As DataSet
        Dim sql As New Text.StringBuilder
        Dim objDados As New clsDados

        sql.Append("select * from tbvideos where idsistema = 3 and tipo <> 0 order by data desc; ")
        Dim comando As String = sql.ToString

        Try
            dadosDg = objDados.RetornarDataSet(sql.ToString)
            ' Clearing first keeps a reload from duplicating rows.
            dgv1.Rows.Clear()
            For i = 0 To dadosDg.Tables(0).Rows.Count - 1
                ' Values are added by position, so they must follow the grid's column order: id,
                ' title, link, short-format date, description.
                dgv1.Rows.Add(dadosDg.Tables(0).Rows(i).Item("idvideo"),
                          dadosDg.Tables(0).Rows(i).Item("titulo"),
                          dadosDg.Tables(0).Rows(i).Item("link"),
                          FormatDateTime( CDate(dadosDg.Tables(0).Rows(i).Item("data")),DateFormat.ShortDate),
                          dadosDg.Tables(0).Rows(i).Item("descricao"))
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            strConexao = stringConexaoOriginal
            MsgBox("Erro na tentativa de buscar os vídeos disponíveis" & Chr(13) & ex.Message, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End Try


        strConexao = stringConexaoOriginal
        dadosDg.Dispose()

    End Sub
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnVideo_Click(sender As Object, e As EventArgs) Handles btnVideo.Click
        If lbllink.Text = "" Then
            MsgBox("Selecione um vídeo !", vbExclamation, Me.Text)
            Exit Sub
        End If
        Process.Start(lbllink.Text) 'abre o vídeo no navegador padrão
    End Sub

    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        ' A negative row index is the header row, which holds no video.
        If e.RowIndex < 0 Then Exit Sub
        mostraItemvideo(e.RowIndex)
    End Sub
    Private Sub mostraItemvideo(pLinha As Integer)
        lbldescricao.Text = ""
        lblidvideo.Text = ""
        lbllink.Text = ""

        ' Cells are read by column name, so the grid must have columns named idvideo, link and
        ' descricao.
        lblidvideo.Text = dgv1.Rows(pLinha).Cells("idvideo").Value.ToString
        lbllink.Text = dgv1.Rows(pLinha).Cells("link").Value.ToString
        lbldescricao.Text = dgv1.Rows(pLinha).Cells("descricao").Value.ToString
    End Sub
    Private Sub dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellClick
        Try
            ' Any cell click is routed through the content-click handler; errors from reading the
            ' cell values are discarded.
            dgv1_CellContentClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Try
            ' Double-clicks follow the same route and also discard errors.
            dgv1_CellContentClick(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnInsc_Click(sender As Object, e As EventArgs) Handles btnInsc.Click
        Process.Start("https://www.youtube.com/watch?v=AAAAAAAAAAA&list=PLAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' An empty link label means no row has been chosen yet.
        If lbllink.Text = "" Then
            MsgBox("Selecione um vídeo !", vbExclamation, Me.Text)
            Exit Sub
        End If
        Clipboard.SetText(lbllink.Text)
    End Sub

End Class
