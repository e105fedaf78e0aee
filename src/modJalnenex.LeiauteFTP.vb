Imports Npgsql
Imports NpgsqlTypes
Imports System.ServiceModel
Imports System.IO

Partial Module modJalnenex

    ''' <summary>
    ''' Builds a Leiaute from the first row of the first table of ds, then loads its properties for
    ''' pIdLeiaute. ds and pIdLeiaute are used separately, so the caller must pass a dataset that
    ''' belongs to that same id. Returns Nothing when ds is Nothing, has no tables, or its first
    ''' table has no rows. Only row 0 is read, even when more rows exist.
    ''' </summary>
    Public Function MontarObjetoLeiaute(ByVal ds As DataSet, ByVal pIdLeiaute As Integer) As Leiaute
        If Not (ds Is Nothing OrElse ds.Tables.Count = 0) AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim drow As DataRow = ds.Tables(0).Rows(0)

            Dim leiaute As New Leiaute()
            ' Header columns that may be DBNull fall back to "" for text and False for flags, so
            ' the returned object never holds DBNull in these fields.
            leiaute.Modelo = If(IsDBNull(drow("modelo")), "", drow("modelo").ToString())
            leiaute.Descricao = If(IsDBNull(drow("descleiaute")), "", drow("descleiaute").ToString())
            leiaute.TipoLeiaute = If(IsDBNull(drow("tipoleiaute")), "", drow("tipoleiaute").ToString())
            leiaute.NotaRodape = If(IsDBNull(drow("notaderodape")), "", drow("notaderodape").ToString())
            leiaute.ObservacaoColeta = If(IsDBNull(drow("observacaocoleta")), "", drow("observacaocoleta").ToString())
            ' CBool accepts a stored boolean or a number, where any nonzero value gives True.
            leiaute.Agrupar = If(IsDBNull(drow("agrupar")), False, CBool(drow("agrupar")))
            leiaute.Ativo = If(IsDBNull(drow("ativo")), False, CBool(drow("ativo")))
            leiaute.VolumeLaboratorial = If(IsDBNull(drow("volumelaboratorial")), "", drow("volumelaboratorial").ToString())
            leiaute.Armazenamento = If(IsDBNull(drow("armazenamento")), "", drow("armazenamento").ToString())
            leiaute.Interferentes = If(IsDBNull(drow("interferentes")), "", drow("interferentes").ToString())
            leiaute.Metodologia = If(IsDBNull(drow("descmetodologia")), "", drow("descmetodologia").ToString())
            leiaute.Equipamento = If(IsDBNull(drow("descequipamento")), "", drow("descequipamento").ToString())
            leiaute.Material = If(IsDBNull(drow("descmaterial")), "", drow("descmaterial").ToString())
            leiaute.Vet = If(IsDBNull(drow("vet")), False, CBool(drow("vet")))

            Dim objPropriedades As New clnExameslaudospropriedades
            ' Properties are fetched where idexamelaudo equals pIdLeiaute, passed as text with the
            ' "System.String" type hint.
            Dim dsPropriedades As DataSet = objPropriedades.Pesquisar("idexamelaudo", "=", CStr(pIdLeiaute), "System.String", "")
            leiaute.Propriedades = New List(Of Propriedade)()

            ' Propriedade
            Dim Pros As New List(Of Propriedade)
            ' Builds one Propriedade per property row, in the order the query returns them. Most
            ' columns are converted directly with CInt, CDec, CBool or CStr, and these raise
            ' InvalidCastException on DBNull. Only opcoesedicao, rotuloedicao and
            ' resultadofolhartf are checked for null, so one null elsewhere aborts the whole
            ' build.
            For e As Integer = 0 To dsPropriedades.Tables(0).Rows.Count - 1
                Dim proprieda As New Propriedade()
                proprieda.OrdemImpressao = CInt(dsPropriedades.Tables(0).Rows(e)("ordemimpressao"))
                proprieda.Coluna = CDec(dsPropriedades.Tables(0).Rows(e)("coluna"))
                proprieda.Imprimir = CBool(dsPropriedades.Tables(0).Rows(e)("imprimir"))
                proprieda.Editar = CBool(dsPropriedades.Tables(0).Rows(e)("editar"))
                proprieda.Obrigatorio = CBool(dsPropriedades.Tables(0).Rows(e)("obrigatorio"))
                proprieda.Editar = CBool(dsPropriedades.Tables(0).Rows(e)("editar"))
                proprieda.Descricao = CStr(dsPropriedades.Tables(0).Rows(e)("descricao"))
                proprieda.FonteDescricao = CStr(dsPropriedades.Tables(0).Rows(e)("fontedescricao"))
                proprieda.FonteDescricaoNegrito = CBool(dsPropriedades.Tables(0).Rows(e)("fontedescricaonegrito"))
                proprieda.FonteDescricaoItalico = CBool(dsPropriedades.Tables(0).Rows(e)("fontedescricaoitalico"))
                proprieda.FonteDescricaoSublinhado = CBool(dsPropriedades.Tables(0).Rows(e)("fontedescricaosublinhado"))
                proprieda.AlinhamentoDescricao = CStr(dsPropriedades.Tables(0).Rows(e)("alinhamentodescricao"))
                proprieda.Tipo = CStr(dsPropriedades.Tables(0).Rows(e)("tipo"))
                proprieda.TipoDado = CStr(dsPropriedades.Tables(0).Rows(e)("tipodado"))
                proprieda.Tamanho = CDec(dsPropriedades.Tables(0).Rows(e)("tamanho"))
                proprieda.DadoPadrao = CStr(dsPropriedades.Tables(0).Rows(e)("dadopadrao"))
                'Unidade
                Dim objunidadepadrao As New clnUnidades
                ' The three unit lookups (default value, result and formula) all follow the same
                ' rule. When Buscar does not yield exactly one record, the unit gets single-space
                ' Descricao and Sigla and Fracionado False, so these Unidade objects are never
                ' Nothing. Fracionado becomes True for any nonzero stored value, such as 1 or -1.
                objunidadepadrao.Buscar("idunidade", dsPropriedades.Tables(0).Rows(e)("idunidadedadopadrao"))
                proprieda.UnidadePadrao = New Unidade
                If objunidadepadrao.NumRegistros = 1 Then
                    proprieda.UnidadePadrao.Descricao = objunidadepadrao.Descricao
                    proprieda.UnidadePadrao.Sigla = objunidadepadrao.Sigla
                    proprieda.UnidadePadrao.Fracionado = (objunidadepadrao.Fracionado <> 0)
                Else
                    proprieda.UnidadePadrao.Descricao = " "
                    proprieda.UnidadePadrao.Sigla = " "
                    proprieda.UnidadePadrao.Fracionado = False
                End If
                proprieda.ResultadoFolha = CStr(dsPropriedades.Tables(0).Rows(e)("resultadofolha"))
                'unidade
                Dim objunidade As New clnUnidades
                objunidade.Buscar("idunidade", dsPropriedades.Tables(0).Rows(e)("idunidade"))
                proprieda.UnidadeResultado = New Unidade

                If objunidade.NumRegistros = 1 Then
                    proprieda.UnidadeResultado.Descricao = objunidade.Descricao
                    proprieda.UnidadeResultado.Sigla = objunidade.Sigla
                    proprieda.UnidadeResultado.Fracionado = (objunidade.Fracionado <> 0)
                Else
                    proprieda.UnidadeResultado.Descricao = " "
                    proprieda.UnidadeResultado.Sigla = " "
                    proprieda.UnidadeResultado.Fracionado = False
                End If


                proprieda.FonteDado = CStr(dsPropriedades.Tables(0).Rows(e)("fontedado"))
                proprieda.FonteDadoNegrito = CBool(dsPropriedades.Tables(0).Rows(e)("fontedadonegrito"))
                proprieda.FonteDadoSublinhado = CBool(dsPropriedades.Tables(0).Rows(e)("fontedadosublinhado"))
                proprieda.AlinhamentoDado = CStr(dsPropriedades.Tables(0).Rows(e)("alinhamentodado"))
                proprieda.UsaFormula = CBool(dsPropriedades.Tables(0).Rows(e)("usaformula"))

                ' Line feeds in the formula are stored as "|", so "A+B" & vbLf & "/2" becomes
                ' "A+B|/2". ToString turns DBNull into "", so a null formula gives an empty string
                ' rather than an error.
                proprieda.Formula = dsPropriedades.Tables(0).Rows(e)("formula").ToString.Replace(vbLf, "|")

                'unidade
                Dim objunidadeformola As New clnUnidades
                objunidadeformola.Buscar("idunidade", dsPropriedades.Tables(0).Rows(e)("idunidaderesultformula"))
                proprieda.UnidadeFormula = New Unidade
                If objunidadeformola.NumRegistros = 1 Then
                    proprieda.UnidadeFormula.Descricao = objunidadeformola.Descricao
                    proprieda.UnidadeFormula.Sigla = objunidadeformola.Sigla
                    proprieda.UnidadeFormula.Fracionado = (objunidadeformola.Fracionado <> 0)
                Else
                    proprieda.UnidadeFormula.Descricao = " "
                    proprieda.UnidadeFormula.Sigla = " "
                    proprieda.UnidadeFormula.Fracionado = False
                End If

                proprieda.FonteFormula = CStr(dsPropriedades.Tables(0).Rows(e)("fonteformula"))
                proprieda.FonteFormulaNegrito = CBool(dsPropriedades.Tables(0).Rows(e)("fonteformulanegrito"))
                proprieda.FonteFormulaItalico = CBool(dsPropriedades.Tables(0).Rows(e)("fonteformulaitalico"))
                proprieda.FonteFormulaSublinhado = CBool(dsPropriedades.Tables(0).Rows(e)("fonteformulasublinhado"))
                proprieda.AlinhamentoFormula = CStr(dsPropriedades.Tables(0).Rows(e)("alinhamentoformula"))
                proprieda.MsgErroDadoEmBranco = CStr(dsPropriedades.Tables(0).Rows(e)("msgerrodadoembranco"))
                proprieda.MsgErroFormatoErrado = CStr(dsPropriedades.Tables(0).Rows(e)("msgerroformatoerrado"))
                proprieda.PermiteTextoCodificado = CStr(dsPropriedades.Tables(0).Rows(e)("permitetextocodificado"))
                ' A DBNull here becomes an empty string, while rotuloedicao and resultadofolhartf
                ' below fall back to a single space instead.
                proprieda.Opcoesedicao = CStr(IIf(Not IsDBNull(dsPropriedades.Tables(0).Rows(e)("opcoesedicao")), dsPropriedades.Tables(0).Rows(e)("opcoesedicao"), ""))
                proprieda.Linha = CInt(dsPropriedades.Tables(0).Rows(e)("linha"))
                proprieda.ColunaValorReferencia = CInt(dsPropriedades.Tables(0).Rows(e)("colunavlreferencia"))
                If Not IsDBNull(dsPropriedades.Tables(0).Rows(e)("rotuloedicao")) Then
                    proprieda.RotuloEdicao = CStr(dsPropriedades.Tables(0).Rows(e)("rotuloedicao"))
                Else
                    proprieda.RotuloEdicao = " "
                End If

                proprieda.AlinhamentoValorRef = CStr(dsPropriedades.Tables(0).Rows(e)("alinhamentoref"))
                proprieda.MostraRedicao = CBool(dsPropriedades.Tables(0).Rows(e)("mostraredicao"))
                proprieda.TamanhoFonteDado = CInt(dsPropriedades.Tables(0).Rows(e)("tamanhofontedado"))
                proprieda.TamanhoFonteDescricao = CInt(dsPropriedades.Tables(0).Rows(e)("tamanhofontedescricao"))
                proprieda.TamanhoFonteReferencia = CInt(dsPropriedades.Tables(0).Rows(e)("tamanhofonteref"))
                proprieda.FonteReferencia = CStr(dsPropriedades.Tables(0).Rows(e)("fontereferencia"))

                If Not IsDBNull(dsPropriedades.Tables(0).Rows(e)("resultadofolhartf")) Then
                    ' Applies the same vbLf to "|" replacement used for the formula, here to the
                    ' RTF text of the result sheet.
                    proprieda.ResultadoFolhaRTF = dsPropriedades.Tables(0).Rows(e)("resultadofolhartf").ToString.Replace(vbLf, "|")
                Else
                    proprieda.ResultadoFolhaRTF = " "
                End If

                'Coletar Valor de Referencia
                Dim objVlRef As New clnExameslaudospropriedadesvlref
                ' Reference ranges are queried per property by its own idexamelaudopropriedade.
                ' Each property therefore costs one query here plus three unit lookups, so a
                ' layout with 20 properties issues 80 lookups after the initial property query.
                Dim dsVlRef As DataSet = objVlRef.PesquisarGrid("idexamelaudopropriedade", "=", CStr(dsPropriedades.Tables(0).Rows(e)("idexamelaudopropriedade")), "System.Integer")
                proprieda.ValoresReferencia = New List(Of ValorReferencia)()

                Dim vlrs As New List(Of ValorReferencia)
                ' Every reference-range column is converted without a null check. Ages are kept
                ' both as text with a unit and as day counts, and ValorMinimo and ValorMaximo as
                ' Decimal.
                For n As Integer = 0 To dsVlRef.Tables(0).Rows.Count - 1
                    Dim valorReferencia As New ValorReferencia()
                    valorReferencia.Sexo = CStr(dsVlRef.Tables(0).Rows(n)("sexo"))
                    valorReferencia.IdadeMinima = CStr(dsVlRef.Tables(0).Rows(n)("idademinima"))
                    valorReferencia.IdadeMaxima = CStr(dsVlRef.Tables(0).Rows(n)("idademaxima"))
                    valorReferencia.UnidadeIdadeMinima = CStr(dsVlRef.Tables(0).Rows(n)("undidademinima"))
                    valorReferencia.UnidadeIdadeMaxima = CStr(dsVlRef.Tables(0).Rows(n)("undidademaxima"))
                    valorReferencia.TextoComplementar = CStr(dsVlRef.Tables(0).Rows(n)("textocomplementar"))
                    valorReferencia.ValorMinimo = CDec(dsVlRef.Tables(0).Rows(n)("valorminimo"))
                    valorReferencia.ValorMaximo = CDec(dsVlRef.Tables(0).Rows(n)("valormaximo"))
                    valorReferencia.IdadeMinimaDias = CInt(dsVlRef.Tables(0).Rows(n)("idademinimadias"))
                    valorReferencia.IdadeMaximaDias = CInt(dsVlRef.Tables(0).Rows(n)("idademaximadias"))
                    vlrs.Add(valorReferencia)
                Next
                proprieda.ValoresReferencia = vlrs
                Pros.Add(proprieda)
            Next
            ' Replaces the empty list created before the loop. With no property rows, the layout
            ' still gets an empty, non-Nothing list.
            leiaute.Propriedades = Pros
            Return leiaute
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Uploads a local file to the layouts folder on the fixed FTP host in binary mode, reading the
    ''' whole file into memory first. Returns False for any exception inside the Try and True
    ''' otherwise. The module-level vftpserver is overwritten as a side effect. caminhoArquivoFtp is
    ''' appended after the folder's trailing slash, so it names the remote file relative to that
    ''' folder.
    ''' </summary>
    Public Function EnviarLeiauteFTP(caminhoArquivoFtp As String, arquivo As String, pUsuario As String, pSenha As String) As Boolean

        vftpserver = "ftp.laudos.example"
        Dim requestFTP As System.Net.FtpWebRequest
        Dim ftpserverfull As String

        ftpserverfull = "ftp://" & vftpserver & "/laudos.example/web/jalnenex/leiautes/" & caminhoArquivoFtp
        ' WebRequest.Create runs before the Try, so an invalid URI raises to the caller instead of
        ' producing False.
        requestFTP = CType(System.Net.WebRequest.Create(ftpserverfull), System.Net.FtpWebRequest)
        Try
            requestFTP.Credentials = New System.Net.NetworkCredential(pUsuario, pSenha)
            requestFTP.KeepAlive = True
            requestFTP.UseBinary = True
            requestFTP.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            Dim fs As System.IO.FileStream = System.IO.File.OpenRead(arquivo)
            ' VB array bounds are inclusive, so an upper bound of Length - 1 gives a buffer of
            ' exactly Length bytes; for example, a 1,024-byte file gives indices 0 to 1023. CInt
            ' limits the size to the Int32 range.
            Dim buffer As Byte() = New Byte(CInt(fs.Length - 1)) {}
            fs.Read(buffer, 0, buffer.Length)
            fs.Close()
            Using requestStream As System.IO.Stream = requestFTP.GetRequestStream()
                requestStream.Write(buffer, 0, buffer.Length)
            End Using
            ' Requesting the response completes the transfer and turns a server rejection into a
            ' WebException, which the Catch maps to False. The response itself is only disposed.
            Using respostaFTP As System.Net.FtpWebResponse = CType(requestFTP.GetResponse(), System.Net.FtpWebResponse)
            End Using


        Catch ex As Exception
            'ocorreu problema no envio do FTP
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Behaves like EnviarLeiauteFTP except for the target folder and UseBinary False. ASCII mode
    ''' lets the transfer convert line endings of text files.
    ''' </summary>
    Public Function EnviarLeiauteTxtFTP(caminhoArquivoFtp As String, arquivo As String, pUsuario As String, pSenha As String) As Boolean

        vftpserver = "ftp.laudos.example"
        Dim requestFTP As System.Net.FtpWebRequest
        Dim ftpserverfull As String

        ftpserverfull = "ftp://" & vftpserver & "/laudos.example/web/downloads/laborsort/leiautes/" & caminhoArquivoFtp
        requestFTP = CType(System.Net.WebRequest.Create(ftpserverfull), System.Net.FtpWebRequest)
        Try
            requestFTP.Credentials = New System.Net.NetworkCredential(pUsuario, pSenha)
            requestFTP.KeepAlive = True
            requestFTP.UseBinary = False
            requestFTP.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            Dim fs As System.IO.FileStream = System.IO.File.OpenRead(arquivo)
            Dim buffer As Byte() = New Byte(CInt(fs.Length - 1)) {}
            fs.Read(buffer, 0, buffer.Length)
            fs.Close()
            Using requestStream As System.IO.Stream = requestFTP.GetRequestStream()
                requestStream.Write(buffer, 0, buffer.Length)
            End Using
            Using respostaFTP As System.Net.FtpWebResponse = CType(requestFTP.GetResponse(), System.Net.FtpWebResponse)
            End Using


        Catch ex As Exception
            'ocorreu problema no envio do FTP
            Return False
        End Try


        Return True
    End Function


    ''' <summary>
    ''' Returns the full display name of the operating system as reported by
    ''' ComputerInfo.OSFullName.
    ''' </summary>
    Public Function nomeVerWindos() As String
        Dim strRetorno As String
        Dim N As Microsoft.VisualBasic.Devices.ComputerInfo
        N = New Microsoft.VisualBasic.Devices.ComputerInfo

        strRetorno = N.OSFullName.ToString
        Return strRetorno
    End Function

    ''' <summary>
    ''' Returns the first word of sNome, keeping its first character as given and lowercasing the
    ''' rest. For example, "  JOSÉ DA SILVA" trims to "JOSÉ DA SILVA", finds the first space at 5
    ''' and returns "José".
    ''' </summary>
    Function FirstName(ByVal sNome As String) As String
        Dim i As Integer
        Dim sLetra As String
        Dim nPosEspaco As Integer
        sNome = Trim(sNome)
        ' The appended space guarantees the loop finds a space. A single-word name therefore
        ' returns the whole word, and an empty or blank name gives nPosEspaco 1 and an empty
        ' result.
        sNome = sNome & " " ' coloca um espaço no fim do nome para realizar o teste.
        For i = 1 To Len(sNome)
            sLetra = Mid(sNome, i, 1)
            If sLetra = " " Then
                nPosEspaco = i
                Exit For
            End If
        Next
        FirstName = Left(sNome, nPosEspaco - 1)
        ' The length FirstName.Length asks for one character more than remains from position 2,
        ' but Mid stops at the end of the string.
        FirstName = Mid(FirstName, 1, 1) & Mid(FirstName.ToLower, 2, FirstName.Length)
    End Function


    Public Sub criaTabelaDePrecosExameNovo(pIdConvenio As Integer, pIdExamePreco As Integer)
        Dim objIree As New clnConveioexamepreco

        ' The existence check binds both ids as query parameters, so a link between this agreement
        ' and this exam price is created only once and repeated calls add nothing. A new link
        ' defaults to naocobre 0, necessitaautorizacao 0 and an empty agreement code. A save error
        ' is only shown in a message box and is not rethrown, so the caller cannot tell whether
        ' the link was created.
        Dim dsligacao As DataSet = New clsDados().RetornarDataSet("Select idconveioexamepreco From jalnenex.tbconveioexamepreco Where idexamepreco = @preco and idconvenio = @convenio", New MySql.Data.MySqlClient.MySqlParameter("@preco", pIdExamePreco), New MySql.Data.MySqlClient.MySqlParameter("@convenio", pIdConvenio))
        If dsligacao.Tables(0).Rows.Count = 0 Then
            objIree.idconvenio = pIdConvenio
            objIree.idexamepreco = pIdExamePreco
            Try
                objIree.naocobre = 0
                objIree.necessitaautorizacao = 0
                objIree.codigonoconvenio = ""
                objIree.Gravar()
            Catch ex As Exception
                MsgBox("Erro gravando relação Convenio x Exame/Preço " & vbCr & ex.Message, vbCritical, "Cria relação Convênio x Exame/Preço")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Closes the cash register opened on pdata for the collection post. Each final balance is the
    ''' initial balance plus that day's entries minus exits. Returns True without changes when no
    ''' opening exists for that date or when CaixaAnteriorFechado is True. Returns False only when
    ''' FecharCaixa throws.
    ''' </summary>
    Private Function fechaCaixaAutomaticamente(pdata As String, pidpostodecoleta As Integer) As Boolean

        Dim ObjCaixaAbertura As New clnCaixaAbertura
        Dim vdesjadosdinheiro As Decimal = 0.0
        Dim vdesjadosheques As Decimal = 0.0
        Dim valoroutrosdia As Decimal = 0.0
        Dim vsituacaosaldodia As Decimal = 0.0
        Dim vsaldoinicialdinheiro As Decimal
        Dim vsaldoinicialcheque As Decimal
        Dim vsaldoinicialoutros As Decimal
        Dim vsaldoinicialtotal As Decimal
        Dim vdataaberturafechamento As Date

        ObjCaixaAbertura.BuscarPosto("dataabertura", FormatoDataSql(pdata), CStr(pidpostodecoleta))

        If ObjCaixaAbertura.NumRegistros > 0 Then
            vdataaberturafechamento = ObjCaixaAbertura.dataabertura
            vsituacaosaldodia = 0
            vdesjadosdinheiro = 0
            vdesjadosheques = 0
            valoroutrosdia = 0.0
            vsaldoinicialdinheiro = ObjCaixaAbertura.saldoinicialdinheiro
            vsaldoinicialcheque = ObjCaixaAbertura.saldoinicialcheque
            vsaldoinicialoutros = ObjCaixaAbertura.saldoinicialoutros
            ' The initial total is recomputed from the three parts instead of being read from the
            ' stored total.
            vsaldoinicialtotal = ObjCaixaAbertura.saldoinicialdinheiro + ObjCaixaAbertura.saldoinicialcheque + ObjCaixaAbertura.saldoinicialoutros
            If ObjCaixaAbertura.CaixaAnteriorFechado = False Then
                Dim objCxmv As New clnCaixamovimento
                Dim AA As Decimal = 0.0
                Dim bb As Decimal = 0.0
                Dim cc As Decimal = 0.0
                Dim dd As Decimal = 0.0
                objCxmv.MovimentoDoDia(CStr(FormatoDataSql(pdata)), pidpostodecoleta)
                ' Per payment type, the final balance is initial + (entries - exits). For example,
                ' initial cash 100.00 with 250.00 in and 40.00 out gives AA 310.00. dd sums the
                ' cash, cheque and other balances.
                AA = vsaldoinicialdinheiro + (objCxmv.totaldinheiroe - objCxmv.totaldinheiros)
                bb = vsaldoinicialcheque + (objCxmv.totalchequee - objCxmv.totalcheques)
                cc = vsaldoinicialoutros + (objCxmv.totaloutrose - objCxmv.totaloutross)
                dd = bb + AA + cc
                ObjCaixaAbertura.idcaixa = ObjCaixaAbertura.idcaixa
                ' The closing date is today's date, not pdata. The current hh:mm goes into
                ' horarioabertura, and both operator and supervisor are set to the logged user
                ' varCodUsuario.
                ObjCaixaAbertura.datafechamento = CDate(Date.Today.ToString)
                ObjCaixaAbertura.horarioabertura = Format(Date.Now.Hour, "00") & ":" + Format(Date.Now.Minute, "00")
                ObjCaixaAbertura.operadorfechamento = varCodUsuario
                ObjCaixaAbertura.supervisorfechamento = varCodUsuario
                ObjCaixaAbertura.saldofinaldinheiro = AA
                ObjCaixaAbertura.saldofinalcheque = bb
                ObjCaixaAbertura.saldofinaloutros = cc
                ObjCaixaAbertura.saldofinaltotal = dd
                Try
                    ObjCaixaAbertura.FecharCaixa()

                Catch ex As Exception
                    Return False
                End Try
            End If
        End If
        Return True


    End Function


    ''' <summary>
    ''' Opens the register for pdata at the post when none exists yet. It loads the previous
    ''' register, closes it via fechaCaixaAutomaticamente, reloads it, and copies its final balances
    ''' into the new record's initial balances. The close's Boolean result is not checked. Returns
    ''' False only when Gravar throws, and True when an opening already existed.
    ''' </summary>
    Public Function abreCaixaAutomaticamente(pdata As String, pidpostodecoleta As Integer) As Boolean
        Dim retornoabreCaixaAutomaticamente As Boolean = True
        Dim ObjCaixaAbertura As New clnCaixaAbertura
        ObjCaixaAbertura.BuscarPosto("dataabertura", FormatoDataSql(pdata), CStr(pidpostodecoleta))

        If ObjCaixaAbertura.NumRegistros = 0 Then
            ObjCaixaAbertura.BuscaSaldoAnterior(pdata, pidpostodecoleta)
            ' The previous register's dataabertura, as text, drives both the close and the reload.
            ' The reload has to come after the close so the saldofinal values are read once that
            ' close has run.
            Dim dataaanterior As String = CStr(ObjCaixaAbertura.dataabertura)
            fechaCaixaAutomaticamente(dataaanterior, pidpostodecoleta)
            ObjCaixaAbertura.BuscaSaldoAnterior(dataaanterior, pidpostodecoleta)
            ObjCaixaAbertura.dataabertura = CDate(pdata)
            ObjCaixaAbertura.horarioabertura = Format(Date.Now.Hour, "00") & ":" + Format(Date.Now.Minute, "00") 'hora de abertura do caixa.
            ObjCaixaAbertura.numerocaixa = "AU"
            ObjCaixaAbertura.idcomputador = ObtemIP.ObtemHostName() 'recolhe o nome do posto
            ObjCaixaAbertura.operadorabertura = varCodUsuario
            ObjCaixaAbertura.supervisorabertura = varCodUsuario
            ' The previous register's final balances become this one's initial balances. The
            ' finals are then zeroed until this register is closed.
            ObjCaixaAbertura.saldoinicialdinheiro = ObjCaixaAbertura.saldofinaldinheiro
            ObjCaixaAbertura.saldoinicialcheque = ObjCaixaAbertura.saldofinalcheque
            ObjCaixaAbertura.saldoinicialoutros = ObjCaixaAbertura.saldofinaloutros
            ObjCaixaAbertura.saldoinicialtotal = ObjCaixaAbertura.saldofinaltotal
            ObjCaixaAbertura.saldofinaldinheiro = 0
            ObjCaixaAbertura.saldofinalcheque = 0
            ObjCaixaAbertura.saldofinaloutros = 0
            ObjCaixaAbertura.saldofinaltotal = 0
            ObjCaixaAbertura.idpostodecoleta = pidpostodecoleta
            Try
                ObjCaixaAbertura.Gravar()
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when Environment.OSVersion reports Win32NT; Win32Windows, WinCE and every
    ''' other platform give False. The empty Case branches change nothing.
    ''' </summary>
    Public Function windowsntousuperior() As Boolean
        Dim SOVersion As OperatingSystem = Environment.OSVersion
        Dim OSPlat As PlatformID = SOVersion.Platform
        Dim usuperior As Boolean = False

        Select Case OSPlat
            Case PlatformID.Win32NT
                usuperior = True
            Case PlatformID.Win32Windows
            Case PlatformID.WinCE
        End Select

        Return usuperior

    End Function

    ''' <summary>
    ''' Replaces accented letters by position. A character found at index k of comAcento is replaced
    ''' by the character at index k of semAcento, so both strings must keep the same length and
    ''' order. "&amp;" maps to "E", so "Ação &amp; Cia" becomes "Acao E Cia"; any other character
    ''' passes through unchanged. A Nothing argument raises on palavra.Length.
    ''' </summary>
    Public Function TirarAcento(ByVal palavra As String) As String
        Dim Resultado As String = ""
        Dim comAcento As String = "áàãâäéèêëíìîïóòõôöúùûüçÁÀÃÂÄÉÈÊËÍÌÎÏÓÒÕÖÔÚÙÛÜÇ&"
        Dim semAcento As String = "aaaaaeeeeiiiiooooouuuucAAAAAEEEEIIIIOOOOOUUUUCE"

        For i As Integer = 0 To palavra.Length - 1
            If comAcento.IndexOf(Convert.ToChar(palavra.Substring(i, 1))) >= 0 Then
                Dim pos As Integer = comAcento.IndexOf(Convert.ToChar(palavra.Substring(i, 1)))
                Resultado &= semAcento.Substring(pos, 1)
            Else
                Resultado &= palavra.Substring(i, 1)
            End If
        Next

        Return Resultado
    End Function

    ''' <summary>
    ''' Maps a two-letter Brazilian state code to its name by exact, case-sensitive comparison, so
    ''' "sp" or " SP" fall into the final branch. Because VB string equality treats Nothing as "",
    ''' both "" and Nothing give "Não Informado ". Any other unknown code gives a prompt text; both
    ''' fallback texts end with a space.
    ''' </summary>
    Public Function retornaEstado(StringUf As String) As String
        Dim Estado As String = ""

        If StringUf = "AM" Then
            Estado = "Amazonas"
        ElseIf StringUf = "AL" Then
            Estado = "Alagoas"
        ElseIf StringUf = "DF" Then
            Estado = "Distrito Federal"
        ElseIf StringUf = "GO" Then
            Estado = "Goiás"
        ElseIf StringUf = "MA" Then
            Estado = "Maranhão"
        ElseIf StringUf = "PA" Then
            Estado = "Pará"
        ElseIf StringUf = "BA" Then
            Estado = "Bahia"
        ElseIf StringUf = "SC" Then
            Estado = "Santa Catarina"
        ElseIf StringUf = "ES" Then
            Estado = "Espírito Santo"
        ElseIf StringUf = "MG" Then
            Estado = "Minas Gerais"
        ElseIf StringUf = "SP" Then
            Estado = "São Paulo"
        ElseIf StringUf = "RJ" Then
            Estado = "Rio de Janeiro"
        ElseIf StringUf = "RR" Then
            Estado = "Roraima"
        ElseIf StringUf = "RO" Then
            Estado = "Rondônia"
        ElseIf StringUf = "TO" Then
            Estado = "Tocantins"
        ElseIf StringUf = "PE" Then
            Estado = "Pernambuco"
        ElseIf StringUf = "PB" Then
            Estado = "Paraíba"
        ElseIf StringUf = "SE" Then
            Estado = "Sergipe"
        ElseIf StringUf = "CE" Then
            Estado = "Ceará"
        ElseIf StringUf = "RN" Then
            Estado = "Rio Grande Norte"
        ElseIf StringUf = "RS" Then
            Estado = "Rio Grande do Sul"
        ElseIf StringUf = "PR" Then
            Estado = "Paraná"
        ElseIf StringUf = "PI" Then
            Estado = "Piauí"
        ElseIf StringUf = "AP" Then
            Estado = "Amapá"
        ElseIf StringUf = "AC" Then
            Estado = "Acre"
        ElseIf StringUf = "MT" Then
            Estado = "Mato Grosso"
        ElseIf StringUf = "MS" Then
            Estado = "Mato Grosso do Sul"
        ElseIf StringUf = "" Then
            Estado = "Não Informado "
        Else
            Estado = "Informe uma UF válida "
        End If
        Return Estado

    End Function

End Module
