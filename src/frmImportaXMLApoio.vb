' Imports result XML files from partner laboratories into the order, report and result tables. The
' user picks a partner in cboidlaboratorioapoio and a file through btnXmlDB, which stores the path
' in vCaminhoXML. btnImportar then sends that path to ImportarResultadosDB or
' ImportarResultadosAlvaro, according to the combo's selected index. Both importers map each order
' in the file to a numeric idpedido and call checaResultados so that blank result rows exist. They
' then overwrite matched rows unless the report is already released, set the report status and log
' the change. A summary is shown and also written to a temporary text file by
' GeraEAbreResumoImportacao.
Imports System.IO
Imports System.Xml
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

Public Class frmImportaXMLApoio

    ''' <summary>
    ''' Path chosen in btnXmlDB_Click and read by btnImportar_Click. It starts as Nothing, which VB
    ''' string comparison treats as equal to "", so the import refuses to run until a file has been
    ''' chosen.
    ''' </summary>
    Dim vCaminhoXML As String

    ''' <summary>
    ''' Passed as-is, together with vdadosatuais, to the gravaLog calls made by both importers.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    Private Sub frmImportaXMLApoio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ConfigForm(Me)
        lblcaminho.Text = ""

    End Sub

    Private Sub btnXmlDB_Click(sender As Object, e As EventArgs) Handles btnXmlDB.Click
        ' The label is cleared first, so it shows no stale path. When the partner check exits
        ' early, the field vCaminhoXML keeps its previous value.
        lblcaminho.Text = ""
        ' "(Selecionar)" is treated like an empty selection, so no file can be chosen before a
        ' partner is picked.
        If cboidlaboratorioapoio.Text = "" Or cboidlaboratorioapoio.Text = "(Selecionar)" Then Exit Sub
        ' CarregaXML returns "" when the dialog is cancelled. That clears the stored path and
        ' makes btnImportar ask for a file again.
        vCaminhoXML = CarregaXML()
        lblcaminho.Text = vCaminhoXML
    End Sub

    ''' <summary>
    ''' Makes sure each report of order pIdpedido has result rows to be filled. For each exam of the
    ''' order and each of its reports, it loads the layout's ESPECÍFICO properties and inserts one
    ''' blank result for each property that has none yet. With no such properties it falls back to
    ''' the FOLHA kind and inserts a single result seeded with the layout's template text. Rows are
    ''' inserted only when Buscar2 finds none, so calling it again for the same order re-adds
    ''' nothing. A save error or missing FOLHA data shows a message and ends the whole method,
    ''' leaving later exams unchecked.
    ''' </summary>
    Private Sub checaResultados(pIdpedido As Integer)

        ' Zero means no order, so nothing is looked up.
        If pIdpedido = 0 Then Exit Sub

        Dim vIdPedidoExameLaudo As Integer = 0
        Dim vIdExameLaudo As Integer = 0

        Dim clsPedExames As New clnPedidosexames

        Dim dr1 As DataSet
        ' Returns one row per exam requested in the order; the idpedidoexame of each row drives
        ' the report lookup below.
        dr1 = clsPedExames.Pesquisar("idpedido", "=", pIdpedido, "")

        For i = 0 To dr1.Tables(0).Rows.Count - 1

            Dim clsPedExamesLaudo As New clnPedidosexameslaudos

            Dim dr2 As DataSet = clsPedExamesLaudo.Pesquisar("idpedidoexame", "=", dr1.Tables(0).Rows(i).Item("idpedidoexame"), "")

            For k = 0 To dr2.Tables(0).Rows.Count - 1

                vIdPedidoExameLaudo = dr2.Tables(0).Rows(k).Item("idpedidoexamelaudo")
                ' Both ids are overwritten for every report row, so the checks below always use
                ' the current report's values.
                vIdExameLaudo = dr2.Tables(0).Rows(k).Item("Idexamelaudo")

                ' The body runs when the report id is 0 or the layout id is non-zero. A report
                ' with a non-zero id and a zero layout id is left alone.
                If vIdPedidoExameLaudo = 0 Or vIdExameLaudo <> 0 Then 'faz checagem do lauddo de resultado simples

                    Dim vClsExamesLaudosPropriedades As New clnExameslaudospropriedades

                    ' Properties of kind ESPECÍFICO are tried first; the FOLHA kind is queried
                    ' only when this returns no rows.
                    Dim dr4 As DataSet = vClsExamesLaudosPropriedades.Pesquisar("idexamelaudo", "=", vIdExameLaudo, "System.Integer", "ESPECÍFICO")

                    If dr4.Tables(0).Rows.Count > 0 Then

                        For j = 0 To dr4.Tables(0).Rows.Count - 1

                            Dim clsPedidoExameLaudoResultado As New clnPedidosexameslaudosresultados
                            ' Looks up an existing result for this report and property pair.
                            ' NumRegistros 0 means the pair has no result yet, and a blank one is
                            ' created with zero numbers and empty texts.
                            clsPedidoExameLaudoResultado.Buscar2("idpedidoexamelaudo", vIdPedidoExameLaudo, "idexamelaudopropriedade", dr4.Tables(0).Rows(j).Item("idexamelaudopropriedade"))
                            If clsPedidoExameLaudoResultado.NumRegistros = 0 Then

                                clsPedidoExameLaudoResultado.idpedidoexamelaudo = vIdPedidoExameLaudo
                                clsPedidoExameLaudoResultado.idexamelaudopropriedade = dr4.Tables(0).Rows(j).Item("idexamelaudopropriedade")
                                clsPedidoExameLaudoResultado.resultadonumerico = 0
                                clsPedidoExameLaudoResultado.resultadotextogrande = ""
                                clsPedidoExameLaudoResultado.resultadotextopequeno = ""
                                clsPedidoExameLaudoResultado.resultadoformula = 0

                                Try
                                    clsPedidoExameLaudoResultado.Gravar()
                                Catch ex As Exception
                                    MsgBox("Erro gerando dados para digitação do resultado" & vbCr & ex.Message, vbCritical, Me.Text)
                                    clsPedidoExameLaudoResultado = Nothing
                                    dr4.Dispose()
                                    dr4 = Nothing
                                    ' A failed save stops the method at once, so the remaining
                                    ' properties, reports and exams of the order are not checked.
                                    Exit Sub
                                End Try

                            End If
                            clsPedidoExameLaudoResultado = Nothing
                        Next j
                        dr4.Dispose()
                        dr4 = Nothing

                    Else

                        ' Same query with kind FOLHA; only the first returned row is used.
                        dr4 = vClsExamesLaudosPropriedades.Pesquisar("idexamelaudo", "=", vIdExameLaudo, "System.Integer", "FOLHA")

                        If dr4.Tables(0).Rows.Count = 0 Then
                            ' A layout with neither kind of property stops the whole method here.
                            MsgBox("Erro! Não existe a propriedade cadastrada para digitação desse leiaute de exame", vbCritical, Me.Text)
                            Exit Sub
                        End If

                        ' A NULL template text is rejected before anything is written, because the
                        ' new result is seeded from it.
                        If IsDBNull(dr4.Tables(0).Rows(0).Item("resultadofolha")) Then
                            MsgBox("Erro! O leiaute tipo folha não contém nenhum texto" & vbCr & "Edite-o e inclua algum caractere.", vbCritical, Me.Text)
                            Exit Sub
                        End If

                        Dim clsPedidoExameLaudoResultado As New clnPedidosexameslaudosresultados
                        clsPedidoExameLaudoResultado.Buscar2("idpedidoexamelaudo", vIdPedidoExameLaudo, "idexamelaudopropriedade", dr4.Tables(0).Rows(0).Item("idexamelaudopropriedade"))
                        If clsPedidoExameLaudoResultado.NumRegistros = 0 Then

                            clsPedidoExameLaudoResultado.idpedidoexamelaudo = vIdPedidoExameLaudo
                            clsPedidoExameLaudoResultado.idexamelaudopropriedade = dr4.Tables(0).Rows(0).Item("idexamelaudopropriedade")
                            clsPedidoExameLaudoResultado.resultadonumerico = 0
                            clsPedidoExameLaudoResultado.resultadotextogrande = dr4.Tables(0).Rows(0).Item("resultadofolha")
                            ' Before the stored RTF template is saved as the result's RTF text,
                            ' each £ in it becomes a backslash and each ¥ becomes an apostrophe.
                            clsPedidoExameLaudoResultado.resultadotextograndertf = Replace(Replace(dr4.Tables(0).Rows(0).Item("resultadofolhartf"), "£", "\"), "¥", "'")
                            clsPedidoExameLaudoResultado.resultadotextopequeno = ""
                            clsPedidoExameLaudoResultado.resultadoformula = 0

                            Try
                                clsPedidoExameLaudoResultado.Gravar()
                            Catch ex As Exception
                                MsgBox("Erro gerando folha para digitação do resultado" & vbCr & ex.Message, vbCritical, Me.Text)
                                clsPedidoExameLaudoResultado = Nothing
                                dr4.Dispose()
                                dr4 = Nothing
                                Exit Sub
                            End Try

                        End If
                        clsPedidoExameLaudoResultado = Nothing
                    End If
                End If
            Next k
        Next i

        dr1.Dispose()
        clsPedExames = Nothing

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click

        ' Nothing happens unless the user answers Yes.
        If MsgBox("Confirma a importação?", vbQuestion + vbYesNo) <> vbYes Then Exit Sub

        ' The wait cursor stays on while the chosen importer runs; each exit path below sets it
        ' back to default.
        Cursor = Cursors.WaitCursor

        ' The path is checked before the partner, so a missing file is reported even when the
        ' partner has no importer.
        If vCaminhoXML <> "" Then
            ' The partner is chosen by the combo's position, compared with vCodApoioDB,
            ' vCodApoioAlvaro and vCodApoioHermesPardini. An index matching none of them runs
            ' nothing and only resets the cursor.
            If cboidlaboratorioapoio.SelectedIndex = vCodApoioDB Then
                ' Both importers receive the global connection string and varCodUsuario. Only
                ' ImportarResultadosDB uses the user id parameter, for its batch record.
                ImportarResultadosDB(vCaminhoXML, strConexao, varCodUsuario)
            ElseIf cboidlaboratorioapoio.SelectedIndex = vCodApoioAlvaro Then
                ImportarResultadosAlvaro(vCaminhoXML, strConexao, varCodUsuario)
            ElseIf cboidlaboratorioapoio.SelectedIndex = vCodApoioHermesPardini Then
                MsgBox("Não implementado!", vbExclamation, Me.Text)
                Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            MsgBox("Selecione o arquivo XML primeiro", vbExclamation, Me.Text)
            Cursor = Cursors.Default
            Exit Sub
        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Imports one file in two passes over a single open connection. The first pass upserts every
    ''' exam and line pair under cadastros into tbexamesapoioalvaro. The second walks each
    ''' solicitacao, maps its codigo_lis to an order id and writes each resultado into the matched
    ''' result rows. It then stamps the report with the partner number, file name and return time.
    ''' vqteregistros counts successful result edits and decides which closing message is shown.
    ''' </summary>
    Public Sub ImportarResultadosAlvaro(caminhoXml As String, conexaoString As String, vIdusuario As Integer)
        Dim xmlDoc As New XmlDocument
        ' With no resolver, Load does not fetch external resources the document refers to, such as
        ' a DTD or external entities.
        xmlDoc.XmlResolver = Nothing
        Try
            ' A file that is missing or not well-formed XML ends the method here with a message,
            ' before the database is touched.
            xmlDoc.Load(caminhoXml)
        Catch ex As Exception
            MsgBox("Erro no carregamento do arquivo XML" & vbCr & ex.Message, vbExclamation, Me.Text)
            Exit Sub
        End Try

        ' --- Importação do catálogo de parâmetros de exames (tabela tbexamesapoioalvaro) ---
        Dim vqteregistros As Integer = 0
        Dim vIdpedidobd As Integer = 0
        Dim vlistapedatualizado As New System.Text.StringBuilder
        Dim vNomeApoio As String = cboidlaboratorioapoio.Text
        ' Only the first 250 characters of the full path are kept, for arquivoapoio.
        Dim vNomeArquivo As String = Mid(caminhoXml, 1, 250)
        ' Holds codigo_aol of the current solicitacao. It is stamped into numeroapoio of each
        ' report updated under that solicitacao.
        Dim codApo As String = ""

        Using connection As New MySqlConnection(conexaoString)
            connection.Open()

            ' The double slash finds exam elements under any cadastros element in the file.
            ' codigo, descricao and dataalteracao are read without a null check, so an exam
            ' missing one of them raises an exception this method does not catch. metodo and
            ' material fall back to "".
            For Each exameNode As XmlNode In xmlDoc.SelectNodes("//cadastros/exame")
                Dim codigoExame As String = exameNode.Attributes("codigo").Value
                Dim nomeExame As String = exameNode.Attributes("descricao").Value

                Dim metodoNode As String = ""
                If Not IsNothing(exameNode.Attributes("metodo")) Then
                    metodoNode = exameNode.Attributes("metodo").Value
                End If

                Dim materialNode As String = ""
                If Not IsNothing(exameNode.Attributes("material")) Then
                    materialNode = exameNode.Attributes("material").Value
                End If

                Dim dataAlteracaoNode As String = exameNode.Attributes("dataalteracao").Value

                ' Each line under linhasresultado becomes one catalogue row keyed by exam code
                ' plus line code; codigo, descricao and unidade must all be present.
                For Each resultadoExameNode As XmlNode In exameNode.SelectNodes("linhasresultado/linha")
                    Dim codigoParametro As String = resultadoExameNode.Attributes("codigo").Value
                    Dim descricaoParametroDB As String = resultadoExameNode.Attributes("descricao").Value
                    Dim unidadeMedida As String = resultadoExameNode.Attributes("unidade").Value

                    Dim valorReferencia As String = ""
                    ' The reference text comes from the exam element, not from the line, so every
                    ' line of one exam gets the same ValorReferencia.
                    Dim valorReferenciaNode As XmlNode = exameNode.SelectSingleNode("valorreferencia")
                    If valorReferenciaNode IsNot Nothing Then
                        valorReferencia = valorReferenciaNode.InnerText.Trim()
                    End If

                    ' When the insert hits an existing unique key, MySQL updates that row instead,
                    ' so loading the same catalogue twice refreshes rather than duplicates.
                    ' CodigoExame and CodigoTipo are not in the update list.
                    Dim query As String = "INSERT INTO tbexamesapoioalvaro
                        (CodigoExame, CodigoTipo, NomeExame, DescricaoMetodologia, Material,
                         DataAlteracaoExame, DescricaoParametroDB, UnidadeMedida, ValorReferencia)
                    VALUES
                        (@CodigoExame, @CodigoTipo, @NomeExame, @Metodo, @Material,
                         @DataAlteracaoExame, @DescricaoParametroDB, @UnidadeMedida, @ValorReferencia)
                    ON DUPLICATE KEY UPDATE
                        NomeExame=@NomeExame,
                        DescricaoMetodologia=@Metodo,
                        Material=@Material,
                        DataAlteracaoExame=@DataAlteracaoExame,
                        DescricaoParametroDB=@DescricaoParametroDB,
                        UnidadeMedida=@UnidadeMedida,
                        ValorReferencia=@ValorReferencia;"

                    Using cmd As New MySqlCommand(query, connection)
                        cmd.Parameters.AddWithValue("@CodigoExame", codigoExame)
                        cmd.Parameters.AddWithValue("@CodigoTipo", codigoParametro)
                        cmd.Parameters.AddWithValue("@NomeExame", nomeExame)
                        cmd.Parameters.AddWithValue("@Metodo", metodoNode)
                        cmd.Parameters.AddWithValue("@Material", materialNode)
                        Dim dataAlteracao As DateTime
                        ' TryParse uses the current culture; a date it cannot read is stored as
                        ' NULL instead of failing the row.
                        If DateTime.TryParse(dataAlteracaoNode, dataAlteracao) Then
                            cmd.Parameters.AddWithValue("@DataAlteracaoExame", dataAlteracao)
                        Else
                            cmd.Parameters.AddWithValue("@DataAlteracaoExame", DBNull.Value)
                        End If
                        cmd.Parameters.AddWithValue("@DescricaoParametroDB", descricaoParametroDB)
                        cmd.Parameters.AddWithValue("@UnidadeMedida", unidadeMedida)
                        cmd.Parameters.AddWithValue("@ValorReferencia", valorReferencia)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Next

            ' The catalogue pass has finished before any result is written, so the unit lookup
            ' below sees this file's catalogue rows.
            For Each solicitacaoNode As XmlNode In xmlDoc.SelectNodes("//solicitacao")
                Dim codigoPedido As String = solicitacaoNode.Attributes("codigo_lis").Value
                ' codigo_aol is read before the order id is checked, so a solicitacao that is
                ' later skipped still changes codApo.
                codApo = solicitacaoNode.Attributes("codigo_aol").Value

                ' --- Sanitização robusta ---
                codigoPedido = New String(codigoPedido.Where(Function(c) Char.IsDigit(c)).ToArray())
                codigoPedido = System.Text.RegularExpressions.Regex.Replace(codigoPedido, "[^\d]", "")
                codigoPedido = codigoPedido.Replace(".", "")

                ' Example: "PED-00123" keeps "00123" and parses as 123. An empty result, or a
                ' number above Integer.MaxValue such as "99999999999", fails TryParse and the
                ' solicitacao is skipped.
                Dim vIdpedido As Integer
                If Not Integer.TryParse(codigoPedido, vIdpedido) Then
                    Continue For
                End If

                ' --- Checagem de dígitos (complementar, mas não anula o filtro anterior)
                If Not IsNumeric(codigoPedido) Then
                    Continue For
                End If

                Dim clsPedidos As New clnPedidos
                clsPedidos.Buscar("idpedido", vIdpedido)
                ' A code with no matching order is skipped without a message and adds nothing to
                ' the summary.
                If clsPedidos.NumRegistros = 0 Then
                    Continue For
                End If

                ' vcodExameTmp lives for one solicitacao and holds the last exam already logged.
                ' Consecutive results of the same exam therefore add one log entry and one summary
                ' entry.
                Dim vcodExameTmp As String = ""
                Dim mensagaratual As String = ""
                Dim codExame As String = ""
                Dim linhaResultado As String = ""
                Dim valorResultadoParam As String = ""

                '  *** PROCESSAMENTO DOS RESULTADOS ***
                For Each exameNode As XmlNode In solicitacaoNode.SelectNodes("exame")
                    codExame = exameNode.Attributes("codigo").Value
                    Dim vIdPedidoExameLaudo As Integer = 0
                    ' vIdpedidobd is zeroed for each exam, so checaResultados runs again for the
                    ' same order at the first resultado of every exam. Exams with no resultado
                    ' elements don't trigger it.
                    vIdpedidobd = 0
                    mensagaratual = ""
                    For Each resultadoNode As XmlNode In exameNode.SelectNodes("resultado")

                        ' Both attributes are required on each resultado; linharesultado is
                        ' matched against CodigoTipo in the catalogue lookup below.
                        linhaResultado = resultadoNode.Attributes("linharesultado").Value
                        valorResultadoParam = resultadoNode.Attributes("resultado").Value

                        If vIdpedidobd <> vIdpedido Then
                            vIdpedidobd = vIdpedido
                            Call checaResultados(vIdpedidobd)
                        End If

                        Dim clsPedidosExameLaudoResultados As New clnPedidosexameslaudosresultados
                        ' Returns rows for this order, exam code, line code and partner. Each row
                        ' supplies idpedidoexamelaudo, idpedidoexamelaudoresultado,
                        ' idexamelaudopropriedade and converterparanumerico. With no rows, the
                        ' result line is skipped without a log entry.
                        Dim drT As DataSet = clsPedidosExameLaudoResultados.PesquisarPedidoResultadoApoio(CInt(codigoPedido), codExame, linhaResultado, vCodApoioAlvaro)

                        ' One report object per result line, reused for the release check of each
                        ' row and for the status update after the loop.
                        Dim clspedidosexameslaudos = New clnPedidosexameslaudos

                        If drT IsNot Nothing AndAlso drT.Tables.Count > 0 AndAlso drT.Tables(0).Rows.Count > 0 Then

                            Dim vLancou As Boolean = False
                            For Each drz As DataRow In drT.Tables(0).Rows

                                Dim vResulGra As String = ""
                                Dim vResulPeq As String = ""
                                ' Assigning Nothing to a Decimal gives 0, the number stored when
                                ' the result is kept as text.
                                Dim ValResulFor As Decimal = Nothing
                                Dim vunidademedidaPar As String = ""
                                Dim vreferenciaPar As String = ""

                                Dim sqlUnidade As String = "SELECT UnidadeMedida, ValorReferencia FROM tbexamesapoioalvaro
                                                    WHERE CodigoExame=@CodigoExame AND CodigoTipo=@codigoParametro LIMIT 1"
                                ' Reads the catalogue unit and reference for this exam and line;
                                ' LIMIT 1 keeps one row if several match. The Using block closes
                                ' the reader before any other command runs on this shared
                                ' connection.
                                Using cmdUnid As New MySqlCommand(sqlUnidade, connection)
                                    cmdUnid.Parameters.AddWithValue("@CodigoExame", codExame)
                                    cmdUnid.Parameters.AddWithValue("@codigoParametro", linhaResultado)
                                    Using readerU = cmdUnid.ExecuteReader()
                                        If readerU.Read() Then
                                            vunidademedidaPar = readerU("UnidadeMedida").ToString()
                                            vreferenciaPar = readerU("ValorReferencia").ToString()
                                        End If
                                    End Using
                                End Using

                                ' A result goes to the numeric field only when the row asks for
                                ' conversion and IsNumeric accepts it; both text fields then stay
                                ' "". Otherwise the raw text goes to both text fields and the
                                ' number stays 0.
                                If CBool(drz("converterparanumerico")) AndAlso IsNumeric(valorResultadoParam) Then
                                    Dim culturaBR As New System.Globalization.CultureInfo("pt-BR")
                                    ' Parsed as pt-BR, so "5,2" gives 5.2 and "1.234,5" gives
                                    ' 1234.5. If this parse fails, 0 is stored.
                                    If Not Decimal.TryParse(valorResultadoParam.ToString(),
                                               Globalization.NumberStyles.Any,
                                               culturaBR, ValResulFor) Then
                                        ValResulFor = 0
                                    End If
                                Else
                                    vResulPeq = valorResultadoParam
                                    vResulGra = valorResultadoParam
                                End If

                                Dim lancaResultado As Boolean = True

                                vIdPedidoExameLaudo = drz("idpedidoexamelaudo")
                                clspedidosexameslaudos.Buscar("idpedidoexamelaudo", vIdPedidoExameLaudo)
                                If clspedidosexameslaudos.NumRegistros = 1 Then
                                    ' A report counts as released when dataliberacao is a date
                                    ' after the year 2000. Its rows keep their value, and the note
                                    ' is added to the summary for this exam. The note stays set
                                    ' for later lines of the same exam, because it is reset only
                                    ' per exam.
                                    If IsDate(clspedidosexameslaudos.dataliberacao) Then
                                        If clspedidosexameslaudos.dataliberacao.Year > 2000 Then
                                            lancaResultado = False
                                            mensagaratual = " - Exame já liberado. O resultado não foi alterado!"
                                        End If
                                    End If
                                End If

                                If lancaResultado Then
                                    vLancou = True
                                    ' Editar writes into the existing result row whose id came
                                    ' from the query, rather than inserting a new one.
                                    clsPedidosExameLaudoResultados.idpedidoexamelaudoresultado = drz("idpedidoexamelaudoresultado")
                                    clsPedidosExameLaudoResultados.idpedidoexamelaudo = drz("idpedidoexamelaudo")
                                    clsPedidosExameLaudoResultados.idexamelaudopropriedade = drz("idexamelaudopropriedade")
                                    clsPedidosExameLaudoResultados.resultadonumerico = ValResulFor
                                    ' Texts of up to 80 characters go only to the small field. A
                                    ' longer text is cut to its first 80 characters there and also
                                    ' saved whole in the large field; for example, a 120-character
                                    ' text fills both.
                                    If vResulPeq <> "" Then
                                        clsPedidosExameLaudoResultados.resultadotextopequeno = Mid(vResulPeq, 1, 80)
                                        If vResulPeq.Length > 80 Then
                                            clsPedidosExameLaudoResultados.resultadotextogrande = vResulGra
                                        End If
                                    Else
                                        clsPedidosExameLaudoResultados.resultadotextopequeno = vResulPeq
                                    End If
                                    clsPedidosExameLaudoResultados.datadigitacao = Date.Today

                                    Try
                                        clsPedidosExameLaudoResultados.Editar()
                                        vqteregistros += 1
                                    Catch ex As Exception
                                        ' A failed edit is reported and the loop goes on with the
                                        ' next row; vqteregistros is not increased.
                                        MsgBox("Erro gravando dados. Pedido: " & vIdpedido & "Exame: " & codExame & vbCr & ex.Message, vbCritical, Me.Text)
                                    End Try
                                End If
                            Next

                            ' Runs once per result line, for the last report matched in drT. It
                            ' stamps the partner number, file and return time, then sets status D.
                            ' It is skipped when every row was skipped as released.
                            If vIdPedidoExameLaudo > 0 AndAlso vLancou Then
                                ' The report is read again before the stamp, so a record deleted
                                ' since the release check lands in the Else branch.
                                clspedidosexameslaudos.Buscar("idpedidoexamelaudo", vIdPedidoExameLaudo)
                                If clspedidosexameslaudos.NumRegistros = 1 Then
                                    clspedidosexameslaudos.numeroapoio = codApo
                                    clspedidosexameslaudos.labapoio = vNomeApoio
                                    clspedidosexameslaudos.arquivoapoio = vNomeArquivo
                                    clspedidosexameslaudos.dataretornoapoio = Date.Today
                                    ' TimeOfDay returns a DateTime on 1 January 0001. With a
                                    ' culture that prints it as "01/01/0001 14:35:22", characters
                                    ' 12 to 16 give "14:35".
                                    clspedidosexameslaudos.horarioretornoapoio = Mid(TimeOfDay.ToString, 12, 5)
                                    clspedidosexameslaudos.responsavelapoio = ""

                                    ' A year below 1900 marks a report never typed before, so the
                                    ' first-typing date and user are set; otherwise only the
                                    ' last-typing pair changes.
                                    If clspedidosexameslaudos.datadigitacao.Year < 1900 Then
                                        clspedidosexameslaudos.datadigitacao = Date.Today
                                        clspedidosexameslaudos.usuariodigitacao = varCodUsuario
                                    Else
                                        clspedidosexameslaudos.dataultimadigitacao = Date.Today
                                        clspedidosexameslaudos.usuarioultimadigitacao = varCodUsuario
                                    End If

                                    Try
                                        clspedidosexameslaudos.AtualizaStatus("D", vIdPedidoExameLaudo, "", "", 0, True)

                                        ' In simplified mode the report is released right after
                                        ' status D: it gets status L with today's date and user 0.
                                        ' When exactly one signature record exists for the report,
                                        ' that record is deleted.
                                        If vModoSimplificado Then
                                            clspedidosexameslaudos.dataliberacao = Date.Today
                                            clspedidosexameslaudos.usuarioliberacao = 0
                                            clspedidosexameslaudos.horarioliberacao = Mid(TimeOfDay.ToString, 12, 5)
                                            clspedidosexameslaudos.AtualizaStatus("L", vIdPedidoExameLaudo, "", "", 0, False)
                                            Dim clsPedidosExameAss As New clnPedidoexameslaudosass
                                            clsPedidosExameAss.Buscar("idpedidosexameslaudo", clspedidosexameslaudos.idpedidoexamelaudo)
                                            If clsPedidosExameAss.NumRegistros = 1 Then
                                                clsPedidosExameAss.idpedidosexameslaudosass = clsPedidosExameAss.idpedidosexameslaudosass
                                                clsPedidosExameAss.Excluir()
                                            End If
                                            clsPedidosExameAss = Nothing
                                        End If

                                    Catch ex As Exception
                                        MsgBox("Erro tentando atualizar o status Pedido: " & vIdpedido & " Exame: " & codExame & vbCr & ex.Message, vbCritical, Me.Text)
                                        ' Continue For moves to the next resultado, so no log or
                                        ' summary entry is written for this line.
                                        Continue For
                                    End Try
                                Else
                                    MsgBox("Erro: O pedido para este exame foi excluído em outra estação/computador ", vbCritical, Me.Text)
                                    Continue For
                                End If
                            End If

                            ' Reached only when drT had rows, so result lines with no match never
                            ' appear in the log or summary.
                            If vcodExameTmp <> codExame Then
                                gravaLog(vUsuario, vOperador, "frmPedidos", "Pedidos de Exames", 6, "Importação resultado do exame " & codExame & " do arquivo " & lblcaminho.Text, vIdpedidobd, vdadosoriginais, vdadosatuais, LCase("tbpedidos").ToString, varCodUsuario)
                                ' Entries are joined with ", ", which GeraEAbreResumoImportacao
                                ' later turns into line breaks; an entry reads like "1234 Exame:
                                ' GLI, ".
                                vlistapedatualizado.Append(vIdpedidobd.ToString & " Exame: " & codExame & mensagaratual & ", ")
                                vcodExameTmp = codExame
                            End If

                        End If
                    Next
                Next
            Next
        End Using

        Cursor = Cursors.Default

        ' The count covers every successful Editar across all solicitacao elements. Zero gives the
        ' warning even when the catalogue pass wrote rows.
        If vqteregistros > 0 Then
            MessageBox.Show("Importação Álvaro concluída: catálogo atualizado e resultados importados." & vbCr & "Pedidos: " & vlistapedatualizado.ToString, "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GeraEAbreResumoImportacao(vlistapedatualizado)
        Else
            MessageBox.Show("Procedimento concluído, mas nenhum resultado foi importado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes the summary to a new temporary file named Pedidos_ plus a GUID, so each run gets its
    ''' own file. It then opens the file with the shell's default program for .txt.
    ''' </summary>
    Private Sub GeraEAbreResumoImportacao(pListaPedidos As System.Text.StringBuilder)
        Dim vcaminho As String = IO.Path.Combine(IO.Path.GetTempPath, "Pedidos_" & Guid.NewGuid().ToString & ".txt")
        ' Each ", " separator becomes a line feed, putting every order and exam entry on its own
        ' line.
        IO.File.WriteAllText(vcaminho,
        "Importação Álvaro concluída: catálogo atualizado e resultados importados." & vbCr & "Pedidos: " & vbCr & pListaPedidos.ToString.Replace(", ", vbLf),
        System.Text.Encoding.UTF8)
        Process.Start(New ProcessStartInfo(vcaminho) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Shows a single-file dialog and returns the chosen path, or "" when the user cancels or the
    ''' dialog throws. The local vCaminhoXML shadows the field of the same name, so only the caller
    ''' stores the result.
    ''' </summary>
    Private Function CarregaXML() As String
        Dim vCaminhoXML As String = ""
        Try
            Using ofd As New OpenFileDialog()
                ofd.Title = "Selecione o arquivo XML do DB"
                ofd.Filter = "Arquivos XML|*.xml|Todos os arquivos|*.*"
                ofd.Multiselect = False

                If ofd.ShowDialog() = DialogResult.OK Then
                    Dim pathXML = ofd.FileName
                    vCaminhoXML = pathXML
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro ao importar layout de exames: " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return vCaminhoXML
    End Function

    ''' <summary>
    ''' Imports one batch file. It records NumeroLote in tblotesdb, asking before a repeat import,
    ''' then walks each ct_Resultado_v1 node. The digits of NumeroAtendimentoApoiado give the order
    ''' id. Each procedure's parameters are written into matching result rows unless the report is
    ''' released, and the last matched report of each procedure gets status D. An exception inside
    ''' the Try ends the whole import with one message, after which the progress bar is reset and
    ''' the summary is shown.
    ''' </summary>
    Public Sub ImportarResultadosDB(caminhoXml As String, pStrConexao As String, vIdusuario As Integer)

        Dim vqteregistros As Integer = 0
        Dim vIdpedidobd As Integer = 0
        Dim vlistapedatualizado As New System.Text.StringBuilder

        Try

            Dim xmlDoc As New XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(caminhoXml)

            ' ?. leaves numeroLote Nothing when the element is absent, instead of throwing.
            Dim numeroLote As String = xmlDoc.SelectSingleNode("//ct_LoteResultados_v1/NumeroLote")?.InnerText

            Using connection As New MySqlConnection(pStrConexao)
                connection.Open()

                ' vNov stays True for a batch number not yet in tblotesdb. A confirmed re-import
                ' sets it False, so the batch row is not inserted twice.
                Dim vNov As Boolean = True

                Dim sqlCheck As String = "SELECT COUNT(*) FROM tblotesdb WHERE NumeroLote = @NumeroLote"
                Using cmdCheck As New MySqlCommand(sqlCheck, connection)
                    cmdCheck.Parameters.AddWithValue("@NumeroLote", numeroLote)
                    Dim totalCheck As Integer = Convert.ToInt32(cmdCheck.ExecuteScalar())
                    If totalCheck > 0 Then
                        If MsgBox("Lote " & numeroLote & " já foi importado anteriormente." & vbCr & "Importar novamente?", vbQuestion + vbYesNo) <> vbYes Then
                            ' Declining leaves the method before any result is touched. The Using
                            ' blocks close the connection, and btnImportar_Click restores the
                            ' cursor.
                            Exit Sub
                        Else
                            vNov = False
                        End If
                    End If
                End Using

                If vNov Then
                    ' The batch row takes the database server's current date and time.
                    Dim sqlLote As String = "INSERT INTO tblotesdb (NumeroLote, DataImportacao, HoraImportacao, IdUsuario) 
                                   VALUES (@NumeroLote, CURDATE(), CURTIME(), @IdUsuario)"
                    Using cmdLote As New MySqlCommand(sqlLote, connection)
                        cmdLote.Parameters.AddWithValue("@NumeroLote", numeroLote)
                        cmdLote.Parameters.AddWithValue("@IdUsuario", vIdusuario)
                        cmdLote.ExecuteNonQuery()
                    End Using
                End If

            End Using

            ' The bar's maximum is the total ct_Resultado_v1 count. Only nodes that pass the
            ' checks below call PerformStep, so skipped nodes leave the bar short of full.
            Dim vqteregist As Integer = xmlDoc.SelectNodes("//ct_Resultado_v1").Count
            ProgressBar1.Visible = True
            ProgressBar1.Minimum = 1
            ProgressBar1.Step = 1
            ProgressBar1.Maximum = vqteregist

            Dim vIdpedido As Integer = 0

            For Each resultadoNode As XmlNode In xmlDoc.SelectNodes("//ct_Resultado_v1")


                ' Seleciona o primeiro NumeroAtendimentoApoiado, ignorando os vazios
                Dim numeroAtendimento As String = resultadoNode("NumeroAtendimentoApoiado")?.InnerText.Trim()
                ' resultadoNode(...) above returns the first child element with that name, or
                ' Nothing when it is missing. If(..., "") turns Nothing into "", so TryParse fails
                ' and the node is skipped. This report object is reused for every procedure and
                ' parameter of the node.
                Dim clspedidosexameslaudos As New clnPedidosexameslaudos

                ' --- Sanitização robusta ---
                numeroAtendimento = System.Text.RegularExpressions.Regex.Replace(If(numeroAtendimento, ""), "[^\d]", "")

                ' Tenta converter para inteiro
                If Not Integer.TryParse(numeroAtendimento, vIdpedidobd) Then
                    ' Se não for número, pula para o próximo nó
                    Continue For
                End If

                ' Se não for número, pula para o próximo nó
                If Not IsNumeric(numeroAtendimento) Then
                    Continue For
                End If

                ' Example: "AT-000456" keeps "000456" and becomes order 456. An order id that
                ' Buscar does not find is skipped without a log entry.
                Dim clsPedidos As New clnPedidos
                clsPedidos.Buscar("idpedido", vIdpedidobd)
                If clsPedidos.NumRegistros = 0 Then
                    Continue For
                End If

                ' vIdpedido remembers the last order checked, so the same order in consecutive
                ' nodes is checked once. If the order reappears after another one, it is checked
                ' again.
                If vIdpedido <> vIdpedidobd Then
                    vIdpedido = vIdpedidobd
                    Call checaResultados(vIdpedido)
                End If

                ' vIdpedidoExameLaudo and vLancou are reset per procedure, so the status update
                ' below covers one report per procedure: the last one matched.
                For Each procedimento As XmlNode In resultadoNode.SelectNodes("ListaResultadoProcedimentos/ct_ResultadoProcedimentos_v1")

                    ' A missing CodigoExameDB leaves codExame Nothing, which is still passed to
                    ' the lookup and used in the log text.
                    Dim codExame As String = procedimento("CodigoExameDB")?.InnerText

                    Dim vIdpedidoExameLaudo As Integer = 0
                    Dim vLancou As Boolean = False

                    For Each resultado As XmlNode In procedimento.SelectNodes("ListaResultadoTexto/ct_ResultadoTexto_v1")

                        ' A missing element yields Nothing. If ValorResultado is missing, the
                        ' Replace below throws, and the outer Catch then ends the whole import.
                        Dim codigoParametro As String = resultado("CodigoParametroDB")?.InnerText
                        Dim valorResultado As String = resultado("ValorResultado")?.InnerText
                        Dim unidadeMedida As String = resultado("UnidadeMedida")?.InnerText
                        Dim valorReferencia As String = resultado("ValorReferencia")?.InnerText

                        Dim clsPedidosExameLaudoResultados As New clnPedidosexameslaudosresultados

                        ' Matching uses the numeric order id, the exam code, the parameter code
                        ' and vCodApoioDB. One parameter can match several result rows, and each
                        ' one is written.
                        Dim drT As DataSet = clsPedidosExameLaudoResultados.PesquisarPedidoResultadoApoio(vIdpedidobd, codExame, codigoParametro, vCodApoioDB)

                        If drT IsNot Nothing AndAlso drT.Tables.Count > 0 AndAlso drT.Tables(0).Rows.Count > 0 Then

                            For Each rowDr As DataRow In drT.Tables(0).Rows

                                vIdpedidoExameLaudo = rowDr("idpedidoexamelaudo")
                                Dim vResulGra As String = ""
                                Dim valResulNumerico As Decimal? = 0
                                Dim vResulPeq As String = ""

                                Dim convParaNumerico As Boolean = False
                                ' A result set without the converterparanumerico column is treated
                                ' as text.
                                If rowDr.Table.Columns.Contains("converterparanumerico") Then
                                    convParaNumerico = Convert.ToBoolean(rowDr("converterparanumerico"))
                                End If

                                If convParaNumerico Then
                                    ' Commas become dots before an invariant parse, so "5,2" gives
                                    ' 5.2. "1.234,5" becomes "1.234.5" and fails, so it is read
                                    ' again as pt-BR. A value that still fails goes to the text fields.
                                    Dim valorSemPontos As String = valorResultado.Replace(",", ".")
                                    Dim valorConvertido As Decimal
                                    ' "1.234" parses here as 1.234, not 1234, because the
                                    ' invariant parse succeeds and pt-BR is never tried.
                                    If Decimal.TryParse(valorSemPontos, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, valorConvertido) Then
                                        valResulNumerico = valorConvertido
                                    ElseIf Decimal.TryParse(valorResultado, Globalization.NumberStyles.Any, New Globalization.CultureInfo("pt-BR"), valorConvertido) Then
                                        valResulNumerico = valorConvertido
                                    Else
                                        vResulPeq = valorResultado
                                        vResulGra = valorResultado
                                    End If
                                Else
                                    vResulPeq = valorResultado
                                    vResulGra = valorResultado
                                End If

                                ' The release check and the writes follow
                                ' ImportarResultadosAlvaro, except that no note is added to the
                                ' summary for a released report.
                                Dim lancaResultado As Boolean = True

                                vIdpedidoExameLaudo = rowDr("idpedidoexamelaudo")
                                clspedidosexameslaudos.Buscar("idpedidoexamelaudo", vIdpedidoExameLaudo)
                                If clspedidosexameslaudos.NumRegistros = 1 Then
                                    If IsDate(clspedidosexameslaudos.dataliberacao) Then
                                        If clspedidosexameslaudos.dataliberacao.Year > 2000 Then
                                            lancaResultado = False
                                        End If
                                    End If
                                End If

                                If lancaResultado Then

                                    vLancou = True
                                    clsPedidosExameLaudoResultados.idpedidoexamelaudoresultado = rowDr("idpedidoexamelaudoresultado")
                                    clsPedidosExameLaudoResultados.idpedidoexamelaudo = rowDr("idpedidoexamelaudo")
                                    clsPedidosExameLaudoResultados.idexamelaudopropriedade = rowDr("idexamelaudopropriedade")
                                    ' valResulNumerico always holds a value here (0 when the
                                    ' result was kept as text), so .Value does not throw.
                                    clsPedidosExameLaudoResultados.resultadonumerico = valResulNumerico.Value
                                    ' Same 80-character split as ImportarResultadosAlvaro: the
                                    ' first 80 characters go to the small field, and the whole
                                    ' text goes to the large one only when it is longer.
                                    If vResulPeq <> "" Then
                                        clsPedidosExameLaudoResultados.resultadotextopequeno = Mid(vResulPeq, 1, 80)
                                        If vResulPeq.Length > 80 Then
                                            clsPedidosExameLaudoResultados.resultadotextogrande = vResulGra
                                        End If
                                    Else
                                        clsPedidosExameLaudoResultados.resultadotextopequeno = vResulPeq
                                    End If
                                    clsPedidosExameLaudoResultados.datadigitacao = Date.Today

                                    Try
                                        clsPedidosExameLaudoResultados.Editar()
                                        vqteregistros += 1
                                    Catch ex As Exception
                                        ' A failed edit is reported and the loop continues; the
                                        ' count is not increased.
                                        MsgBox("Erro gravando dados. Pedido: " & vIdpedidobd & "Exame: " & codExame & vbCr & ex.Message, vbCritical, Me.Text)
                                    End Try

                                End If
                            Next

                        End If

                    Next

                    ' Runs once per procedure, after all its parameters, and only when at least
                    ' one row was written. No partner number, file or return time is stamped here.
                    If vIdpedidoExameLaudo > 0 AndAlso vLancou Then
                        clspedidosexameslaudos.Buscar("idpedidoexamelaudo", vIdpedidoExameLaudo)
                        If clspedidosexameslaudos.NumRegistros = 1 Then
                            If clspedidosexameslaudos.datadigitacao.Year < 1900 Then
                                clspedidosexameslaudos.datadigitacao = Date.Today
                                clspedidosexameslaudos.usuariodigitacao = varCodUsuario
                            Else
                                clspedidosexameslaudos.dataultimadigitacao = Date.Today
                                clspedidosexameslaudos.usuarioultimadigitacao = varCodUsuario
                            End If
                            Try
                                ' The last argument is False here and True in
                                ' ImportarResultadosAlvaro. In simplified mode, status D is
                                ' followed by release to L in the same way as there.
                                clspedidosexameslaudos.AtualizaStatus("D", vIdpedidoExameLaudo, "", "", 0, False)
                                If vModoSimplificado Then
                                    clspedidosexameslaudos.dataliberacao = Date.Today
                                    clspedidosexameslaudos.usuarioliberacao = 0
                                    clspedidosexameslaudos.horarioliberacao = Mid(TimeOfDay.ToString, 12, 5)
                                    clspedidosexameslaudos.AtualizaStatus("L", vIdpedidoExameLaudo, "", "", 0, False)
                                    Dim clsPedidosExameAss As New clnPedidoexameslaudosass
                                    clsPedidosExameAss.Buscar("idpedidosexameslaudo", clspedidosexameslaudos.idpedidoexamelaudo)
                                    If clsPedidosExameAss.NumRegistros = 1 Then
                                        clsPedidosExameAss.idpedidosexameslaudosass = clsPedidosExameAss.idpedidosexameslaudosass
                                        clsPedidosExameAss.Excluir()
                                    End If
                                    clsPedidosExameAss = Nothing
                                End If
                            Catch ex As Exception
                                MsgBox("Erro tentando atualizar o status Pedido: " & vIdpedidobd & " Exame: " & codExame & vbCr & ex.Message, vbCritical, Me.Text)
                                ' Continue For goes on with the next procedure and skips the log
                                ' and summary entry for this one.
                                Continue For
                            End Try
                        Else
                            MsgBox("Erro: O pedido para este exame foi excluído em outra estação/computador ", vbCritical, Me.Text)
                            Continue For
                        End If
                    End If

                    ' Logged against order vIdpedido for every procedure that reaches this point,
                    ' including ones with no matched row or only released reports.
                    gravaLog(vUsuario, vOperador, "frmPedidos", "Pedidos de Exames", 6, "Importação resultado do exame " & codExame & " do arquivo " & lblcaminho.Text, vIdpedido, vdadosoriginais, vdadosatuais, LCase("tbpedidos").ToString, varCodUsuario)
                    vlistapedatualizado.Append(vIdpedido.ToString & " Exame: " & codExame & ", ")

                Next

                ' Advances only for nodes whose order was found.
                ProgressBar1.PerformStep()

            Next

        Catch ex As Exception
            ' Any exception, from loading the XML to a database error, ends the loop here; results
            ' already edited stay written.
            MessageBox.Show("Erro na importação do arquivo " & vbCr & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Puts the bar back to 0 to 100 in steps of 10 and hides it, ready for the next run.
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Step = 10
        ProgressBar1.Maximum = 100

        ProgressBar1.Visible = False

        Cursor = Cursors.Default

        ' The summary file opens only when at least one result was written.
        If vqteregistros > 0 Then
            MessageBox.Show("Importação DB Diagnósticos concluída: catálogo atualizado e resultados importados." & vbCr & "Pedidos: " & vlistapedatualizado.ToString, "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GeraEAbreResumoImportacao(vlistapedatualizado)
        Else
            MessageBox.Show("Procedimento concluído, mas nenhum resultado foi importado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
