' Imports two lab-exam catalogues from XML files into MySQL tables, turns the stored catalogue of
' one exam into report layout properties, and supplies the text helpers that layout needs.
' ImportarResultadosPardini upserts one row per result item into its catalogue table, while
' ImportarLayoutExamesDB only adds tbexamesapoiodb rows whose exam/parameter pair is not yet
' stored. CriarParametrosJalnenexDBf later reads tbexamesapoiodb for one exam code and writes
' header, parameter, result, reference, note and methodology entries through
' gravaNovaPropriedadeLabApoiof. It calls QuebrarTextoPorPalavras and QuebrarPorUnidades to put
' '#' break markers into notes and reference texts. The module-wide strConexao is shared state:
' CriarParametrosJalnenexDBf reads it and gravarLogWeb swaps it temporarily.
Imports System.Text
Imports System.Xml
Imports MySql.Data.MySqlClient

Partial Module modJalnenex

    ''' <summary>
    ''' Upper-cases the first character and lower-cases the rest, e.g. "GLICOSE TOTAL" becomes
    ''' "Glicose total". An empty string gives "", but pstring must not be Nothing because its
    ''' Length is read.
    ''' </summary>
    Function primeiroMaiusculo(pstring As String)
        Return Mid(pstring, 1, 1).ToString().ToUpper & Mid(pstring, 2, pstring.Length).ToLower
    End Function

    ''' <summary>
    ''' Writes refused-status log entries for web order exams. It points the module-wide strConexao
    ''' at pstrConexaoResultadoWeb for the whole call and puts the previous value back on both the
    ''' normal and the exception path.
    ''' </summary>
    Private Sub gravarLogWeb(ByVal pIdpedidowebexame As Integer, ByVal pMsg As String, ByVal pstrConexaoResultadoWeb As String, Optional pIdpedidoweb As Integer = 0)
        Dim strConexaoResidente = strConexao

        strConexao = pstrConexaoResultadoWeb

        Try
            Dim clnPedidoswebexameslog As New clnPedidoswebexameslogLM
            ' Existing log entries for the exam are removed before new ones are written, so
            ' repeated calls replace the log rather than stacking entries.
            clnPedidoswebexameslog.ExcluirGeral(pIdpedidowebexame)

            ' With no order id, one entry carrying pMsg is written for the single exam. With an
            ' order id, pMsg is not used: every exam of that order gets the fixed message instead.
            If pIdpedidoweb = 0 Then
                clnPedidoswebexameslog.idpedidowebexame = pIdpedidowebexame
                clnPedidoswebexameslog.recusado = True
                clnPedidoswebexameslog.log = pMsg
                clnPedidoswebexameslog.Gravar()
            Else
                Dim dsListaPedidosWebExames As New DataSet
                Dim clnListaPedidosWebExames As New clnPedidoswebexamesLM

                dsListaPedidosWebExames = clnListaPedidosWebExames.Pesquisar("idpedidoweb", "=", pIdpedidoweb, "")

                Dim intExame As Integer

                ' The same log object is reused for each exam of the order; only its fields are
                ' overwritten before each Gravar.
                For intExame = 0 To dsListaPedidosWebExames.Tables(0).Rows.Count - 1
                    clnPedidoswebexameslog.idpedidowebexame = dsListaPedidosWebExames.Tables(0).Rows(intExame).Item("idpedidowebexame")
                    clnPedidoswebexameslog.log = "Ocorreram problemas na importação do seu pedido que o impediram de ser corretamente registrado. Imprimao seu pedido ou gere um PDF e o envie para o laboratório."
                    clnPedidoswebexameslog.recusado = True
                    clnPedidoswebexameslog.Gravar()
                Next

                dsListaPedidosWebExames.Dispose()
                clnListaPedidosWebExames = Nothing
            End If

            clnPedidoswebexameslog = Nothing

            strConexao = strConexaoResidente
        Catch ex As Exception
            ' Errors while logging are passed on to the caller once the connection is restored.
            strConexao = strConexaoResidente
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Registers or updates the form described by pformulario in the forms table under the fixed
    ''' system name. The Buscar result (NumRegistros) decides between Gravar for a new row and
    ''' Editar for an existing one.
    ''' </summary>
    Private Sub checaFormulario(ByVal pformulario As String, ByVal pDescricao As String, Optional ByVal pOutros As Integer = 0, Optional ByVal pDescoutros As String = "")
        Dim clnformularios As New clnFormularios

        clnformularios.nomeform = pformulario
        clnformularios.Buscar("nomeform", pformulario)

        ' Mid cuts the description to at most 80 characters and the name to at most 45; shorter
        ' values pass through unchanged.
        clnformularios.descricaoform = Mid(pDescricao, 1, 80)
        clnformularios.nomeform = Mid(pformulario, 1, 45)
        clnformularios.sistema = "JALNENEX"
        clnformularios.tipo = 0
        clnformularios.inclusao = True
        clnformularios.alteracao = True
        clnformularios.exclusao = True
        clnformularios.impressao = False

        clnformularios.outro = pOutros
        clnformularios.descricaooutro = pDescoutros

        Try
            If clnformularios.NumRegistros = 0 Then
                clnformularios.Gravar()
            Else
                clnformularios.Editar()
            End If

            clnformularios = Nothing
        Catch ex As Exception
            ' Rethrows with the original stack trace so the caller sees the database error.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reads every Pedido element of the XML and upserts one catalogue row per Resultado of its
    ''' first SuperExame. Everything runs on one open connection with no transaction, so rows
    ''' written before an exception stay in the table.
    ''' </summary>
    Public Sub ImportarResultadosPardini(caminhoXml As String, conexaoString As String)
        Dim xml As New Xml.XmlDocument()
        xml.Load(caminhoXml)

        Dim contador As Integer = 0

        Using conn As New MySqlConnection(conexaoString)
            conn.Open()

            Dim pedidosProcessados As Integer = 0
            Dim resultadosInseridos As Integer = 0

            ' "//Pedido" matches Pedido elements at any depth, not only direct children of the
            ' root.
            For Each pedidoNode As XmlNode In xml.SelectNodes("//Pedido")
                pedidosProcessados += 1

                Dim codPedApoio As String = pedidoNode.SelectSingleNode("CodPedApoio")?.InnerText
                If String.IsNullOrWhiteSpace(codPedApoio) Then Continue For

                ' Only digits are kept, e.g. "PED-00123" becomes "00123" and then 123. A code with
                ' no digits becomes "", which fails IsNumeric and skips the order. A digit string
                ' beyond Integer range makes CInt throw, which ends the whole import.
                codPedApoio = New String(codPedApoio.Where(AddressOf Char.IsDigit).ToArray())
                If Not IsNumeric(codPedApoio) Then Continue For

                Dim codigoPedido As Integer = CInt(codPedApoio)

                ' Obter o nó do exame principal
                Dim exameNode As XmlNode = pedidoNode.SelectSingleNode("SuperExame")
                ' SelectSingleNode takes only the first SuperExame of each order; any further ones
                ' are ignored.
                If exameNode Is Nothing Then Continue For

                ' Obter os dados do exame principal
                Dim codigoExameRaw As String = exameNode.SelectSingleNode("CodExmApoio")?.InnerText?.Trim()
                Dim nomeExame As String = exameNode.SelectSingleNode("ExameNome")?.InnerText?.Trim()
                Dim materialNome As String = exameNode.SelectSingleNode("MaterialNome")?.InnerText?.Trim()
                Dim metodo As String = exameNode.SelectSingleNode("Exame/Metodo")?.InnerText?.Trim()

                Dim codigoExameLab As String = codigoExameRaw
                ' For a piped code the second segment is the lab code, e.g. "ABC|GLI|X" gives
                ' "GLI" and "ABC|" gives "". A code without '|' is used as it stands.
                If Not String.IsNullOrEmpty(codigoExameRaw) AndAlso codigoExameRaw.Contains("|") Then
                    Dim partes As Object = codigoExameRaw.Split("|"c)
                    If partes.Length >= 2 Then codigoExameLab = partes(1)
                End If

                ' Processar os itens de exame (resultados específicos)
                Dim itensExameNode As XmlNode = exameNode.SelectSingleNode("Exame/ItemDeExame")
                ' Only the first Exame/ItemDeExame of the exam is read. An exam without one
                ' contributes no rows.
                If itensExameNode Is Nothing Then Continue For

                For Each resultadoNode As XmlNode In itensExameNode.SelectNodes("Resultado")
                    ' Dados de identificação e conteúdo
                    Dim codigoTipo As String = resultadoNode.Attributes("idResultado")?.Value?.Trim()
                    ' The idResultado attribute is the per-item key; items without it are skipped
                    ' and not counted.
                    If String.IsNullOrEmpty(codigoTipo) Then Continue For

                    ' Nome do parâmetro
                    Dim nomeParametro As String = ""
                    Dim conteudoNode As XmlNode = resultadoNode.SelectSingleNode("Conteudo")
                    If conteudoNode IsNot Nothing Then
                        Dim valorNode As XmlNode = conteudoNode.SelectSingleNode("Valor")
                        If valorNode IsNot Nothing Then nomeParametro = valorNode.InnerText.Trim()
                    End If

                    Dim valorReferencia As String = ""
                    Dim valorReferenciaNode As XmlNode = resultadoNode.SelectSingleNode("ValorDeReferencia")

                    If valorReferenciaNode IsNot Nothing Then
                        Dim valores As New List(Of String)

                        ' Blank Valor children are dropped and the others are joined with " | ",
                        ' e.g. "70" and "99 mg/dL" give "70 | 99 mg/dL". No children at all give
                        ' "".
                        For Each node As XmlNode In valorReferenciaNode.SelectNodes("Valor")
                            If Not String.IsNullOrWhiteSpace(node.InnerText) Then
                                valores.Add(node.InnerText.Trim())
                            End If
                        Next

                        valorReferencia = String.Join(" | ", valores)
                    End If

                    Dim unidadeMedida As String = resultadoNode.SelectSingleNode("UnidadeDeMedida")?.InnerText?.Trim()

                    ' Informações adicionais
                    Dim casasDec As Integer = 0
                    Dim tamanhoMax As Integer = 0
                    Dim tipo As String = "" ' Extraído da tag <Tipo>

                    ' Integer.TryParse sets the output to 0 when the text is not a whole number,
                    ' so non-numeric CasasDecimais or TamanhoMaximo are stored as 0.
                    If resultadoNode.SelectSingleNode("CasasDecimais") IsNot Nothing Then
                        Integer.TryParse(resultadoNode.SelectSingleNode("CasasDecimais").InnerText.Trim(), casasDec)
                    End If

                    If resultadoNode.SelectSingleNode("TamanhoMaximo") IsNot Nothing Then
                        Integer.TryParse(resultadoNode.SelectSingleNode("TamanhoMaximo").InnerText.Trim(), tamanhoMax)
                    End If

                    If resultadoNode.SelectSingleNode("Tipo") IsNot Nothing Then
                        tipo = resultadoNode.SelectSingleNode("Tipo").InnerText.Trim()
                    End If

                    ' Montar SQL com todos os campos
                    Dim query As String =
"INSERT INTO tbexamesapoiohermes
        (CodigoExameLab, CodigoExameRaw, CodigoTipo, NomeExame, DescricaoParametroDB,
         UnidadeMedida, ValorReferencia, CasasDecimais, TamanhoMaximo, Tipo,
         Metodo, Material)
        VALUES
        (@CodigoExameLab, @CodigoExameRaw, @CodigoTipo, @NomeExame, @DescricaoParametroDB,
         @UnidadeMedida, @ValorReferencia, @CasasDecimais, @TamanhoMaximo, @Tipo,
         @Metodo, @Material)
        ON DUPLICATE KEY UPDATE
            NomeExame=@NomeExame,
            DescricaoParametroDB=@DescricaoParametroDB,
            UnidadeMedida=@UnidadeMedida,
            ValorReferencia=@ValorReferencia,
            CasasDecimais=@CasasDecimais,
            TamanhoMaximo=@TamanhoMaximo,
            Tipo=@Tipo,
            Metodo=@Metodo,
            Material=@Material;"

                    ' When the row collides with an existing unique key, the UPDATE branch
                    ' rewrites only the descriptive columns. The three code columns keep their
                    ' stored values.
                    Using cmd As New MySqlCommand(query, conn)
                        cmd.Parameters.AddWithValue("@CodigoExameLab", codigoExameLab)
                        cmd.Parameters.AddWithValue("@CodigoExameRaw", codigoExameRaw)
                        cmd.Parameters.AddWithValue("@CodigoTipo", codigoTipo)
                        cmd.Parameters.AddWithValue("@NomeExame", nomeExame)
                        cmd.Parameters.AddWithValue("@DescricaoParametroDB", nomeParametro)
                        cmd.Parameters.AddWithValue("@UnidadeMedida", unidadeMedida)
                        cmd.Parameters.AddWithValue("@ValorReferencia", valorReferencia)
                        cmd.Parameters.AddWithValue("@CasasDecimais", casasDec)
                        cmd.Parameters.AddWithValue("@TamanhoMaximo", tamanhoMax)
                        cmd.Parameters.AddWithValue("@Tipo", tipo)
                        cmd.Parameters.AddWithValue("@Metodo", metodo)
                        cmd.Parameters.AddWithValue("@Material", materialNome)
                        cmd.ExecuteNonQuery()
                    End Using

                    ' Both counters count executed statements, so a row that only updated an
                    ' existing entry is counted the same as a new insert.
                    contador += 1
                    resultadosInseridos += 1
                Next
            Next

            ' This dialog is shown while the connection is still open. The summary below is a
            ' second dialog shown after the Using block has closed it.
            MessageBox.Show($"Importação Hermes concluída. Pedidos: {pedidosProcessados}, Resultados: {resultadosInseridos}",
                    "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

        If (contador > 0) Then
            MessageBox.Show("Importação Hermes Pardini concluída: catálogo atualizado. " + contador.ToString + " Exames lidos", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Leitura concluída, porém nenhum exame foi carregado", "Concluído", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Walks every ct_Resultado_v1, each procedure inside it and each text parameter of that
    ''' procedure. It inserts one tbexamesapoiodb row per parameter whose exam/parameter code pair
    ''' is not already stored. Existing rows are never updated, and no summary is shown.
    ''' </summary>
    Public Sub ImportarLayoutExamesDB(caminhoXml As String, conexaoString As String)
        Dim xml As New Xml.XmlDocument()
        xml.Load(caminhoXml)

        Using conn As New MySqlConnection(conexaoString)
            conn.Open()

            For Each exameNode As XmlNode In xml.SelectNodes("//ct_Resultado_v1")
                For Each itemNode As XmlNode In exameNode.SelectNodes("ListaResultadoProcedimentos/ct_ResultadoProcedimentos_v1")
                    ' The XmlNode default indexer returns the first child element with that name,
                    ' or Nothing when there is none, and ?. then yields Nothing.
                    Dim codigoExameDB = itemNode("CodigoExameDB")?.InnerText
                    Dim descMetodologia = itemNode("DescricaoMetodologia")?.InnerText
                    Dim material = itemNode("Material")?.InnerText
                    Dim notaRod = ""
                    Dim observacoesTecnicas = ""
                    Dim versaoLaudo = itemNode("VersaoLaudo")?.InnerText

                    For Each parametroNode As XmlNode In itemNode.SelectNodes("ListaResultadoTexto/ct_ResultadoTexto_v1")
                        Dim codigoParametro = parametroNode("CodigoParametroDB")?.InnerText
                        Dim descParametro = parametroNode("DescricaoParametrosDB")?.InnerText
                        Dim unidade = parametroNode("UnidadeMedida")?.InnerText
                        Dim valorRef = parametroNode("ValorReferencia")?.InnerText

                        ' Check-then-insert keeps a single row per CodigoExameDB/CodigoParametroDB
                        ' pair. A pair repeated later in the same file is skipped, because the
                        ' first occurrence is already inserted on this connection.
                        Dim queryCheck = "SELECT COUNT(*) FROM tbexamesapoiodb 
                                               WHERE CodigoExameDB=@CodigoExameDB 
                                               AND CodigoParametroDB=@CodigoParametroDB"
                        Using cmdCheck As New MySqlCommand(queryCheck, conn)
                            cmdCheck.Parameters.AddWithValue("@CodigoExameDB", codigoExameDB)
                            cmdCheck.Parameters.AddWithValue("@CodigoParametroDB", codigoParametro)
                            Dim existe As Integer = Convert.ToInt32(cmdCheck.ExecuteScalar())
                            If existe = 0 Then
                                Dim query = "INSERT INTO tbexamesapoiodb
                                (CodigoExameDB, CodigoParametroDB, DescricaoParametroDB, UnidadeMedida,
                                 ValorReferencia, DescricaoMetodologia, Material, VersaoLaudo)
                                VALUES (@CodigoExameDB, @CodigoParametroDB, @DescricaoParametroDB, @UnidadeMedida,
                                        @ValorReferencia, @DescricaoMetodologia, @Material, @VersaoLaudo)"
                                Using cmd As New MySqlCommand(query, conn)
                                    cmd.Parameters.AddWithValue("@CodigoExameDB", codigoExameDB)
                                    cmd.Parameters.AddWithValue("@CodigoParametroDB", codigoParametro)
                                    cmd.Parameters.AddWithValue("@DescricaoParametroDB", descParametro)
                                    cmd.Parameters.AddWithValue("@UnidadeMedida", unidade)
                                    cmd.Parameters.AddWithValue("@ValorReferencia", valorRef)
                                    cmd.Parameters.AddWithValue("@DescricaoMetodologia", descMetodologia)
                                    cmd.Parameters.AddWithValue("@Material", material)
                                    cmd.Parameters.AddWithValue("@VersaoLaudo", versaoLaudo)
                                    cmd.ExecuteNonQuery()
                                End Using
                            End If
                        End Using
                    Next
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Builds the report layout of exam laudo pIdexamelaudo from the tbexamesapoiodb rows of exam
    ''' code pCodigoapoio that have a non-empty Ds_exame, taken in Sequencia order. It returns True
    ''' only when the whole run finishes. Any exception is reported in a dialog and gives False,
    ''' because blnSelecao keeps its default.
    ''' </summary>
    Public Function CriarParametrosJalnenexDBf(ByVal pCodigoapoio As String, ByVal pIdexamelaudo As String, ByVal pIdexamesapoio As Integer) As Boolean
        Dim blnSelecao As Boolean
        Dim blnSelecionado As Boolean = True

        Dim clnNotas As New clnExameslaudos()

        Try
            Using conn As New MySqlConnection(strConexao)
                conn.Open()

                Dim sqlComando As String = "SELECT * 
                             FROM tbexamesapoiodb 
                             WHERE CodigoExameDB = @CodigoExameDB AND Ds_exame <> '' 
                             ORDER BY Sequencia"

                Using mysqlComando As New MySqlCommand(sqlComando, conn)
                    mysqlComando.Parameters.AddWithValue("@CodigoExameDB", pCodigoapoio)
                    Using Dr As MySqlDataReader = mysqlComando.ExecuteReader()

                        ' Item numbers start at 4. The two header entries written for the first
                        ' row take items 4 and 5, so parameters begin at 6.
                        Dim contaItem As Integer = 4
                        Dim tipoDeValor As Integer = 1
                        Dim ehParametro As Boolean = False
                        Dim tipoPropriedade As Integer = 99
                        Dim unidade As Integer = 0
                        Dim notaRodape = ""
                        Dim alinhamento As Integer = 3
                        Dim indentacao As Integer = 0
                        Dim dNota As Boolean = False
                        Dim larguraPropriedade As Decimal = 30
                        Dim idunidade As Integer
                        Dim contaPropriedades As Integer
                        Dim contaSequencia As Integer
                        ' The String argument is converted implicitly, so a non-numeric
                        ' pIdexamelaudo throws here and the function returns False.
                        Dim idExameLaudo As Integer = pIdexamelaudo

                        ' Per-row defaults are reset at the top of each row, so one row's type
                        ' branch cannot leak into the next. contaItem, contaSequencia and
                        ' contaPropriedades carry across rows.
                        While Dr.Read()
                            ehParametro = False
                            tipoPropriedade = 0
                            notaRodape = ""
                            indentacao = 1
                            alinhamento = 3
                            dNota = False
                            unidade = 1
                            larguraPropriedade = 30
                            tipoDeValor = 1
                            idunidade = 0

                            If Not IsDBNull(Dr("ValorReferencia")) Then
                                notaRodape = Dr("ValorReferencia").ToString()
                            End If

                            Dim contador As Integer = 6
                            Dim decimas As Integer = 2
                            Dim tamanho As Integer = 0
                            ' contaPropriedades starts at 0, so the "Exame" and "Material" headers
                            ' are written only once, before the first row. contaSequencia is
                            ' seeded from that row's Sequencia and then advanced by 2, e.g. 10
                            ' becomes 12.
                            If contaPropriedades = 0 Then
                                contaSequencia = Dr("Sequencia").ToString
                                gravaNovaPropriedadeLabApoiof(idExameLaudo, "Exame", 1, "Exame", contaItem, 1, 8, True, 0, 30, 0, 3)
                                contaSequencia += 1
                                contaItem += 1

                                gravaNovaPropriedadeLabApoiof(idExameLaudo, "Material", 2, "Material", contaItem, 1, 6, True, 0, 30, 0, 3)
                                contaSequencia += 1
                                contaItem += 1

                            End If

                            ' Only Alfanumerico, Alfabetico and Numerico rows count as parameters.
                            ' Nota and Constante rows become plain text, or note entries (type 7),
                            ' and any other Tipo keeps the reset defaults.
                            If Dr("Tipo").ToString() = "Alfanumerico" Then
                                ehParametro = True
                                tipoPropriedade = 1
                                unidade = 1
                                tipoDeValor = 2
                                If Not IsDBNull(Dr("Decimais")) Then
                                    If Dr("Decimais").ToString() <> "" Then
                                        ' Decimais is converted implicitly from text, so a
                                        ' non-numeric value throws and aborts the whole layout.
                                        ' For text types, having Decimais also switches unidade to
                                        ' 0.
                                        decimas = Dr("Decimais").ToString()
                                        unidade = 0
                                    End If
                                End If

                                tamanho = decimas.ToString().Length
                                ' The width packs the decimal count after the point, e.g. decimas
                                ' 2 gives 6 + 2/10 = 6.2 and decimas 12 gives 6 + 12/100 = 6.12.
                                larguraPropriedade = contador + (decimas / CDec(10 ^ tamanho))
                            ElseIf Dr("Tipo").ToString() = "Alfabetico" Then
                                ehParametro = True
                                tipoPropriedade = 1
                                unidade = 1
                                tipoDeValor = 2
                                If Not IsDBNull(Dr("Decimais")) Then
                                    If Dr("Decimais").ToString() <> "" Then
                                        decimas = Dr("Decimais").ToString()
                                        unidade = 0
                                    End If
                                End If

                                tamanho = decimas.ToString().Length
                                larguraPropriedade = contador + (decimas / CDec(10 ^ tamanho))
                                ' Alphabetic parameters whose description starts with "OBS" get a
                                ' fixed width of 50 instead of the packed value.
                                If Mid(Dr("DescricaoParametroDB").ToString(), 1, 3) = "OBS" Then
                                    larguraPropriedade = 50
                                End If

                            ElseIf Dr("Tipo").ToString() = "Numerico" Then
                                ehParametro = True
                                tipoPropriedade = 1
                                unidade = 0
                                tipoDeValor = 2

                                If Not IsDBNull(Dr("Decimais")) Then
                                    If Dr("Decimais").ToString() <> "" Then
                                        decimas = Dr("Decimais").ToString()
                                    End If
                                End If
                                tamanho = decimas.ToString().Length
                                larguraPropriedade = contador + (decimas / CDec(10 ^ tamanho))
                            ElseIf Dr("Tipo").ToString() = "Nota" Then
                                tipoPropriedade = 0
                                ' A row becomes a footnote (type 7, dNota) when its parameter code
                                ' is "NotaFixa" or longer than 70 characters; otherwise it stays a
                                ' plain type 0 line.
                                If Dr("CodigoParametroDB").ToString() = "NotaFixa" Or Dr("CodigoParametroDB").ToString().Length > 70 Then
                                    tipoPropriedade = 7
                                    dNota = True
                                End If

                            ElseIf Dr("Tipo").ToString() = "Constante" Then
                                tipoPropriedade = 0
                                If Dr("CodigoParametroDB").ToString() = "NotaFixa" Or Dr("CodigoParametroDB").ToString().Length > 70 Then
                                    tipoPropriedade = 7
                                    dNota = True
                                End If
                            Else
                            End If

                            ' The stored name is cut to 70 characters and the report label to 69
                            ' characters plus ":", e.g. "GLICOSE" gives "Glicose:".
                            Dim descParam As String = Mid(Dr("DescricaoParametroDB").ToString(), 1, 70)
                            Dim descLaudo As String = primeiroMaiusculo(Mid(Dr("DescricaoParametroDB").ToString(), 1, 69)) & ":"
                            Dim nota As String = Dr("DescricaoParametroDB").ToString()
                            Dim ipedido As Integer = contaItem + contaSequencia

                            If tipoPropriedade = 7 Then
                                descParam = "Nota"
                                descLaudo = "Nota:"
                            End If

                            Dim clnunidades As New clnUnidades

                            ' All units with id above 0 are loaded for every row.
                            ' QuebrarPorUnidades uses them later to mark unit boundaries in
                            ' reference texts.
                            Dim dsunidades As DataSet = clnunidades.Pesquisar("idunidade", ">", "0", "")

                            ' For parameters with a unit sigla, the unit is looked up by sigla. A
                            ' missing one is created with an upper-cased description and its new
                            ' id is read with BuscarCod. idunidade stays 0 when there is no unit.
                            If ehParametro Then
                                If Not IsDBNull(Dr("UnidadeMedida")) Then
                                    If Dr("UnidadeMedida").ToString() <> "" Then
                                        clnunidades.Buscar("sigla", Dr("UnidadeMedida").ToString())
                                        If clnunidades.NumRegistros = 0 Then
                                            clnunidades.sigla = Dr("UnidadeMedida").ToString()
                                            clnunidades.descricao = Dr("UnidadeMedida").ToString.ToUpper
                                            clnunidades.fracionado = 1
                                            clnunidades.Gravar()
                                            idunidade = clnunidades.BuscarCod
                                        Else
                                            idunidade = clnunidades.idunidade
                                        End If
                                    End If
                                End If
                            End If

                            ' The returned value is used below as the id of the written property,
                            ' to key reference values and the mapping record. A value of 0 or less
                            ' skips the result and reference entries.
                            Dim contadorParam As Integer = gravaNovaPropriedadeLabApoiof(idExameLaudo, descParam, contaSequencia, descLaudo, contaItem, tipoDeValor, tipoPropriedade, indentacao, idunidade, larguraPropriedade, unidade, 3)

                            ' clnNotas is created once before the loop and not reloaded, so
                            ' notaderodape holds the text set by this call's previous note row.
                            ' Each note row puts its own text in front, turns old '#' markers back
                            ' into spaces, and wraps the whole text again at 130 characters.
                            If dNota Then
                                clnNotas.Idexamelaudo = idExameLaudo
                                If Not IsDBNull(clnNotas.notaderodape) Then
                                    If Not IsNothing(clnNotas.notaderodape) Then
                                        nota = nota & " " & clnNotas.notaderodape.ToString().Replace("#", " ")
                                    End If
                                End If
                                nota = QuebrarTextoPorPalavras(nota, 130, "#")
                                clnNotas.notaderodape = nota
                                clnNotas.AtualizaNota()
                            End If

                            ' Cria o parametro de interpretação caso seja parametro e possua interpretacao
                            If ehParametro And contadorParam > 0 Then
                                gravaNovaPropriedadeLabApoiof(idExameLaudo, "Resultado:", contaSequencia, "Resultado:", contaItem, 1, 0, indentacao, 0, 30, 0, 3)
                                contaSequencia += 1

                                If Not IsDBNull(Dr("Possui_vr")) Then
                                    If Dr("Possui_vr").ToString() <> "" Then
                                        ' A "S" flag stores the row's ValorReferencia as a single
                                        ' reference record with fixed age, sex and value limits.
                                        ' The text is split after unit siglas and cut to 1024
                                        ' characters, and the record is created or updated
                                        ' depending on whether Buscar found one.
                                        If Dr("Possui_vr").ToString() = "S" And Not IsDBNull(notaRodape) Then
                                            Dim clnvrdoapoio As New clnExameslaudospropriedadesvlref
                                            clnvrdoapoio.Buscar("idexamelaudopropriedade", contadorParam)
                                            notaRodape = QuebrarPorUnidades(notaRodape, dsunidades)

                                            clnvrdoapoio.idexamelaudopropriedade = contadorParam
                                            clnvrdoapoio.sexo = 2
                                            clnvrdoapoio.idademinima = 0
                                            clnvrdoapoio.undidademinima = 2
                                            clnvrdoapoio.idademaxima = 120
                                            clnvrdoapoio.undidademaxima = 0
                                            clnvrdoapoio.valormaximo = 999
                                            clnvrdoapoio.valorminimo = 0
                                            clnvrdoapoio.textocomplementar = Mid(notaRodape.ToString(), 1, 1024)
                                            If clnvrdoapoio.NumRegistros = 0 Then clnvrdoapoio.Gravar() Else clnvrdoapoio.Editar()

                                            ' The "Referências" entry reuses the parameter's item
                                            ' number (contaItem), not a new one.
                                            gravaNovaPropriedadeLabApoiof(idExameLaudo, "Valores de Referência", contaSequencia, "Referências", contaItem, 3, 0, indentacao, 0, 30, 0, 3)
                                            contaSequencia += 1

                                        End If
                                    End If
                                End If
                            End If

                            ' Faz o registro da conversao para numerico ou string nos parametros do resultado
                            If pIdexamesapoio <> 0 Then
                                Dim clnParam As New clnExamesapoioparam

                                clnParam.Buscar("idexamelaudopropriedade", contadorParam)
                                clnParam.descricao = Dr("codigoparametrodb").ToString()
                                clnParam.idexamelaudopropriedade = contadorParam
                                clnParam.idexamesapoio = pIdexamesapoio
                                clnParam.usarvlrrefdoapoio = False
                                clnParam.usarunidadeapoio = False
                                clnParam.converterparanumerico = (unidade = 0)
                                clnParam.converterparastring = (unidade <> 0)

                                If clnParam.NumRegistros = 0 Then
                                    clnParam.Gravar()
                                Else
                                    clnParam.idexamesapoioparam = clnParam.idexamesapoioparam
                                    clnParam.Editar()
                                End If
                            End If

                            ' contaItem advances once per catalogue row; contaSequencia advances
                            ' only for headers and for extra result and reference lines.
                            contaItem += 1
                            contaPropriedades += 1
                        End While

                        ' The extra increment leaves one item number unused before "Metodologia",
                        ' which is written only when at least one row was read.
                        If contaPropriedades > 0 Then
                            contaItem += 1
                            gravaNovaPropriedadeLabApoiof(idExameLaudo, "Metodologia", contaSequencia, "Metodologia", contaItem, 1, 5, True, 0, 30, 0, 3)
                        End If
                    End Using
                End Using

            End Using

            blnSelecao = True
        Catch ex As Exception
            ' The exception is not rethrown; callers only see the False return value.
            MessageBox.Show("Erro ao montar o leiaute do exame: " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return blnSelecao

    End Function

    ''' <summary>
    ''' Inserts pCaractere so that no piece is longer than tamanhoMax, breaking at the last space
    ''' inside each window when there is one. E.g. "ab cd ef" with 5 gives "ab#cd ef", since the
    ''' break consumes the space and the final window is appended whole. tamanhoMax must be positive
    ''' for the loop to advance.
    ''' </summary>
    Public Function QuebrarTextoPorPalavras(ByVal texto As String, ByVal tamanhoMax As Integer, Optional ByVal pCaractere As String = "#") As String
        If String.IsNullOrEmpty(texto) Then Return String.Empty

        Dim resultado As New StringBuilder()
        Dim inicio As Integer = 0

        While inicio < texto.Length
            ' Calcula o tamanho do fragmento (garantindo que não ultrapasse o tamanho da string)
            Dim tamanhoFragmento = Math.Min(tamanhoMax, texto.Length - inicio)
            Dim fragmento = texto.Substring(inicio, tamanhoFragmento)

            ' Verifica se o fragmento não está no final da string
            If inicio + tamanhoFragmento < texto.Length Then
                ' Encontra o último espaço dentro do fragmento para evitar quebrar palavras
                Dim ultimoEspaco = fragmento.LastIndexOf(" "c)

                ' Without a space in the window, the word is cut at exactly tamanhoMax characters.
                ' A space at index 0 produces an empty piece followed by a marker.
                If ultimoEspaco > -1 Then
                    ' Se houver um espaço, faz a quebra apenas no último espaço
                    resultado.Append(fragmento.Substring(0, ultimoEspaco))
                    resultado.Append(pCaractere)
                    inicio += ultimoEspaco + 1
                Else
                    ' Se não houver espaço, quebra o fragmento inteiro
                    resultado.Append(fragmento)
                    resultado.Append(pCaractere)
                    inicio += tamanhoFragmento
                End If
            Else
                ' Se for o trecho final da string, adiciona o restante
                resultado.Append(fragmento)
                inicio += tamanhoFragmento
            End If
        End While

        Return resultado.ToString()
    End Function

    ''' <summary>
    ''' Puts a '#' after every occurrence of each unit sigla from the first table's "sigla" column,
    ''' e.g. with "mg/dL", "70 mg/dL 99 mg/dL" becomes "70 mg/dL# 99 mg/dL#". Null, empty or missing
    ''' data returns the text unchanged or "".
    ''' </summary>
    Public Function QuebrarPorUnidades(ByVal texto As String, ByVal dsUnidades As DataSet) As String
        If String.IsNullOrEmpty(texto) Then Return String.Empty
        If dsUnidades Is Nothing OrElse dsUnidades.Tables.Count = 0 Then Return texto

        ' Extrai todas as unidades únicas
        Dim resultadoTratado As String = texto
        Dim unidades As New List(Of String)()

        ' Preenche a lista com as siglas únicas, ignorando DBNull e strings vazias
        For Each row As DataRow In dsUnidades.Tables(0).Rows
            ' Siglas shorter than 3 characters and the age words anos, meses and dias are left
            ' out. The length is checked before Trim, so a padded " mg" is kept as "mg".
            If Not IsDBNull(row("sigla")) Then
                ' Aceita somente se ela tiver 3 caracteres ou mais
                If row("sigla").ToString().Length >= 3 And row("sigla").ToString <> "anos" And row("sigla").ToString <> "meses" And row("sigla").ToString <> "dias" Then
                    Dim sigla As String = row("sigla").ToString().Trim()
                    If sigla <> "" AndAlso Not unidades.Contains(sigla) Then
                        unidades.Add(sigla)
                    End If
                End If
            End If
        Next

        ' Percorre cada unidade e aplica a quebra
        For Each unidade In unidades
            ' Remove o '#' já existente após a unidade, para não duplicar a quebra
            resultadoTratado = resultadoTratado.Replace(unidade & "#", unidade)

            ' Substitui a unidade por unidade & '#'
            resultadoTratado = resultadoTratado.Replace(unidade, unidade & "#")
        Next

        ' Each sigla's existing "sigla#" is first collapsed back to "sigla", so text that already
        ' has markers ends with a single '#' rather than "##".
        Return resultadoTratado
    End Function

End Module
