' Writes an exam report layout out to a file in the export folder, either as a text file of typed
' records or as XML, and on one specific workstation also uploads the file by FTP and records it
' in a remote table. The text export reads the layout rows. For each row it writes an L record,
' then that row's P (property) records, then under each property its V (reference-value) records,
' all built field by field through MontString into one reused StringBuilder. Both export functions
' end with the same upload step: send the file by FTP, swap the module-wide strConexao so clsDados
' runs a delete and an insert against the site database, then restore it. EscapaTextoSQL prepares
' text for those statements, and LimiteDemoAlcancado is a separate check that counts orders when
' the demo laboratory name is set.
Imports System.Text
Imports System.IO
Partial Module modJalnenex

    ''' <summary>
    ''' Returns True only when vNomeRazao equals the fixed demo name and the order query returns 30
    ''' or more rows. For any other name no query runs and the result is False. Example: 29 order
    ''' rows gives False, 30 gives True.
    ''' </summary>
    Public Function LimiteDemoAlcancado() As Boolean
        Dim vRet As Boolean = False
        If vNomeRazao = "NOME DO LABORATORIO DE ANALISES CLINICAS" Then
            Dim pedido As clnPedidos = New clnPedidos
            Dim dadosped As DataSet
            ' The filter idpedido <> 0 selects orders by id, and the number of rows returned is
            ' what the limit below compares.
            dadosped = pedido.Pesquisar("idpedido", "<>", "0", "System.Integer")
            vRet = dadosped.Tables(0).Rows.Count >= 30
        End If
        Return vRet
    End Function

    ''' <summary>
    ''' Writes the layout identified by pIdLeiaute to a text file and reports through message boxes.
    ''' Every return path yields True, so callers cannot tell from the result whether the upload
    ''' step succeeded. pNomeLeiaute is used only in the remote insert, pNomeExame in the header and
    ''' the insert, and pCodigoExame in the header and the file name.
    ''' </summary>
    Public Function exportaDadosLeiaute(pIdLeiaute As Integer, pNomeLeiaute As String, pNomeExame As String, pCodigoExame As String) As Boolean
        Dim vRetorno As String = ""
        Dim vLinha As New StringBuilder
        Dim vTam As Integer = 0
        Dim vVariavelMontada As String = ""
        Dim vTexto As String = ""
        Dim vIndice As Integer = 0
        Dim vNumRegistros As Integer = 0
        Dim vTipoRegistro As String = ""
        Dim vImpDadosAnteriores As Boolean = False
        Dim vImpDadosDuplicados As Boolean = False
        Dim vNomeArquivoGerado As String = ""
        ' File name example: code ABC and id 7 give leiaute_ABC_7.txt. The same pair always maps
        ' to the same name, so exporting again overwrites the earlier file because of
        ' FileMode.Create.
        vNomeArquivoGerado = "leiaute_" & pCodigoExame & "_" & pIdLeiaute & ".txt"
        Dim leiaute As clnExameslaudos = New clnExameslaudos
        Dim dadosleiaute As DataSet
        ' PesquisaExport returns the layout rows matching the id. With zero rows the loop below
        ' does nothing, and the file holds only the header and the two markers.
        dadosleiaute = leiaute.PesquisaExport("Idexamelaudo", "=", pIdLeiaute, "System.Integer")
        Dim FS As New FileStream(vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado, FileMode.Create)
        ' ISO-8859-1 writes the accented Portuguese characters in headers and data as single
        ' bytes, so a reader of this file must decode it with the same encoding.
        Dim provider As System.Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
        Dim sw As New StreamWriter(FS, provider)
        ' Header lines start with # and stop at the start marker, so a reader can skip them before
        ' parsing records.
        sw.WriteLine("# Jalnenex versão " & vVersao)
        sw.WriteLine("# Todos os direitos sobre propriedade intelectual reservados para Fulano Exemplo de Tal 1992/" & Year(Date.Today))
        sw.WriteLine("# LABORATÓRIO: " & vNomeRazao)
        sw.WriteLine("# USUÁRIO    : " & vUsuario)
        sw.WriteLine("# DATA       : " & Date.Today)
        sw.WriteLine("# EXAME      : " & pNomeExame)
        sw.WriteLine("# CÓDIGO     : " & pCodigoExame)
        sw.WriteLine("=== INÍCIO LEIAUTE ===")
        ' Writes one L record per layout row. After each L come its P records, and after each P
        ' its V records, so the file nests as L, P, V, V, P, V and so on.
        For vNumRegistros = 0 To dadosleiaute.Tables(0).Rows.Count - 1
            ' The first character of each record names its type, which lets a reader dispatch on
            ' it before reading the fields.
            vTipoRegistro = "L"
            vLinha.Append(vTipoRegistro)
            ' Fields are appended in a fixed order, each with a size argument and a format code. A
            ' reader parses by that order and those sizes, so adding, removing or resizing any
            ' field changes the file format for every consumer.
            vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("modelo"), 10, "I")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("descleiaute"), 70, "C")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("tipoleiaute"), 10, "I")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("notaderodape"), vbLf, "|"), 512, "T")
            ' Line breaks are replaced with | so the record stays on one line. LF is replaced
            ' first, then CR, so a CRLF pair becomes two pipes: a CRLF b turns into a||b. This
            ' assignment replaces the value built on the line before.
            vVariavelMontada = MontString(Replace(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("notaderodape"), vbLf, "|"), vbCr, "|"), 512, "T")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("observacaocoleta"), vbLf, "|"), 512, "C")
            vVariavelMontada = MontString(Replace(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("observacaocoleta"), vbLf, "|"), vbCr, "|"), 512, "C")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("agrupar"), 1, "B")
            vLinha.Append(vVariavelMontada)
            vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("ativo"), 1, "B")
            vLinha.Append(vVariavelMontada)
            ' For columns that can be DBNull, a single space with the same size argument and code
            ' is written instead, so the field still takes its place in the record sequence.
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("volumelaboratorial")) Then
                vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("volumelaboratorial"), 45, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 45, "C")
                vLinha.Append(vVariavelMontada)
            End If
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("armazenamento")) Then
                vVariavelMontada = MontString(Replace(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("armazenamento"), vbLf, "|"), vbCr, "|"), 512, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 512, "C")
                vLinha.Append(vVariavelMontada)
            End If
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("interferentes")) Then
                vVariavelMontada = MontString(Replace(Replace(dadosleiaute.Tables(0).Rows(vNumRegistros)("interferentes"), vbLf, "|"), vbCr, "|"), 512, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 512, "C")
                vLinha.Append(vVariavelMontada)
            End If

            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("descmetodologia")) Then
                vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("descmetodologia"), 70, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 70, "C")
                vLinha.Append(vVariavelMontada)
            End If
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("descequipamento")) Then
                vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("descequipamento"), 70, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 70, "C")
                vLinha.Append(vVariavelMontada)
            End If
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("descmaterial")) Then
                vVariavelMontada = MontString(dadosleiaute.Tables(0).Rows(vNumRegistros)("descmaterial"), 70, "C")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 70, "C")
                vLinha.Append(vVariavelMontada)
            End If
            If Not IsDBNull(dadosleiaute.Tables(0).Rows(vNumRegistros)("vet")) Then
                ' vet becomes F when it equals 0 and V for any other value, so 0 gives F and 2
                ' gives V. A DBNull vet gets a blank with code C instead of B.
                vVariavelMontada = MontString(IIf(dadosleiaute.Tables(0).Rows(vNumRegistros)("vet") = 0, "F", "V"), 1, "B")
                vLinha.Append(vVariavelMontada)
            Else
                vVariavelMontada = MontString(" ", 1, "C")
                vLinha.Append(vVariavelMontada)
            End If

            ' WriteLine ends the L record. The clear on the next line must follow, because vLinha
            ' is reused for every record and would otherwise carry this record's text into the
            ' next one.
            sw.WriteLine(vLinha.ToString)
            vLinha.Remove(0, vLinha.ToString.Length)
            Dim proplaudo As clnExameslaudospropriedades = New clnExameslaudospropriedades
            Dim dadosproplaudo As DataSet
            ' Properties are looked up by the pIdLeiaute parameter with a string type argument, so
            ' every L row runs the same property query.
            dadosproplaudo = proplaudo.Pesquisar("idexamelaudo", "=", pIdLeiaute, "System.String", "")
            For vIndice = 0 To dadosproplaudo.Tables(0).Rows.Count - 1
                vTipoRegistro = "P"
                vLinha.Append(vTipoRegistro)
                ' A P record opens with the property's own id and its parent layout id, then its
                ' print order and column.
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("idexamelaudopropriedade"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("idexamelaudo"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("ordemimpressao"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("coluna"), 10, "N")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("imprimir"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("editar"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("obrigatorio"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("descricao"), 70, "C")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fontedescricaonegrito"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fontedescricaoitalico"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fontedescricaosublinhado"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("alinhamentodescricao"), 11, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tipo"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tipodado"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tamanho"), 8, "N")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("dadopadrao"), 70, "C")
                vLinha.Append(vVariavelMontada)

                ' Three unit lookups follow: the default-data unit, the result unit and the
                ' formula result unit. Each one writes description, abbreviation and fracionado
                ' with size arguments 70, 40 and 1.
                Dim unidade As clnUnidades = New clnUnidades
                unidade.Buscar("idunidade", dadosproplaudo.Tables(0).Rows(vIndice)("idunidadedadopadrao"))
                ' Only an exact single match counts. Zero or several matches write three blanks
                ' with the same sizes and codes, so the sequence of fields in the record does not
                ' change.
                If unidade.NumRegistros = 1 Then
                    vVariavelMontada = MontString(unidade.descricao, 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.sigla, 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.fracionado, 1, "I")
                    vLinha.Append(vVariavelMontada)
                Else
                    vVariavelMontada = MontString(" ", 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 1, "I")
                    vLinha.Append(vVariavelMontada)
                End If

                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("resultadofolha"), 512, "T")
                vLinha.Append(vVariavelMontada)
                unidade = New clnUnidades
                unidade.Buscar("idunidade", dadosproplaudo.Tables(0).Rows(vIndice)("idunidade"))
                If unidade.NumRegistros = 1 Then
                    vVariavelMontada = MontString(unidade.descricao, 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.sigla, 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.fracionado, 1, "I")
                    vLinha.Append(vVariavelMontada)
                Else
                    vVariavelMontada = MontString(" ", 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 1, "I")
                    vLinha.Append(vVariavelMontada)
                End If

                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fontedadonegrito"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fontedadosublinhado"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("alinhamentodado"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("usaformula"), 1, "B")
                vLinha.Append(vVariavelMontada)
                ' formula gets a size argument of 254 rather than 512, and its CR and LF are
                ' replaced with | like the other multi-line texts.
                vVariavelMontada = MontString(Replace(Replace(dadosproplaudo.Tables(0).Rows(vIndice)("formula"), vbLf, "|"), vbCr, "|"), 254, "C")
                vLinha.Append(vVariavelMontada)
                unidade = New clnUnidades
                unidade.Buscar("idunidade", dadosproplaudo.Tables(0).Rows(vIndice)("idunidaderesultformula"))
                If unidade.NumRegistros = 1 Then
                    vVariavelMontada = MontString(unidade.descricao, 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.sigla, 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(unidade.fracionado, 1, "I")
                    vLinha.Append(vVariavelMontada)
                Else
                    vVariavelMontada = MontString(" ", 70, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 40, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(" ", 1, "I")
                    vLinha.Append(vVariavelMontada)
                End If
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fonteformulanegrito"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fonteformulaitalico"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("fonteformulasublinhado"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("alinhamentoformula"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("msgerrodadoembranco"), 50, "C")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("msgerroformatoerrado"), 50, "C")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("permitetextocodificado"), 50, "C")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("linha"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("colunavlreferencia"), 10, "I")
                vLinha.Append(vVariavelMontada)
                ' rotuloedicao and resultadofolhartf below are the only property fields checked
                ' for DBNull. The other property fields are passed straight to MontString.
                If Not IsDBNull(dadosproplaudo.Tables(0).Rows(vIndice)("rotuloedicao")) Then
                    vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("rotuloedicao"), 45, "C")
                    vLinha.Append(vVariavelMontada)
                Else
                    vVariavelMontada = MontString(" ", 45, "C")
                    vLinha.Append(vVariavelMontada)

                End If
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("mostraredicao"), 1, "B")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tamanhofontedado"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tamanhofontedescricao"), 10, "I")
                vLinha.Append(vVariavelMontada)
                vVariavelMontada = MontString(dadosproplaudo.Tables(0).Rows(vIndice)("tamanhofonteref"), 10, "I")
                vLinha.Append(vVariavelMontada)
                If Not IsDBNull(dadosproplaudo.Tables(0).Rows(vIndice)("resultadofolhartf")) Then
                    vVariavelMontada = MontString(Replace(Replace(dadosproplaudo.Tables(0).Rows(vIndice)("resultadofolhartf"), vbLf, "|"), vbCr, "|"), 512, "T")
                    vLinha.Append(vVariavelMontada)
                Else
                    vVariavelMontada = MontString(" ", 512, "T")
                    vLinha.Append(vVariavelMontada)
                End If

                ' Ends the P record. vLinha is cleared right after, so the V records below start
                ' from an empty builder.
                sw.WriteLine(vLinha.ToString)
                vLinha.Remove(0, vLinha.ToString.Length)
                Dim propvlref As clnExameslaudospropriedadesvlref = New clnExameslaudospropriedadesvlref
                Dim dadopropvlref As DataSet
                ' Reference values are fetched by this property's own idexamelaudopropriedade, so
                ' each set of V records belongs to the P record just written.
                dadopropvlref = propvlref.PesquisarGrid("idexamelaudopropriedade", "=", dadosproplaudo.Tables(0).Rows(vIndice)("idexamelaudopropriedade"), "System.Integer")
                ' vTam serves only as the loop index here, not as a size.
                For vTam = 0 To dadopropvlref.Tables(0).Rows.Count - 1
                    vTipoRegistro = "V"
                    vLinha.Append(vTipoRegistro)
                    ' A V record holds sex, the minimum and maximum ages with their units, a
                    ' complementary text, the minimum and maximum values, and both ages again in
                    ' days.
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("sexo"), 10, "I")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("idademinima"), 10, "I")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("undidademinima"), 10, "I")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("idademaxima"), 10, "I")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("undidademaxima"), 45, "C")
                    vLinha.Append(vVariavelMontada)
                    ' CR and LF in the complementary text are replaced with |, as in the L and P
                    ' records, so the V record stays on one line.
                    vVariavelMontada = MontString(Replace(Replace(dadopropvlref.Tables(0).Rows(vTam)("textocomplementar"), vbLf, "|"), vbCr, "|"), 254, "C")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("valorminimo"), 14, "N")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("valormaximo"), 14, "N")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("idademinimadias"), 10, "I")
                    vLinha.Append(vVariavelMontada)
                    vVariavelMontada = MontString(dadopropvlref.Tables(0).Rows(vTam)("idademaximadias"), 10, "I")
                    vLinha.Append(vVariavelMontada)

                    ' Ends the V record and clears the builder before the next V record, or before
                    ' the next P or L record once this loop finishes.
                    sw.WriteLine(vLinha.ToString)
                    vLinha.Remove(0, vLinha.ToString.Length)

                Next
            Next
        Next
        ' The end marker is written after all records, even when no layout rows were found, so
        ' every export closes the same way.
        sw.WriteLine("=== FINAL DE ARQUIVO ===")
        leiaute = Nothing
        dadosleiaute.Dispose()
        ' Flush and Close push the buffered text to disk and release the file before the
        ' File.Exists check and the FTP upload below read it.
        sw.Flush()
        sw.Close()
        sw.Close()

        ' The upload step runs only on the workstation whose host name matches the literal, and
        ' only when the connectivity check succeeds. And evaluates both sides, so the connectivity
        ' check also runs on other machines.
        If modJalnenex.ObtemIP.ObtemHostName = "ESTACAO-DEV" And ExisteConexaoInternet("http://www.autor-exemplo.example") Then
            If File.Exists(vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado) Then
                ' EnviarLeiauteFTP receives the bare file name and the full local path. On a False
                ' result only a warning is shown, and the local file stays in place.
                If EnviarLeiauteFTP(vNomeArquivoGerado, vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado, "USUARIO_FTP", "SENHA_FTP") Then
                    ' strConexao is module-wide state switched to strConexaoSiteWC for the
                    ' commands below. It is restored on both the success path and the exception
                    ' path, so any new exit from this block must restore it too.
                    Dim vStringConexaoLosSoft As String = strConexao
                    strConexao = strConexaoSiteWC
                    Dim vSQLDados As New StringBuilder
                    vSQLDados.Append("insert into tbjalnenexleiautes ")
                    vSQLDados.Append(" (")
                    vSQLDados.Append("descricao")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("linkpdf")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("linktxt")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("descricaoleiaute")

                    vSQLDados.Append(") ")
                    vSQLDados.Append(" VALUES (")
                    ' Example: the exam name D'Or is stored as DOr.
                    vSQLDados.Append("'" & EscapaTextoSQL(Replace(pNomeExame, "'", "")) & "'")
                    vSQLDados.Append(", ")
                    ' linkpdf is the generated name with txt replaced by pdf, so leiaute_ABC_7.txt
                    ' gives leiaute_ABC_7.pdf under the site folder. linktxt keeps the name
                    ' itself.
                    vSQLDados.Append("'" & "http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "txt", "pdf")) & "'")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("'" & "http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "'", "")) & "'")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("'" & EscapaTextoSQL(Replace(pNomeLeiaute, "'", "")) & "'")
                    vSQLDados.Append(");")
                    Dim vdados As New clsDados
                    Try
                        ' Deleting by the same linkpdf first means repeated exports of one layout
                        ' leave one row instead of adding more rows.
                        vdados.ExecutarComando("delete from tbjalnenexleiautes where linkpdf = 'http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "txt", "pdf")) & "'")
                        vdados.ExecutarComando(vSQLDados.ToString)
                    Catch ex As Exception
                        strConexao = vStringConexaoLosSoft
                        MsgBox("Não foi possível gravar no banco MySQL do site www.autor-exemplo.example" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Gravar dados leiaute internet")
                        ' On a database error the connection string is restored before returning.
                        ' The function still returns True, and the final completion message is not
                        ' shown.
                        Return True
                    End Try

                    strConexao = vStringConexaoLosSoft
                Else
                    MsgBox("O arquivo foi gerado, porém não foi possível enviá-lo via FTP para o site www.autor-exemplo.example", MsgBoxStyle.Exclamation, "Gravar dados leiaute internet")
                End If
            End If
        End If
        ' Shown whether or not the upload step ran, with the full local path of the generated
        ' file.
        MsgBox("Procedimento concluído." & Chr(13) & " Arquivo Gerado: " & Chr(13) & vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado, MsgBoxStyle.Exclamation, "Exportação de Leiaute de Exame")
        Return True
    End Function

    ''' <summary>
    ''' XML counterpart of exportaDadosLeiaute. The same layout query feeds MontarObjetoLeiaute,
    ''' whose object ExportaLeiauteParaXML writes to a .xml file named in the same pattern, and the
    ''' upload step matches the text export. Every return path yields True.
    ''' </summary>
    Public Function exportaDadosLeiauteXML(pIdLeiaute As Integer, pNomeLeiaute As String, pNomeExame As String, pCodigoExame As String) As Boolean
        Dim vNomeArquivoGerado As String = ""
        ' Example: code ABC and id 7 give leiaute_ABC_7.xml.
        vNomeArquivoGerado = "leiaute_" & pCodigoExame & "_" & pIdLeiaute & ".xml"
        Dim leiaute As clnExameslaudos = New clnExameslaudos
        Dim dadosleiaute As DataSet
        dadosleiaute = leiaute.PesquisaExport("Idexamelaudo", "=", pIdLeiaute, "System.Integer")
        Dim objLeiaute As Leiaute = MontarObjetoLeiaute(dadosleiaute, pIdLeiaute)

        ' MontarObjetoLeiaute can return Nothing. In that case no XML is written here, and the
        ' upload block below is skipped.
        If objLeiaute IsNot Nothing Then
            ExportaLeiauteParaXML(objLeiaute, vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado)
            MsgBox("Exportação realizada com sucesso.")
        Else
            MsgBox("Não foi possível montar o objeto leiaute.")
        End If

        ' The DataSet is disposed once the object has been built from it, before the upload step.
        leiaute = Nothing
        dadosleiaute.Dispose()
        ' Same gate as the text export: host name literal and connectivity check, with both sides
        ' of And evaluated.
        If modJalnenex.ObtemIP.ObtemHostName = "ESTACAO-DEV" And ExisteConexaoInternet("http://www.autor-exemplo.example") Then
            ' objLeiaute is checked again because File.Exists alone could find an older file of
            ' the same name left by a previous export.
            If objLeiaute IsNot Nothing AndAlso File.Exists(vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado) Then
                If EnviarLeiauteFTP(vNomeArquivoGerado, vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado, "USUARIO_FTP", "SENHA_FTP") Then
                    Dim vStringConexaoLosSoft As String = strConexao
                    ' Switches the shared connection string to the site database for the delete
                    ' and insert below. Both the normal path and the exception path restore it.
                    strConexao = strConexaoSiteWC
                    Dim vSQLDados As New StringBuilder
                    vSQLDados.Append("insert into tbjalnenexleiautes ")
                    vSQLDados.Append(" (")
                    vSQLDados.Append("descricao")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("linkpdf")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("linktxt")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("descricaoleiaute")

                    vSQLDados.Append(") ")
                    vSQLDados.Append(" VALUES (")
                    vSQLDados.Append("'" & EscapaTextoSQL(Replace(pNomeExame, "'", "")) & "'")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("'" & "http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "txt", "pdf")) & "'")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("'" & "http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "'", "")) & "'")
                    vSQLDados.Append(", ")
                    vSQLDados.Append("'" & EscapaTextoSQL(Replace(pNomeLeiaute, "'", "")) & "'")
                    vSQLDados.Append(");")
                    Dim vdados As New clsDados
                    Try
                        ' As in the text export, the delete by linkpdf runs before the insert so
                        ' repeated exports replace the row.
                        vdados.ExecutarComando("delete from tbjalnenexleiautes where linkpdf = 'http://autor-exemplo.example/jalnenex/leiautes/" & EscapaTextoSQL(Replace(vNomeArquivoGerado, "txt", "pdf")) & "'")
                        vdados.ExecutarComando(vSQLDados.ToString)
                    Catch ex As Exception
                        strConexao = vStringConexaoLosSoft
                        MsgBox("Não foi possível gravar no banco MySQL do site www.autor-exemplo.example" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Gravar dados leiaute internet")
                        ' Restores the connection string, shows the error and returns True,
                        ' skipping the completion message.
                        Return True
                    End Try

                    strConexao = vStringConexaoLosSoft
                Else
                    MsgBox("O arquivo foi gerado, porém não foi possível enviá-lo via FTP para o site www.autor-exemplo.example", MsgBoxStyle.Exclamation, "Gravar dados leiaute internet")
                End If
            End If
        End If
        ' Shown even when the object could not be built, after the failure message above.
        MsgBox("Procedimento concluído." & Chr(13) & " Arquivo Gerado: " & Chr(13) & vPastaExportacaoLeiautes & "\" & vNomeArquivoGerado, MsgBoxStyle.Exclamation, "Exportação de Leiaute de Exame")
        Return True
    End Function

    ''' <summary>
    ''' Backslashes are doubled for MySQL, which treats them as escapes, and quotes are doubled too.
    ''' Example: O'Neil\ becomes O''Neil\\. The search screens and some classes' searches pass the text
    ''' as typed; the callers here strip quotes before this, so for them only the backslash doubling changes anything.
    ''' </summary>
    Friend Function EscapaTextoSQL(pTexto As String) As String
        Return Replace(Replace(pTexto, "\", "\\"), "'", "''")
    End Function
End Module
