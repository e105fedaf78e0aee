Partial Public Class clnParametros
    ''' <summary>
    ''' Loads one row of jalnenex.tbparametros into this object's fields, choosing the row where the
    ''' column named in Campo equals ValorAProcurar. The SQL text is built by concatenation and run
    ''' through clsDados.RetornarDataSet, and NumRegistros receives the row count so callers can
    ''' tell whether anything matched. When a row comes back, only the first one is copied, in
    ''' stages: first a block where any read error is fatal, then a block that tolerates read
    ''' errors, then the derived address text, the logo path and the foto01 to foto04 values. A
    ''' column holding DBNull leaves its field at the earlier value, except for the address parts,
    ''' arquivofoto and the foto fields, which are reset or defaulted here. Any exception that
    ''' reaches the outer handler offers a database update and then ends the application.
    ''' </summary>
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim Tipo As Type
        ' GetType is called on the value itself, so passing Nothing throws a
        ' NullReferenceException here. That happens before the Try, so the exception goes to the
        ' caller and the error dialog below never appears.
        Tipo = ValorAProcurar.GetType
        ' The test compares the runtime type's full name, so only String and Char values are
        ' quoted. Every other type, such as Integer, Decimal or Boolean, takes the unquoted
        ' branch.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' Single quotes inside the value are doubled so the literal stays closed. For example,
            ' Campo "nomerazao" with the value A'B gives "... Where nomerazao='A''B'". The column
            ' name in Campo is inserted exactly as given.
            Sql = "Select * From jalnenex.tbparametros Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "''") & "'"
        Else
            ' Non-text values are appended through Visual Basic's implicit conversion to String.
            ' For example, Campo "idparametro" with the Integer 1 gives "Select * From
            ' jalnenex.tbparametros Where idparametro=1".
            Sql = "Select * From jalnenex.tbparametros Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim RsD As DataSet
        ' A new clsDados is created on every call and is used only for this one query.
        Dim BD As New clsDados
        Try
            ' Any exception raised by RetornarDataSet lands in the outer handler at the end of the
            ' method, which always terminates the application.
            RsD = BD.RetornarDataSet(Sql)

            ' NumRegistros is a member of the class, so callers can still read it after this
            ' method returns. When it is zero, nothing below runs, and every other field keeps
            ' whatever it held before, possibly values from an earlier Buscar call.
            NumRegistros = RsD.Tables(0).Rows.Count

            ' If several rows match, only Rows(0) is read and the rest are ignored. The query has
            ' no Order By, so which row comes first is whatever order the database returns.
            If NumRegistros > 0 Then

                ' These text fields are blanked first because endereco is rebuilt from them
                ' further down. Without the reset, a NULL column would carry text from an earlier
                ' load into the new address. pontoreferencia is not reset and keeps its old value
                ' when NULL.
                endereco = ""
                cep = ""
                bairro = ""
                logradouro = ""
                numero = ""
                complemento = ""
                uf = ""
                municipio = ""

                ' Each column in this first block is read by name under the outer Try only. If a
                ' named column is missing from the result, the DataRow indexer throws and control
                ' jumps to the fatal handler, skipping every later assignment. The DBNull test
                ' only guards against NULL values, and in that case it leaves the field untouched.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("idparametro")) Then
                    idparametro = RsD.Tables(0).Rows(0)("idparametro")
                End If

                ' Each field is assigned from the Object returned by the row indexer, relying on
                ' implicit conversion to the field's type. A value that cannot convert throws and
                ' is handled the same way as a missing column.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("nomerazao")) Then
                    nomerazao = RsD.Tables(0).Rows(0)("nomerazao")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("nomefantasia")) Then
                    nomefantasia = RsD.Tables(0).Rows(0)("nomefantasia")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("cnpj")) Then
                    cnpj = RsD.Tables(0).Rows(0)("cnpj")
                End If

                ' Unlike most fields, these address parts fall back to the empty string set above
                ' when the column is NULL, not to a value from an earlier load.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("logradouro")) Then
                    logradouro = RsD.Tables(0).Rows(0)("logradouro")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("numero")) Then
                    numero = RsD.Tables(0).Rows(0)("numero")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("bairro")) Then
                    bairro = RsD.Tables(0).Rows(0)("bairro")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("complemento")) Then
                    complemento = RsD.Tables(0).Rows(0)("complemento")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("pontoreferencia")) Then
                    pontoreferencia = RsD.Tables(0).Rows(0)("pontoreferencia")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("municipio")) Then
                    municipio = RsD.Tables(0).Rows(0)("municipio")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("cep")) Then
                    cep = RsD.Tables(0).Rows(0)("cep")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("uf")) Then
                    uf = RsD.Tables(0).Rows(0)("uf")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("telefone")) Then
                    telefone = RsD.Tables(0).Rows(0)("telefone")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("celular")) Then
                    celular = RsD.Tables(0).Rows(0)("celular")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("fax")) Then
                    fax = RsD.Tables(0).Rows(0)("fax")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("inscestadual")) Then
                    inscestadual = RsD.Tables(0).Rows(0)("inscestadual")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("inscmunicipal")) Then
                    inscmunicipal = RsD.Tables(0).Rows(0)("inscmunicipal")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("emailprincipal")) Then
                    emailprincipal = RsD.Tables(0).Rows(0)("emailprincipal")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("siteweb")) Then
                    siteweb = RsD.Tables(0).Rows(0)("siteweb")
                End If

                ' versaosistema and versaobanco are copied like any other column; nothing in this
                ' method compares them with each other.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("versaosistema")) Then
                    versaosistema = RsD.Tables(0).Rows(0)("versaosistema")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("versaobanco")) Then
                    versaobanco = RsD.Tables(0).Rows(0)("versaobanco")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("validarcpfcnpj")) Then
                    validarcpfcnpj = RsD.Tables(0).Rows(0)("validarcpfcnpj")
                End If

                ' Nothing here checks the range or format of any loaded value, so each field
                ' receives exactly what its column holds.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("prazovalidadeorcamento")) Then
                    prazovalidadeorcamento = RsD.Tables(0).Rows(0)("prazovalidadeorcamento")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("perfil")) Then
                    perfil = RsD.Tables(0).Rows(0)("perfil")
                End If

                ' These mail columns are still in the fatal block, so a database lacking, for
                ' example, the smtpserver column ends the application instead of skipping that
                ' field.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("smtpserver")) Then
                    smtpserver = RsD.Tables(0).Rows(0)("smtpserver")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("portasmtp")) Then
                    portasmtp = RsD.Tables(0).Rows(0)("portasmtp")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("email")) Then
                    email = RsD.Tables(0).Rows(0)("email")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("usuarioemail")) Then
                    usuarioemail = RsD.Tables(0).Rows(0)("usuarioemail")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("senhaemail")) Then
                    senhaemail = RsD.Tables(0).Rows(0)("senhaemail")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("nomeusuarioemail")) Then
                    nomeusuarioemail = RsD.Tables(0).Rows(0)("nomeusuarioemail")
                End If
                If Not IsDBNull(RsD.Tables(0).Rows(0)("chaveproduto")) Then
                    chaveproduto = RsD.Tables(0).Rows(0)("chaveproduto")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("corfundoformularios")) Then
                    corfundoformularios = RsD.Tables(0).Rows(0)("corfundoformularios")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("corfundoformulariopesquisa")) Then
                    corfundoformulariopesquisa = RsD.Tables(0).Rows(0)("corfundoformulariopesquisa")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("cordestaquecampo")) Then
                    cordestaquecampo = RsD.Tables(0).Rows(0)("cordestaquecampo")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("corpadraocampo")) Then
                    corpadraocampo = RsD.Tables(0).Rows(0)("corpadraocampo")
                End If

                ' qtdws is copied as stored; no limit is applied to it in this method.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("qtdws")) Then
                    qtdws = RsD.Tables(0).Rows(0)("qtdws")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("aberturacaixa")) Then
                    aberturacaixa = RsD.Tables(0).Rows(0)("aberturacaixa")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("usarssl")) Then
                    usarssl = RsD.Tables(0).Rows(0)("usarssl")
                End If

                ' trabsabados, trabdomingos and trabferiados get no conversion beyond the implicit
                ' one to each field's type.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("trabsabados")) Then
                    trabsabados = RsD.Tables(0).Rows(0)("trabsabados")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("trabdomingos")) Then
                    trabdomingos = RsD.Tables(0).Rows(0)("trabdomingos")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("trabferiados")) Then
                    trabferiados = RsD.Tables(0).Rows(0)("trabferiados")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("atualizarcaixa")) Then
                    atualizarcaixa = RsD.Tables(0).Rows(0)("atualizarcaixa")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("eassinatura")) Then
                    eassinatura = RsD.Tables(0).Rows(0)("eassinatura")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("usarcabecalho")) Then
                    usarcabecalho = RsD.Tables(0).Rows(0)("usarcabecalho")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("fichamestreporsecao")) Then
                    fichamestreporsecao = RsD.Tables(0).Rows(0)("fichamestreporsecao")
                End If

                If Not IsDBNull(RsD.Tables(0).Rows(0)("fichamestreresumo")) Then
                    fichamestreresumo = RsD.Tables(0).Rows(0)("fichamestreresumo")
                End If

                ' mostrafotocabecalho is the last column whose absence is fatal. From obrigarcpf
                ' onward, the reads run inside the inner Try.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("mostrafotocabecalho")) Then
                    mostrafotocabecalho = RsD.Tables(0).Rows(0)("mostrafotocabecalho")
                End If

                ' This inner Try makes the remaining columns optional, but it works in strict
                ' order. Reading stops at the first column that throws: fields listed before it
                ' are loaded, and every field after it keeps its previous value. A column appended
                ' at the end of the list therefore cannot prevent any earlier column from loading.
                Try
                    ' obrigarcpf and obrigarendereco come first because the handler below resets
                    ' exactly these two. If the block fails partway, both are forced to False
                    ' whatever was just read.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("obrigarcpf")) Then obrigarcpf = RsD.Tables(0).Rows(0)("obrigarcpf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("obrigarendereco")) Then obrigarendereco = RsD.Tables(0).Rows(0)("obrigarendereco")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("confirmacaoftp")) Then confirmacaoftp = RsD.Tables(0).Rows(0)("confirmacaoftp")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usarfontepadraonomexame")) Then usarfontepadraonomexame = RsD.Tables(0).Rows(0)("usarfontepadraonomexame")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rtrodape")) Then rtrodape = RsD.Tables(0).Rows(0)("rtrodape")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usarprotocolo")) Then usarprotocolo = RsD.Tables(0).Rows(0)("usarprotocolo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usarcabinstituicoes")) Then usarcabinstituicoes = RsD.Tables(0).Rows(0)("usarcabinstituicoes")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("importarprepedidos")) Then importarprepedidos = RsD.Tables(0).Rows(0)("importarprepedidos")
                    ' Single-line Ifs follow the same rule as the block above: a NULL leaves the
                    ' field unchanged, and only a missing column or a failed conversion throws.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idpostocoletapadrao")) Then idpostocoletapadrao = RsD.Tables(0).Rows(0)("idpostocoletapadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("prazovenctoaposentrega")) Then prazovenctoaposentrega = RsD.Tables(0).Rows(0)("prazovenctoaposentrega")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("logaracesso")) Then logaracesso = RsD.Tables(0).Rows(0)("logaracesso")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idcontabil")) Then idcontabil = RsD.Tables(0).Rows(0)("idcontabil")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idetiqueta")) Then idetiqueta = RsD.Tables(0).Rows(0)("idetiqueta")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idconveniopadrao")) Then idconveniopadrao = RsD.Tables(0).Rows(0)("idconveniopadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("msgrodapelaudos")) Then msgrodapelaudos = RsD.Tables(0).Rows(0)("msgrodapelaudos")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("msgrodaperecibopedido")) Then msgrodaperecibopedido = RsD.Tables(0).Rows(0)("msgrodaperecibopedido")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("jurospadrao")) Then jurospadrao = RsD.Tables(0).Rows(0)("jurospadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("multapadrao")) Then multapadrao = RsD.Tables(0).Rows(0)("multapadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("cnes")) Then cnes = RsD.Tables(0).Rows(0)("cnes")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idconselho")) Then idconselho = RsD.Tables(0).Rows(0)("idconselho")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idsus")) Then idsus = RsD.Tables(0).Rows(0)("idsus")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("numeroconselho")) Then numeroconselho = RsD.Tables(0).Rows(0)("numeroconselho")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("ufconselho")) Then ufconselho = RsD.Tables(0).Rows(0)("ufconselho")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idfuncionariort")) Then idfuncionariort = RsD.Tables(0).Rows(0)("idfuncionariort")
                    ' Each line copies one column into the field of the same name. A line's
                    ' position decides which later fields survive if its own column is absent.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("margemesquerda")) Then margemesquerda = RsD.Tables(0).Rows(0)("margemesquerda")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("margemdireita")) Then margemdireita = RsD.Tables(0).Rows(0)("margemdireita")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("margemtopo")) Then margemtopo = RsD.Tables(0).Rows(0)("margemtopo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("margeminferior")) Then margeminferior = RsD.Tables(0).Rows(0)("margeminferior")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("agruparassinaturas")) Then agruparassinaturas = RsD.Tables(0).Rows(0)("agruparassinaturas")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("agruparendereco")) Then agruparendereco = RsD.Tables(0).Rows(0)("agruparendereco")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("etiquetapadrao")) Then etiquetapadrao = RsD.Tables(0).Rows(0)("etiquetapadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("modosimplificado")) Then modosimplificado = RsD.Tables(0).Rows(0)("modosimplificado")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("digitarprimeiroexame")) Then digitarprimeiroexame = RsD.Tables(0).Rows(0)("digitarprimeiroexame")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("imprimirliberacao")) Then imprimirliberacao = RsD.Tables(0).Rows(0)("imprimirliberacao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("imprimircns")) Then imprimircns = RsD.Tables(0).Rows(0)("imprimircns")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("mostrarcod")) Then mostrarcod = RsD.Tables(0).Rows(0)("mostrarcod")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("ordemimpressaoexames")) Then ordemimpressaoexames = RsD.Tables(0).Rows(0)("ordemimpressaoexames")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("saidapadrao")) Then saidapadrao = RsD.Tables(0).Rows(0)("saidapadrao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("larguracupom")) Then larguracupom = RsD.Tables(0).Rows(0)("larguracupom")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("nascimento")) Then nascimento = RsD.Tables(0).Rows(0)("nascimento")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("cnae")) Then cnae = RsD.Tables(0).Rows(0)("cnae")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("driverpdf")) Then driverpdf = RsD.Tables(0).Rows(0)("driverpdf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("horarioentrega")) Then horarioentrega = RsD.Tables(0).Rows(0)("horarioentrega")
                    ' Path, server and account columns like these are copied as stored text;
                    ' nothing here checks that folders exist or that hosts answer.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("pastautilbackup")) Then pastautilbackup = RsD.Tables(0).Rows(0)("pastautilbackup")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("pastaexportacao")) Then pastaexportacao = RsD.Tables(0).Rows(0)("pastaexportacao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("ftpserver")) Then ftpserver = RsD.Tables(0).Rows(0)("ftpserver")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usuarioftp")) Then usuarioftp = RsD.Tables(0).Rows(0)("usuarioftp")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("senhaftp")) Then senhaftp = RsD.Tables(0).Rows(0)("senhaftp")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linkpaginaresultados")) Then linkpaginaresultados = RsD.Tables(0).Rows(0)("linkpaginaresultados")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("impcupom")) Then impcupom = RsD.Tables(0).Rows(0)("impcupom")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("pastaarquivosservidor")) Then pastaarquivosservidor = RsD.Tables(0).Rows(0)("pastaarquivosservidor")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("caminhoraizftp")) Then caminhoraizftp = RsD.Tables(0).Rows(0)("caminhoraizftp")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("nomewebsiteresultados")) Then nomewebsiteresultados = RsD.Tables(0).Rows(0)("nomewebsiteresultados")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("ipserverweb")) Then ipserverweb = RsD.Tables(0).Rows(0)("ipserverweb")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("portabaseweb")) Then portabaseweb = RsD.Tables(0).Rows(0)("portabaseweb")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("userbancoweb")) Then userbancoweb = RsD.Tables(0).Rows(0)("userbancoweb")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("databasenameweb")) Then databasenameweb = RsD.Tables(0).Rows(0)("databasenameweb")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("pswbancoweb")) Then pswbancoweb = RsD.Tables(0).Rows(0)("pswbancoweb")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("validade")) Then validade = RsD.Tables(0).Rows(0)("validade")
                    ' The linha, coluna and rotulo columns are read one by one in the order
                    ' listed, with no check on their relative values.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhalogo")) Then linhalogo = RsD.Tables(0).Rows(0)("linhalogo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunalogo")) Then colunalogo = RsD.Tables(0).Rows(0)("colunalogo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhafantasia")) Then linhafantasia = RsD.Tables(0).Rows(0)("linhafantasia")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunafantasia")) Then colunafantasia = RsD.Tables(0).Rows(0)("colunafantasia")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaendereco")) Then linhaendereco = RsD.Tables(0).Rows(0)("linhaendereco")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaendereco")) Then colunaendereco = RsD.Tables(0).Rows(0)("colunaendereco")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhatelefone")) Then linhatelefone = RsD.Tables(0).Rows(0)("linhatelefone")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunatelefone")) Then colunatelefone = RsD.Tables(0).Rows(0)("colunatelefone")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhart")) Then linhart = RsD.Tables(0).Rows(0)("linhart")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunart")) Then colunart = RsD.Tables(0).Rows(0)("colunart")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linharegistro")) Then linharegistro = RsD.Tables(0).Rows(0)("linharegistro")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaregistro")) Then colunaregistro = RsD.Tables(0).Rows(0)("colunaregistro")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhapaciente")) Then linhapaciente = RsD.Tables(0).Rows(0)("linhapaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunapaciente")) Then colunapaciente = RsD.Tables(0).Rows(0)("colunapaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulopaciente")) Then rotulopaciente = RsD.Tables(0).Rows(0)("rotulopaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("impfantasia")) Then impfantasia = RsD.Tables(0).Rows(0)("impfantasia")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaidade")) Then linhaidade = RsD.Tables(0).Rows(0)("linhaidade")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaidade")) Then colunaidade = RsD.Tables(0).Rows(0)("colunaidade")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotuloidade")) Then rotuloidade = RsD.Tables(0).Rows(0)("rotuloidade")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhacodigo")) Then linhacodigo = RsD.Tables(0).Rows(0)("linhacodigo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunacodigo")) Then colunacodigo = RsD.Tables(0).Rows(0)("colunacodigo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulocodigo")) Then rotulocodigo = RsD.Tables(0).Rows(0)("rotulocodigo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhacpf")) Then linhacpf = RsD.Tables(0).Rows(0)("linhacpf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunacpf")) Then colunacpf = RsD.Tables(0).Rows(0)("colunacpf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulocpf")) Then rotulocpf = RsD.Tables(0).Rows(0)("rotulocpf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhacelular")) Then linhacelular = RsD.Tables(0).Rows(0)("linhacelular")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunacelular")) Then colunacelular = RsD.Tables(0).Rows(0)("colunacelular")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulocelular")) Then rotulocelular = RsD.Tables(0).Rows(0)("rotulocelular")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhamedico")) Then linhamedico = RsD.Tables(0).Rows(0)("linhamedico")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunamedico")) Then colunamedico = RsD.Tables(0).Rows(0)("colunamedico")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulomedico")) Then rotulomedico = RsD.Tables(0).Rows(0)("rotulomedico")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhasexo")) Then linhasexo = RsD.Tables(0).Rows(0)("linhasexo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunasexo")) Then colunasexo = RsD.Tables(0).Rows(0)("colunasexo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulosexo")) Then rotulosexo = RsD.Tables(0).Rows(0)("rotulosexo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhadata")) Then linhadata = RsD.Tables(0).Rows(0)("linhadata")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunadata")) Then colunadata = RsD.Tables(0).Rows(0)("colunadata")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulodata")) Then rotulodata = RsD.Tables(0).Rows(0)("rotulodata")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaprotocolo")) Then linhaprotocolo = RsD.Tables(0).Rows(0)("linhaprotocolo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaprotocolo")) Then colunaprotocolo = RsD.Tables(0).Rows(0)("colunaprotocolo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotuloprotocolo")) Then rotuloprotocolo = RsD.Tables(0).Rows(0)("rotuloprotocolo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaconvenio")) Then linhaconvenio = RsD.Tables(0).Rows(0)("linhaconvenio")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaconvenio")) Then colunaconvenio = RsD.Tables(0).Rows(0)("colunaconvenio")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotuloconvenio")) Then rotuloconvenio = RsD.Tables(0).Rows(0)("rotuloconvenio")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulorg")) Then rotulorg = RsD.Tables(0).Rows(0)("rotulorg")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulolocalizacaopaciente")) Then rotulolocalizacaopaciente = RsD.Tables(0).Rows(0)("rotulolocalizacaopaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulonumeroquarto")) Then rotulonumeroquarto = RsD.Tables(0).Rows(0)("rotulonumeroquarto")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotulomatricula")) Then rotulomatricula = RsD.Tables(0).Rows(0)("rotulomatricula")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontassinatura")) Then tamfontassinatura = RsD.Tables(0).Rows(0)("tamfontassinatura")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontfantasia")) Then tamfontfantasia = RsD.Tables(0).Rows(0)("tamfontfantasia")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontendereco")) Then tamfontendereco = RsD.Tables(0).Rows(0)("tamfontendereco")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfonttelefone")) Then tamfonttelefone = RsD.Tables(0).Rows(0)("tamfonttelefone")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontrt")) Then tamfontrt = RsD.Tables(0).Rows(0)("tamfontrt")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontnumreg")) Then tamfontnumreg = RsD.Tables(0).Rows(0)("tamfontnumreg")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontidentificacao")) Then tamfontidentificacao = RsD.Tables(0).Rows(0)("tamfontidentificacao")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaplano")) Then linhaplano = RsD.Tables(0).Rows(0)("linhaplano")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaplano")) Then colunaplano = RsD.Tables(0).Rows(0)("colunaplano")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("rotuloplano")) Then rotuloplano = RsD.Tables(0).Rows(0)("rotuloplano")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhalogradouro")) Then linhalogradouro = RsD.Tables(0).Rows(0)("linhalogradouro")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunalogradouro")) Then colunalogradouro = RsD.Tables(0).Rows(0)("colunalogradouro")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhabairrocidadeuf")) Then linhabairrocidadeuf = RsD.Tables(0).Rows(0)("linhabairrocidadeuf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunabairrocidadeuf")) Then colunabairrocidadeuf = RsD.Tables(0).Rows(0)("colunabairrocidadeuf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhacep")) Then linhacep = RsD.Tables(0).Rows(0)("linhacep")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunacep")) Then colunacep = RsD.Tables(0).Rows(0)("colunacep")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhapontoref")) Then linhapontoref = RsD.Tables(0).Rows(0)("linhapontoref")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunapontoref")) Then colunapontoref = RsD.Tables(0).Rows(0)("colunapontoref")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhasite")) Then linhasite = RsD.Tables(0).Rows(0)("linhasite")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunasite")) Then colunasite = RsD.Tables(0).Rows(0)("colunasite")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhaemail")) Then linhaemail = RsD.Tables(0).Rows(0)("linhaemail")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunaemail")) Then colunaemail = RsD.Tables(0).Rows(0)("colunaemail")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontsite")) Then tamfontsite = RsD.Tables(0).Rows(0)("tamfontsite")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontlogradouro")) Then tamfontlogradouro = RsD.Tables(0).Rows(0)("tamfontlogradouro")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontbairrocidadeuf")) Then tamfontbairrocidadeuf = RsD.Tables(0).Rows(0)("tamfontbairrocidadeuf")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontcep")) Then tamfontcep = RsD.Tables(0).Rows(0)("tamfontcep")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontpontoref")) Then tamfontpontoref = RsD.Tables(0).Rows(0)("tamfontpontoref")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontemail")) Then tamfontemail = RsD.Tables(0).Rows(0)("tamfontemail")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("espacoaposcab")) Then espacoaposcab = RsD.Tables(0).Rows(0)("espacoaposcab")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("qtdhistorico")) Then qtdhistorico = RsD.Tables(0).Rows(0)("qtdhistorico")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("impnomeabaixologo")) Then impnomeabaixologo = RsD.Tables(0).Rows(0)("impnomeabaixologo")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhacnpj")) Then linhacnpj = RsD.Tables(0).Rows(0)("linhacnpj")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunacnpj")) Then colunacnpj = RsD.Tables(0).Rows(0)("colunacnpj")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linharg")) Then linharg = RsD.Tables(0).Rows(0)("linharg")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunarg")) Then colunarg = RsD.Tables(0).Rows(0)("colunarg")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhalocalizacaopaciente")) Then linhalocalizacaopaciente = RsD.Tables(0).Rows(0)("linhalocalizacaopaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunalocalizacaopaciente")) Then colunalocalizacaopaciente = RsD.Tables(0).Rows(0)("colunalocalizacaopaciente")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhanumeroquarto")) Then linhanumeroquarto = RsD.Tables(0).Rows(0)("linhanumeroquarto")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunanumeroquarto")) Then colunanumeroquarto = RsD.Tables(0).Rows(0)("colunanumeroquarto")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("linhamatricula")) Then linhamatricula = RsD.Tables(0).Rows(0)("linhamatricula")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("colunamatricula")) Then colunamatricula = RsD.Tables(0).Rows(0)("colunamatricula")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("tamfontecnpj")) Then tamfontecnpj = RsD.Tables(0).Rows(0)("tamfontecnpj")
                    ' The sms columns sit late in the list, so they are among the first to be
                    ' skipped when any earlier column in this block is missing.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("smsorcamento")) Then smsorcamento = RsD.Tables(0).Rows(0)("smsorcamento")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("smscobranca")) Then smscobranca = RsD.Tables(0).Rows(0)("smscobranca")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("smsentrega")) Then smsentrega = RsD.Tables(0).Rows(0)("smsentrega")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("smscoleta")) Then smscoleta = RsD.Tables(0).Rows(0)("smscoleta")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("celularempresasms")) Then celularempresasms = RsD.Tables(0).Rows(0)("celularempresasms")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("copiasms")) Then copiasms = RsD.Tables(0).Rows(0)("copiasms")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("paginarconsultapedidos")) Then paginarconsultapedidos = RsD.Tables(0).Rows(0)("paginarconsultapedidos")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("intervalosms")) Then intervalosms = RsD.Tables(0).Rows(0)("intervalosms")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("metodoenviosms")) Then metodoenviosms = RsD.Tables(0).Rows(0)("metodoenviosms")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("chavesms1")) Then chavesms1 = RsD.Tables(0).Rows(0)("chavesms1")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("chavesms2")) Then chavesms2 = RsD.Tables(0).Rows(0)("chavesms2")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("chavesms3")) Then chavesms3 = RsD.Tables(0).Rows(0)("chavesms3")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usuariosms1")) Then usuariosms1 = RsD.Tables(0).Rows(0)("usuariosms1")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usuariosms2")) Then usuariosms2 = RsD.Tables(0).Rows(0)("usuariosms2")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("usuariosms3")) Then usuariosms3 = RsD.Tables(0).Rows(0)("usuariosms3")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("senhausuariosms1")) Then senhausuariosms1 = RsD.Tables(0).Rows(0)("senhausuariosms1")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("senhausuariosms2")) Then senhausuariosms2 = RsD.Tables(0).Rows(0)("senhausuariosms2")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("senhausuariosms3")) Then senhausuariosms3 = RsD.Tables(0).Rows(0)("senhausuariosms3")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("portasms")) Then portasms = RsD.Tables(0).Rows(0)("portasms")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("numerosmsc")) Then numerosmsc = RsD.Tables(0).Rows(0)("numerosmsc")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("enviarsms")) Then enviarsms = RsD.Tables(0).Rows(0)("enviarsms")
                    ' idadepacienteemanos and metodoarmazenamento also keep their prior values if
                    ' their own column, or any earlier one in this block, is absent.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idadepacienteemanos")) Then idadepacienteemanos = RsD.Tables(0).Rows(0)("idadepacienteemanos")
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("metodoarmazenamento")) Then metodoarmazenamento = RsD.Tables(0).Rows(0)("metodoarmazenamento")
                    ' idempresa is the last read in this block, so its absence affects no other
                    ' field.
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("idempresa")) Then idempresa = RsD.Tables(0).Rows(0)("idempresa")
                Catch ex As Exception
                    ' Only these two fields are reset on failure. Every other field in the block
                    ' keeps either the value just read or its value from before the call. The
                    ' exception is discarded here without any message.
                    obrigarcpf = False
                    obrigarendereco = False
                End Try

                ' arquivofoto is cleared on every load that finds a row, so a row with a NULL logo
                ' yields an empty path rather than a stale one.
                arquivofoto = ""

                ' This line uses the fields reset at the top, so NULL parts show up as empty
                ' segments. Only logradouro is trimmed. For example, logradouro " Rua A ", numero
                ' "10", bairro "Centro", municipio "Cidade", uf "UF" and an empty complemento give
                ' "Rua A nº 10 - Centro - Cidade/UF".
                endereco = logradouro.Trim & " nº " & numero & " - "
                ' With complemento "Sala 2" and the same other values, the result is "Rua A nº 10
                ' - Sala 2 Centro - Cidade/UF". The complement is followed by a single space, not
                ' by a dash separator.
                If complemento <> "" Then endereco = endereco & complemento & " "
                ' municipio and uf are joined by a slash with no spaces, so an empty uf leaves the
                ' text ending in "/".
                endereco = endereco & bairro & " - " & municipio & "/" & uf

                ' Only whether the logo value is NULL is tested; its contents are neither read nor
                ' written to disk here. This read sits outside both inner handlers, so a missing
                ' logo column goes to the fatal handler.
                If Not IsDBNull(RsD.Tables(0).Rows(0)("logo")) Then
                    ' The path is vPathImagens, then "\imglogo", then the row's idparametro, then
                    ' ".jpg". For idparametro 1 it ends in "\imglogo1.jpg". The id is read again
                    ' from the row rather than from the field, and the path is built whether or
                    ' not the file exists.
                    arquivofoto = vPathImagens & "\imglogo" & RsD.Tables(0).Rows(0)("idparametro") & ".jpg"
                End If

                ' The four foto columns get their own handler, so a missing one shows a warning
                ' but the load carries on. Foto fields read before the failing column keep the
                ' values just set.
                Try
                    If Not IsDBNull(RsD.Tables(0).Rows(0)("foto01")) Then
                        foto01 = RsD.Tables(0).Rows(0)("foto01")
                    Else
                        ' Unlike the columns above, a NULL here sets the field to 0 instead of
                        ' leaving its old value.
                        foto01 = 0
                    End If

                    If Not IsDBNull(RsD.Tables(0).Rows(0)("foto02")) Then
                        foto02 = RsD.Tables(0).Rows(0)("foto02")
                    Else
                        foto02 = 0
                    End If

                    If Not IsDBNull(RsD.Tables(0).Rows(0)("foto03")) Then
                        foto03 = RsD.Tables(0).Rows(0)("foto03")
                    Else
                        foto03 = 0
                    End If

                    If Not IsDBNull(RsD.Tables(0).Rows(0)("foto04")) Then
                        foto04 = RsD.Tables(0).Rows(0)("foto04")
                    Else
                        foto04 = 0
                    End If

                Catch ex As Exception
                    ' After this warning, execution continues normally. Foto fields after the
                    ' failing column keep their previous values.
                    MsgBox("Erro na carga das imagens de fundo", MsgBoxStyle.Exclamation, "Buscar dados")
                End Try

            End If

        Catch ex As Exception
            ' This handler is reached by any exception from the query, from the first block of
            ' columns or from the logo test. The dialog shows ex.Message. Answering Yes runs
            ' AtualizaVersaoBanco and then ends; answering No ends immediately. Either way, the
            ' caller never regains control.
            If MsgBox("Erro crítico carregando dados básicos/parâmetros de acesso ao sistema. Deseja tentar novamente?" & Chr(13) & _
" O sistema fará uma manutenção e fechará. Se o problema persistir: " & Chr(13) & " Avise (suporte@exemplo.example)" & Chr(13) & "O erro foi: " & Chr(13) & ex.Message, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Buscar Parâmetros") = MsgBoxResult.Yes Then
                ' AtualizaVersaoBanco runs before End, so anything it does finishes before the
                ' process stops. Its outcome is not checked.
                AtualizaVersaoBanco()

                End
            End If
            End
        End Try


    End Sub

End Class
