' Lets the user pick an .xlsx file, lists the header row of its first worksheet in two combo
' boxes, then collects the description-column values of every data row whose code-column value
' equals the owner form's txtcodigoapoio text. A file must be chosen before importing, because
' that step sets CaminhoArquivo and fills both combos. A successful import leaves the results in
' ListaDescricoesFiltradas and closes the dialog with OK.
Imports ClosedXML.Excel

Public Class frmImportarExcel
    Public Property CaminhoArquivo As String
    Public Property ColunaCodigo As String
    Public Property ColunaDescricao As String
    ''' <summary>
    ''' Stays Nothing until an import starts, and holds a fresh list on each attempt.
    ''' </summary>
    Public Property ListaDescricoesFiltradas As List(Of String) ' Alterado para lista

    Private Sub frmImportarExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
    End Sub
    Private Sub btnSelecionarArquivo_Click(sender As Object, e As EventArgs) Handles btnSelecionarArquivo.Click
        lblmsg.Visible = True
        lblmsg.Text = "Abrindo arquivo ...."
        lblmsg.Refresh()

        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Filter = "Excel Files|*.xlsx"

            If openFileDialog.ShowDialog() = DialogResult.OK Then
                txtCaminho.Text = openFileDialog.FileName
                Me.CaminhoArquivo = openFileDialog.FileName ' Atribua o caminho do arquivo à propriedade
                CarregarColunasExcel()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reading stops at the first empty header cell, so headers in A, B and D with C empty list
    ''' only A and B.
    ''' </summary>
    Private Sub CarregarColunasExcel()
        lblmsg.Visible = True
        lblmsg.Text = "Carregando colunas ...."
        lblmsg.Refresh()

        cboColunaCodigo.Items.Clear()
        cboColunaDescricao.Items.Clear()

        Try
            Using workbook = New XLWorkbook(CaminhoArquivo)
                Dim worksheet = workbook.Worksheets.Worksheet(1) ' Assume que os dados estão na primeira planilha
                Dim col = 1
                Do While Not String.IsNullOrEmpty(worksheet.Cell(1, col).GetString())
                    Dim cell = worksheet.Cell(1, col)
                    Dim cellValue = cell.GetString()
                    cboColunaCodigo.Items.Add(cellValue)
                    cboColunaDescricao.Items.Add(cellValue)
                    col += 1
                Loop
            End Using
        Catch ex As Exception
            lblmsg.Text = "Erro ...."
            lblmsg.Refresh()
            MsgBox("Erro lendo arquivo" & vbCr & ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Runs after both success and failure, so the label is blank either way.
        lblmsg.Text = ""
        lblmsg.Refresh()
    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        If String.IsNullOrEmpty(CaminhoArquivo) OrElse cboColunaCodigo.SelectedItem Is Nothing OrElse cboColunaDescricao.SelectedItem Is Nothing Then
            MessageBox.Show("Selecione o arquivo e as colunas corretamente.")
            Exit Sub
        End If
        lblmsg.Visible = True
        lblmsg.Text = "Carregando arquivo ...."
        lblmsg.Refresh()

        Dim nomeColunaCodigo = cboColunaCodigo.SelectedItem.ToString().Trim()
        Dim nomeColunaDescricao = cboColunaDescricao.SelectedItem.ToString().Trim()
        ListaDescricoesFiltradas = New List(Of String)() ' Inicializa a lista de descricoes filtradas

        ' The dialog must be shown with a frmExameslaudos owner, because this cast runs before the
        ' Try.
        Dim cod = CType(Me.Owner, frmExameslaudos).txtcodigoapoio.Text
        Dim columnIndexes As New Dictionary(Of String, Integer)

        Try
            Using workbook = New XLWorkbook(CaminhoArquivo)
                Dim worksheet = workbook.Worksheets.Worksheet(1) ' Assume que os dados estão na primeira planilha

                ' Mapear índices das colunas
                lblmsg.Text = "Carregando dados ...."
                lblmsg.Refresh()

                ' Uses the same stop rule as CarregarColunasExcel, so the indexes line up with the
                ' combo entries.
                Dim col As Integer = 0
                Do While Not String.IsNullOrEmpty(worksheet.Cell(1, col + 1).GetString())
                    col += 1
                Loop

                For indiceColuna As Integer = 1 To col
                    Dim cell = worksheet.Cell(1, indiceColuna)
                    Dim cellValue = cell.GetString().Trim()
                    ' On duplicate or blank headers, the first non-blank occurrence is kept, so
                    ' "Codigo" in columns 1 and 3 maps to column 1.
                    If Not columnIndexes.ContainsKey(cellValue) AndAlso Not String.IsNullOrWhiteSpace(cellValue) Then
                        columnIndexes.Add(cellValue, indiceColuna)
                    End If
                Next

                ' Row 1 is the header, so a sheet with no data rows skips the loop and returns OK
                ' with an empty list.
                Dim totalRows = worksheet.LastRowUsed.RowNumber
                For row As Integer = 2 To totalRows ' Considera que a primeira linha é o cabeçalho
                    ' Header keys and the selected combo names are both trimmed before this lookup.
                    Dim codigo = worksheet.Cell(row, columnIndexes(nomeColunaCodigo)).GetString().Trim()
                    Dim descricao = worksheet.Cell(row, columnIndexes(nomeColunaDescricao)).GetString().Trim()

                    ' The trimmed cell is compared as an exact string with the untrimmed owner
                    ' text, so "0012" does not match "12".
                    If codigo = cod Then ' Verifica se o código corresponde ao desejado
                        ListaDescricoesFiltradas.Add(descricao) ' Adiciona a descrição à lista
                    End If
                Next
            End Using

            ' This is reached only when every row was read; on an exception the form stays open
            ' and the list may hold partial results.
            Me.DialogResult = DialogResult.OK

            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Erro lendo arquivo: " & vbNewLine & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
