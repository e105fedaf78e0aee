Imports MySql.Data.MySqlClient

''' <summary>
''' Importação de resultados de exames de um arquivo texto (equipamento ou laboratório), conforme a tabela
''' de integração escolhida (tbintegracaoresultados e suas propriedades): cada nome de origem encontrado no
''' arquivo tem seu valor gravado na propriedade de leiaute correspondente do pedido.
''' </summary>
Public Class frmImportarResultados

    ''' <summary>
    ''' The combo is filled from tbintegracaoresultados and the status label starts empty until an
    ''' import reports its count.
    ''' </summary>
    Private Sub frmImportarResultados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        EncheCombo(cboidintegracaoresultado, "tbintegracaoresultados", "descricao", 0, 1)
        lblmsg.Text = ""
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub cboidintegracaoresultado_GotFocus(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.GotFocus
        cboidintegracaoresultado.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidintegracaoresultado_LostFocus(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.LostFocus
        cboidintegracaoresultado.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' The label is cleared first, so a blank choice leaves it non-numeric and btnImportar refuses
    ''' to run. BuscaDescricao then fills it from tbintegracaoresultados by the description shown,
    ''' and the other handlers read it as the integration id.
    ''' </summary>
    Private Sub cboidintegracaoresultado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.SelectedIndexChanged
        lblidintegracaoresultado.Text = ""
        If cboidintegracaoresultado.Text.Trim = "" Then Exit Sub
        BuscaDescricao(lblidintegracaoresultado, "tbintegracaoresultados", "descricao", cboidintegracaoresultado.Text, "idintegracaoresultado")
    End Sub

    Private Sub txtNomeArquivo_GotFocus(sender As Object, e As EventArgs) Handles txtNomeArquivo.GotFocus
        txtNomeArquivo.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtNomeArquivo_LostFocus(sender As Object, e As EventArgs) Handles txtNomeArquivo.LostFocus
        txtNomeArquivo.BackColor = vCorPadraoCampo
    End Sub

    Private Sub btnArquivo_Click(sender As Object, e As EventArgs) Handles btnArquivo.Click
        Using ofd As New OpenFileDialog()
            ofd.Title = "Selecione o arquivo com os resultados"
            Dim integ As New clnIntegracaoresultados
            ' The integration is looked up only when one is chosen. Its extension is trimmed of a
            ' leading dot, so ".txt" and "txt" both give the filter *.txt, with an all-files
            ' option after it.
            If IsNumeric(lblidintegracaoresultado.Text) Then integ.Buscar("idintegracaoresultado", CInt(lblidintegracaoresultado.Text))
            If integ.extensaoarquivo <> "" Then ofd.Filter = "Arquivos (*." & integ.extensaoarquivo.TrimStart("."c) & ")|*." & integ.extensaoarquivo.TrimStart("."c) & "|Todos (*.*)|*.*"
            If ofd.ShowDialog = DialogResult.OK Then txtNomeArquivo.Text = ofd.FileName
        End Using
    End Sub

    ''' <summary>
    ''' Checks run in order (integration chosen, file exists, user confirms) and each stops the
    ''' import before anything is read.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        If Not IsNumeric(lblidintegracaoresultado.Text) Then
            MsgBox("Selecione a tabela de integração", MsgBoxStyle.Information, Me.Text)
            cboidintegracaoresultado.Focus()
            Exit Sub
        End If
        If Not IO.File.Exists(txtNomeArquivo.Text) Then
            MsgBox("O arquivo selecionado não foi localizado", MsgBoxStyle.Exclamation, Me.Text)
            txtNomeArquivo.Focus()
            Exit Sub
        End If
        If MsgBox("Confirma a importação dos resultados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        ' The cursor is reset in both branches before the message box, so the wait cursor never
        ' stays during the dialog.
        Me.Cursor = Cursors.WaitCursor
        Try
            lblmsg.Text = ImportarArquivo(txtNomeArquivo.Text, CInt(lblidintegracaoresultado.Text)) & " resultado(s) gravado(s)"
            Me.Cursor = Cursors.Default
            MsgBox("Fim da operação" & vbCr & lblmsg.Text, MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Lê o arquivo pela tabela de integração pIdIntegracao e grava os resultados nos pedidos;
    ''' devolve quantos resultados foram gravados. Cada linha lista o que foi gravado em dgv1.
    ''' </summary>
    Public Function ImportarArquivo(pCaminho As String, pIdIntegracao As Integer) As Integer
        ' An unknown integration id throws, and btnImportar reports that as an error.
        Dim integ As New clnIntegracaoresultados
        integ.Buscar("idintegracaoresultado", pIdIntegracao)
        If integ.NumRegistros = 0 Then Throw New Exception("Tabela de integração não cadastrada")

        ' A blank delimiter means ";", and the word TAB in any letter case means a tab character.
        ' Every line is split on it with empty fields kept, so column positions stay fixed.
        Dim vDelim As String = integ.delimitador
        If vDelim = "" Then vDelim = ";"
        If vDelim.ToUpper = "TAB" Then vDelim = vbTab
        Dim linhas As New List(Of String())
        For Each l As String In IO.File.ReadAllLines(pCaminho, System.Text.Encoding.Default)
            linhas.Add(l.Split(New String() {vDelim}, StringSplitOptions.None))
        Next

        ' Every property row of this integration is tried against every order group below.
        Dim props As DataSet = New clnIntegracaoresultadospropriedades().Pesquisar("idintegracaoresultado", "=", pIdIntegracao.ToString, "")

        ' Pedido: linha/coluna fixas valem para o arquivo todo; sem linha, cada linha do arquivo é um
        ' pedido, com o número na coluna informada.
        Dim grupos As New List(Of KeyValuePair(Of String, List(Of String())))
        ' With linha 2 and coluna 3, the order number is the third field of the second line and
        ' the whole file is one group. With linha 0, each line is its own group with the number in
        ' column coluna; a coluna of 0 or below is read as the first column.
        If integ.linha > 0 Then
            grupos.Add(New KeyValuePair(Of String, List(Of String()))(Celula(linhas, integ.linha - 1, integ.coluna - 1), linhas))
        Else
            For Each l As String() In linhas
                grupos.Add(New KeyValuePair(Of String, List(Of String()))(Celula(New List(Of String()) From {l}, 0, Math.Max(integ.coluna, 1) - 1), New List(Of String()) From {l}))
            Next
        End If

        dgv1.Rows.Clear()
        Dim vQtd As Integer = 0
        For Each g In grupos
            ' Groups whose key does not read as a number (headers, blank lines, an out-of-range
            ' cell) are skipped.
            If Not IsNumeric(g.Key) Then Continue For
            Dim vIdPedido As Integer = CInt(g.Key)
            For Each p As DataRow In props.Tables(0).Rows
                ' Example: for the line "123;GLICOSE;95", linha 0 and coluna 1, the order is 123.
                ' A property named GLICOSE with offset 1 and orientation 0 reads "95". Only writes
                ' that GravarResultado accepts are counted and listed in dgv1.
                Dim vValor As String = BuscarValor(g.Value, p)
                If vValor Is Nothing Then Continue For
                If GravarResultado(vIdPedido, p, vValor) Then
                    vQtd += 1
                    dgv1.Rows.Add(vIdPedido, p("nomeorigem").ToString, vValor)
                End If
            Next
        Next
        Return vQtd
    End Function

    ''' <summary>
    ''' Indexes are zero-based. Any row or column outside the split data yields "" instead of an
    ''' error.
    ''' </summary>
    Private Function Celula(pLinhas As List(Of String()), pLinha As Integer, pColuna As Integer) As String
        If pLinha < 0 Or pLinha >= pLinhas.Count Then Return ""
        If pColuna < 0 Or pColuna >= pLinhas(pLinha).Length Then Return ""
        Return pLinhas(pLinha)(pColuna).Trim
    End Function

    ''' <summary>
    ''' Procura o nome de origem da propriedade e devolve o valor deslocado dele: na mesma linha
    ''' (orientação do dado 0) ou na mesma coluna (1). Nothing quando o nome não está no arquivo.
    ''' </summary>
    Private Function BuscarValor(pLinhas As List(Of String()), p As DataRow) As String
        Dim vNome As String = p("nomeorigem").ToString.Trim
        If vNome = "" Then Return Nothing
        ' The offset comes from incremcolunaposnome_resultado. When that is null or 0, localdado
        ' is used, and 1 when both give 0. A negative offset looks left or up.
        Dim vDesloc As Integer = 0
        If Not IsDBNull(p("incremcolunaposnome_resultado")) Then vDesloc = p("incremcolunaposnome_resultado")
        If vDesloc = 0 And Not IsDBNull(p("localdado")) Then vDesloc = p("localdado")
        If vDesloc = 0 Then vDesloc = 1
        Dim vOrientacao As Integer = 0
        If Not IsDBNull(p("orientacaodado")) Then vOrientacao = p("orientacaodado")
        ' The scan goes line by line, left to right, ignoring letter case, and the first match
        ' wins. An offset landing outside the data returns "" rather than Nothing, so the empty
        ' value is still written.
        For i As Integer = 0 To pLinhas.Count - 1
            For j As Integer = 0 To pLinhas(i).Length - 1
                If String.Compare(pLinhas(i)(j).Trim, vNome, True) = 0 Then
                    If vOrientacao = 0 Then Return Celula(pLinhas, i, j + vDesloc)
                    Return Celula(pLinhas, i + vDesloc, j)
                End If
            Next
        Next
        Return Nothing
    End Function

    Private Function GravarResultado(pIdPedido As Integer, p As DataRow, pValor As String) As Boolean
        Dim vIdPropriedade As Integer = p("idexamelaudopropriedade")
        Dim db As New clsDados
        ' This finds the layout entry of the order whose layout has the property. With none,
        ' nothing is written and False keeps it out of the count. When several match, only the
        ' first row is used.
        Dim ds As DataSet = db.RetornarDataSet("select pel.idpedidoexamelaudo from jalnenex.tbpedidosexameslaudos pel " &
            "inner join jalnenex.tbpedidosexames pe on pe.idpedidoexame = pel.idpedidoexame " &
            "inner join jalnenex.tbexameslaudospropriedades lp on lp.idexamelaudo = pel.idexamelaudo " &
            "where pe.idpedido = @idpedido and lp.idexamelaudopropriedade = @idpropriedade",
            New MySqlParameter("@idpedido", pIdPedido), New MySqlParameter("@idpropriedade", vIdPropriedade))
        If ds.Tables(0).Rows.Count = 0 Then Return False

        Dim r As New clnPedidosexameslaudosresultados
        ' Buscar2 loads any existing result for that layout entry and property. NumRegistros then
        ' chooses Editar over Gravar, so a second import overwrites instead of duplicating.
        r.Buscar2("idpedidoexamelaudo", CInt(ds.Tables(0).Rows(0)(0)), "idexamelaudopropriedade", vIdPropriedade)
        r.idpedidoexamelaudo = ds.Tables(0).Rows(0)(0)
        r.idexamelaudopropriedade = vIdPropriedade
        r.resultadotextopequeno = pValor
        Dim vNumero As Decimal
        ' Commas become dots before an invariant parse, so "1,5" reads 1.5, and with fator 1000 it
        ' stores 1500. A value such as "1.234,5" becomes "1.234.5", fails, and only the text is
        ' set. A null or zero fator leaves the number unscaled.
        If Decimal.TryParse(pValor.Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, vNumero) Then
            Dim vFator As Decimal = 0
            If Not IsDBNull(p("fatormultiplicacao")) Then vFator = p("fatormultiplicacao")
            If vFator <> 0 Then vNumero = vNumero * vFator
            r.resultadonumerico = vNumero
        End If
        r.datadigitacao = Date.Today
        If r.NumRegistros = 0 Then r.Gravar() Else r.Editar()
        Return True
    End Function

End Class
