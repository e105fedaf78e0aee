Imports MySql.Data.MySqlClient

Partial Public Class frmExames
    Inherits System.Windows.Forms.Form

    ' Record layouts of the file exportaDadosLeiaute2 writes (name:width:type after the record letter);
    ' "-" fields are read and dropped, uN.sigla names the unit of the property.
    Private Shared ReadOnly CamposL As String = "modelo:10:I|descricao:70:C|tipoleiaute:10:I|notaderodape:512:T|observacaocoleta:512:C|agrupar:1:B|ativo:1:B|volumelaboratorial:45:C|armazenamento:512:C|interferentes:512:C|descmetodologia:70:C|-:70:C|descmaterial:70:C"
    ''' <summary>
    ''' Each P record is one property of the layout. Several "-" fields sit between named ones; they
    ''' are still counted, so the offsets of the fields after them stay right. Fields of type U are
    ''' looked up by unit sigla in LeRegistro.
    ''' </summary>
    Private Shared ReadOnly CamposP As String = "-:10:I|-:10:I|ordemimpressao:10:I|coluna:10:N|imprimir:1:B|editar:1:B|obrigatorio:1:B|descricao:70:C|fontedescricaonegrito:1:B|fontedescricaoitalico:1:B|fontedescricaosublinhado:1:B|alinhamentodescricao:11:I|tipo:10:I|tipodado:10:I|tamanho:8:N|dadopadrao:70:C|-:70:C|idunidadedadopadrao:40:U|-:1:I|resultadofolha:512:T|-:70:C|idunidade:40:U|-:1:I|fontedadonegrito:1:B|fontedadosublinhado:1:B|alinhamentodado:10:I|usaformula:1:B|formula:254:C|-:70:C|idunidaderesultformula:40:U|-:1:I|fonteformulanegrito:1:B|fonteformulaitalico:1:B|fonteformulasublinhado:1:B|alinhamentoformula:10:I|msgerrodadoembranco:50:C|msgerroformatoerrado:50:C|permitetextocodificado:50:C|linha:10:I|colunavlreferencia:10:I|rotuloedicao:45:C|mostraredicao:1:B|tamanhofontedado:10:I|tamanhofontedescricao:10:I|tamanhofonteref:10:I|resultadofolhartf:512:T"
    ''' <summary>
    ''' Each V record is one reference range of the property read just before it. Values of type N
    ''' come in as whole hundredths.
    ''' </summary>
    Private Shared ReadOnly CamposV As String = "sexo:10:I|idademinima:10:I|undidademinima:10:I|idademaxima:10:I|undidademaxima:45:I|textocomplementar:254:C|valorminimo:14:N|valormaximo:14:N|idademinimadias:10:I|idademaximadias:10:I"

    ''' <summary>Sets on pObjeto every field of the record pLinha (letter first) described by pCampos.</summary>
    Private Sub LeRegistro(pLinha As String, pCampos As String, pObjeto As Object)
        ' Fields follow one another with no separator. The first one starts at character 2, after
        ' the record letter: a 10-wide field takes characters 2 to 11, and the next starts at 12.
        Dim vPos As Integer = 1
        For Each vCampo As String In pCampos.Split("|"c)
            Dim vParte() As String = vCampo.Split(":"c)
            Dim vTexto As String = Mid(pLinha, vPos + 1, CInt(vParte(1))).Trim
            vPos += CInt(vParte(1))
            ' vPos has already moved past a dropped field, so skipping it here keeps the following
            ' fields aligned.
            If vParte(0) = "-" Then Continue For
            ' A dictionary gets the trimmed raw text of every named field, with no type
            ' conversion.
            If TypeOf pObjeto Is Dictionary(Of String, String) Then
                CType(pObjeto, Dictionary(Of String, String))(vParte(0)) = vTexto
                Continue For
            End If
            Dim vValor As Object
            Select Case vParte(2)
                Case "I" : vValor = CInt(Val(vTexto))
                ' 12345 in the file becomes 123.45.
                Case "N" : vValor = CDec(Val(vTexto)) / 100
                Case "B" : vValor = IIf(vTexto = "S", 1, 0)
                Case "U"
                    vValor = 0
                    ' An empty sigla, or one with no row in tbunidades, leaves 0, because
                    ' FirstOrDefault of no Integer is 0.
                    If vTexto <> "" Then vValor = New clsDados().RetornarDataSet("select idunidade from tbunidades where sigla = @s", New MySqlParameter("@s", vTexto)).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).FirstOrDefault
                ' "||" must be replaced before "|". Otherwise each bar of a pair would become its
                ' own line feed.
                Case Else : vValor = vTexto.Replace("||", vbCrLf).Replace("|", vbLf)
            End Select
            ' Each field name must match a property of pObjeto that can be set by name. If not,
            ' the call throws, and ImportaLeiaute reports the error.
            CallByName(pObjeto, vParte(0), CallType.Let, vValor)
        Next
    End Sub

    ''' <summary>
    ''' Returns the id of the first row whose descricao matches. With no match it returns
    ''' Val(pPadrao), which is 0 when the default text is empty or not a number.
    ''' </summary>
    Private Function IdPelaDescricao(pTabela As String, pCampoId As String, pDescricao As String, pPadrao As String) As Integer
        Dim ds As DataSet = New clsDados().RetornarDataSet("select " & pCampoId & " from " & pTabela & " where descricao = @d", New MySqlParameter("@d", pDescricao))
        If ds.Tables(0).Rows.Count > 0 Then Return ds.Tables(0).Rows(0)(0)
        Return Val(pPadrao)
    End Function

    ''' <summary>Reads a layout file written by Exportar and adds it, with its properties and reference ranges, to this exam.</summary>
    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        ' The imported layout is tied to the exam in txtCodigo, so a loaded exam is needed.
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Escolha o exame que recebe o leiaute", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim dlg As New OpenFileDialog With {.Filter = "Leiautes|leiaute_*.txt|Todos|*.*"}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ImportaLeiaute(dlg.FileName)
    End Sub

    Private Sub ImportaLeiaute(pArquivo As String)
        Dim vLinhas() As String = IO.File.ReadAllLines(pArquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        If Not vLinhas.Any(Function(l) l.StartsWith("=== INÍCIO LEIAUTE")) Then
            MsgBox("O arquivo não é um leiaute exportado", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' State carried from line to line: each P attaches to the last L read, and each V to the
        ' last P. The file must therefore list a layout before its properties, and a property
        ' before its ranges.
        Dim vLeiaute As clnExameslaudos = Nothing
        Dim vPropriedade As clnExameslaudospropriedades = Nothing
        Dim vQtd As Integer = 0
        Try
            For Each vLinha As String In vLinhas
                ' Only the record letter picks the action. Lines starting with any other
                ' character, such as the start marker, are passed over.
                Select Case Mid(vLinha, 1, 1)
                    Case "L"
                        vLeiaute = New clnExameslaudos
                        Dim vDesc As New Dictionary(Of String, String)
                        LeRegistro(vLinha, CamposL, vDesc)
                        ' The description fields become "-" here, with their widths kept. The
                        ' positions don't change, and CallByName never tries to set them on the
                        ' layout; their text comes from vDesc instead.
                        LeRegistro(vLinha, CamposL.Replace("descmetodologia:", "-:").Replace("descmaterial:", "-:"), vLeiaute)
                        vLeiaute.idexame = txtCodigo.Text
                        ' A material or methodology not found by description falls back to the ids
                        ' selected on this form.
                        vLeiaute.idmaterial = IdPelaDescricao("tbmateriais", "idmaterial", vDesc("descmaterial"), lblidmaterial.Text)
                        vLeiaute.idmetodologia = IdPelaDescricao("tbmetodologias", "idmetodologia", vDesc("descmetodologia"), lblidmetodologia.Text)
                        vLeiaute.Gravar()
                        ' The id read back here is what the following P records store as
                        ' idexamelaudo.
                        vLeiaute.Idexamelaudo = vLeiaute.BuscarCod()
                    Case "P"
                        vPropriedade = New clnExameslaudospropriedades
                        LeRegistro(vLinha, CamposP, vPropriedade)
                        vPropriedade.idexamelaudo = vLeiaute.Idexamelaudo
                        vPropriedade.Gravar()
                        vPropriedade.idexamelaudopropriedade = vPropriedade.BuscarCod()
                        vQtd += 1
                    Case "V"
                        Dim vReferencia As New clnExameslaudospropriedadesvlref
                        LeRegistro(vLinha, CamposV, vReferencia)
                        vReferencia.idexamelaudopropriedade = vPropriedade.idexamelaudopropriedade
                        vReferencia.Gravar()
                End Select
            Next
        Catch ex As Exception
            ' Records before the failing line have already been sent to Gravar. The grid is not
            ' reloaded on this path.
            MsgBox("Erro importando o leiaute: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        carregaGridLeiautes()
        MsgBox("Leiaute importado com " & vQtd & " propriedades", vbInformation, Me.Text)
    End Sub
End Class
