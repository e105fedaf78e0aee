Partial Public Class clnParametrosWeb
    ''' <summary>
    ''' Loads the tbparametros row(s) where Campo equals ValorAProcurar into this object's members.
    ''' Only the first returned row is read, so if Campo is not unique the other rows are ignored.
    ''' When nothing matches, only NumRegistros changes and every other member keeps its previous
    ''' value.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        ' Não havera favorito nem multiempresa

        Dim StrBusca As String

        ' GetType on a Nothing ValorAProcurar throws here, before the Try. The caller then gets
        ' the exception instead of the error dialog, so a value must always be passed.
        Dim vtipoVariavel As System.Type = ValorAProcurar.GetType

        ' String and Char values are quoted and have each single quote doubled, so O'Hara becomes
        ' 'O''Hara'. Campo goes into the SQL exactly as passed, so it must be a tbparametros
        ' column name.
        If vtipoVariavel.ToString = "System.String" Or vtipoVariavel.ToString = "System.Char" Then
            ' The branch is picked by comparing the runtime type's full name, so only values whose
            ' type is exactly System.String or System.Char get quotes. A Char such as "A"c becomes
            ' the one-letter string 'A' through CStr. The table is prefixed with vNomeEsquemaWeb
            ' as it stands when the method runs, so the same Campo and value can read a different
            ' schema if that value changes between calls.
            StrBusca = "Select * From " & vNomeEsquemaWeb & ".tbparametros Where " & Campo & "='" & CStr(ValorAProcurar).Replace("'", "''") & "'"
        Else
            ' Any other type is concatenated unquoted through its string conversion. For example,
            ' Campo "idparametro" with the Integer 5 gives "... Where idparametro=5".
            StrBusca = "Select * From " & vNomeEsquemaWeb & ".tbparametros Where " & Campo & "=" & ValorAProcurar & ""
        End If

        ' Declared outside the Try but first assigned inside it, and only read after that
        ' assignment succeeds. Every read below goes through Tables(0). If RetornarDataSet hands
        ' back a DataSet with no table, that index throws, and the outer Catch ends the program
        ' just as it does for a failed query.
        Dim RsParametros As DataSet
        ' A new clsDados is made on every call. It is created before the Try, so an exception from
        ' its constructor goes straight to the caller instead of reaching the error dialog below.
        Dim ClasseDados As New clsDados
        Try
            ' A failing query jumps to the outer Catch, which ends the program. It does not return
            ' to the caller.
            RsParametros = ClasseDados.RetornarDataSet(StrBusca)

            ' NumRegistros is set even when it is zero, so callers can test it to tell "not found"
            ' apart from a loaded row.
            NumRegistros = RsParametros.Tables(0).Rows.Count

            ' With zero rows, nothing below runs and the members stay as they were, including
            ' endereco and arquivofoto.
            If NumRegistros > 0 Then
                ' The address parts are cleared before the copy so that a NULL column in this row
                ' cannot carry a value from an earlier load into the composed endereco. The
                ' members copied below are not cleared: a NULL column leaves whatever the member
                ' already held.
                endereco = ""
                ' cep is cleared with the address parts even though the composed endereco below
                ' does not use it. So a NULL cep in this row leaves cep empty instead of holding
                ' the value from an earlier load.
                cep = ""
                ' A NULL bairro stays as the empty string, so the composed address keeps both
                ' separators around it. For example, "Rua A nº 10 -  - Natal/RN".
                bairro = ""
                ' Clearing logradouro also means it holds a string when logradouro.Trim runs
                ' below. The copy further down only overwrites it with a non-NULL column value.
                logradouro = ""
                ' With a NULL numero the address still gets the "nº" marker. For example, "Rua A
                ' nº  - Centro - Natal/RN".
                numero = ""
                ' Clearing complemento makes the complemento <> "" test below false for a NULL
                ' column. Nothing extra is then inserted between the number and the bairro.
                complemento = ""
                ' A NULL uf leaves the trailing slash in place. For example, "... - Natal/".
                uf = ""
                ' A NULL municipio gives "... - Centro - /RN", with the slash kept before the uf.
                municipio = ""
                ' Each column is copied only when it is not DBNull, and the Object is implicitly
                ' converted to the member's type. Reading a column the result set does not
                ' contain, or a value that will not convert, throws. That lands in the outer Catch
                ' and ends the program, so every name listed here must exist in tbparametros.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idparametro")) Then idparametro = RsParametros.Tables(0).Rows(0)("idparametro")
                ' Each line reads the row again by column name. The order of these lines therefore
                ' fixes which members already hold this row's values when a later read throws and
                ' control jumps to the outer Catch.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("nomerazao")) Then nomerazao = RsParametros.Tables(0).Rows(0)("nomerazao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("nomefantasia")) Then nomefantasia = RsParametros.Tables(0).Rows(0)("nomefantasia")
                ' cnpj is copied as stored. validarcpfcnpj is loaded further down but is not
                ' consulted anywhere in this method.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("cnpj")) Then cnpj = RsParametros.Tables(0).Rows(0)("cnpj")
                ' logradouro is stored here exactly as the column holds it, untrimmed. Only the
                ' copy used inside endereco is trimmed, so the member and the start of endereco
                ' can differ by surrounding spaces.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("logradouro")) Then logradouro = RsParametros.Tables(0).Rows(0)("logradouro")
                ' numero goes into endereco as it stands, with no trimming. Spaces stored in the
                ' column therefore show up next to "nº".
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("numero")) Then numero = RsParametros.Tables(0).Rows(0)("numero")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("bairro")) Then bairro = RsParametros.Tables(0).Rows(0)("bairro")
                ' The test below only checks for the empty string. A complemento made only of
                ' blanks, such as "  ", still counts as present and is inserted followed by
                ' another space.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("complemento")) Then complemento = RsParametros.Tables(0).Rows(0)("complemento")
                ' pontoreferencia is not among the parts cleared above and is not used in
                ' endereco. A NULL here keeps the reference from any previous load.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("pontoreferencia")) Then pontoreferencia = RsParametros.Tables(0).Rows(0)("pontoreferencia")
                ' municipio and uf end up after the last " - " in endereco, joined by a slash with
                ' no spaces.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("municipio")) Then municipio = RsParametros.Tables(0).Rows(0)("municipio")
                ' cep is loaded after being cleared above but plays no part in the composed
                ' endereco. Callers that need the postal code must read this member.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("cep")) Then cep = RsParametros.Tables(0).Rows(0)("cep")
                ' uf is used as stored, so a lower-case value such as "rn" appears in endereco as
                ' "Natal/rn".
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("uf")) Then uf = RsParametros.Tables(0).Rows(0)("uf")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("telefone")) Then telefone = RsParametros.Tables(0).Rows(0)("telefone")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("celular")) Then celular = RsParametros.Tables(0).Rows(0)("celular")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("fax")) Then fax = RsParametros.Tables(0).Rows(0)("fax")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("inscestadual")) Then inscestadual = RsParametros.Tables(0).Rows(0)("inscestadual")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("inscmunicipal")) Then inscmunicipal = RsParametros.Tables(0).Rows(0)("inscmunicipal")
                ' emailprincipal and the email column loaded further down are separate columns and
                ' separate members. This method does not copy one into the other when one is NULL.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("emailprincipal")) Then emailprincipal = RsParametros.Tables(0).Rows(0)("emailprincipal")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("siteweb")) Then siteweb = RsParametros.Tables(0).Rows(0)("siteweb")
                ' versaosistema and versaobanco are only copied. This method does not compare them
                ' with each other or with anything else.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("versaosistema")) Then versaosistema = RsParametros.Tables(0).Rows(0)("versaosistema")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("versaobanco")) Then versaobanco = RsParametros.Tables(0).Rows(0)("versaobanco")
                ' If the member is declared as Boolean, the implicit conversion maps a numeric
                ' value of 0 to False and any other number to True. Text that is neither a number
                ' nor True or False throws, and the outer Catch ends the program.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("validarcpfcnpj")) Then validarcpfcnpj = RsParametros.Tables(0).Rows(0)("validarcpfcnpj")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("prazovalidadeorcamento")) Then prazovalidadeorcamento = RsParametros.Tables(0).Rows(0)("prazovalidadeorcamento")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("perfil")) Then perfil = RsParametros.Tables(0).Rows(0)("perfil")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("smtpserver")) Then smtpserver = RsParametros.Tables(0).Rows(0)("smtpserver")
                ' If portasmtp is a numeric member, a text column such as "587" converts. Text
                ' that is not a number throws here and ends the program through the outer Catch,
                ' rather than just leaving the port unset.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("portasmtp")) Then portasmtp = RsParametros.Tables(0).Rows(0)("portasmtp")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("email")) Then email = RsParametros.Tables(0).Rows(0)("email")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usuarioemail")) Then usuarioemail = RsParametros.Tables(0).Rows(0)("usuarioemail")
                ' The stored value is copied exactly as the column holds it. This method applies
                ' no decoding or other transformation to it.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("senhaemail")) Then senhaemail = RsParametros.Tables(0).Rows(0)("senhaemail")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("nomeusuarioemail")) Then nomeusuarioemail = RsParametros.Tables(0).Rows(0)("nomeusuarioemail")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("chaveproduto")) Then chaveproduto = RsParametros.Tables(0).Rows(0)("chaveproduto")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("corfundoformularios")) Then corfundoformularios = RsParametros.Tables(0).Rows(0)("corfundoformularios")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("corfundoformulariopesquisa")) Then corfundoformulariopesquisa = RsParametros.Tables(0).Rows(0)("corfundoformulariopesquisa")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("cordestaquecampo")) Then cordestaquecampo = RsParametros.Tables(0).Rows(0)("cordestaquecampo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("corpadraocampo")) Then corpadraocampo = RsParametros.Tables(0).Rows(0)("corpadraocampo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("qtdws")) Then qtdws = RsParametros.Tables(0).Rows(0)("qtdws")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("aberturacaixa")) Then aberturacaixa = RsParametros.Tables(0).Rows(0)("aberturacaixa")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usarssl")) Then usarssl = RsParametros.Tables(0).Rows(0)("usarssl")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("trabsabados")) Then trabsabados = RsParametros.Tables(0).Rows(0)("trabsabados")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("trabdomingos")) Then trabdomingos = RsParametros.Tables(0).Rows(0)("trabdomingos")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("trabferiados")) Then trabferiados = RsParametros.Tables(0).Rows(0)("trabferiados")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("atualizarcaixa")) Then atualizarcaixa = RsParametros.Tables(0).Rows(0)("atualizarcaixa")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("eassinatura")) Then eassinatura = RsParametros.Tables(0).Rows(0)("eassinatura")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usarcabecalho")) Then usarcabecalho = RsParametros.Tables(0).Rows(0)("usarcabecalho")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("fichamestreporsecao")) Then fichamestreporsecao = RsParametros.Tables(0).Rows(0)("fichamestreporsecao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("fichamestreresumo")) Then fichamestreresumo = RsParametros.Tables(0).Rows(0)("fichamestreresumo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("mostrafotocabecalho")) Then mostrafotocabecalho = RsParametros.Tables(0).Rows(0)("mostrafotocabecalho")
                ' An id column holding 0 is not NULL, so it is copied like any other number. Only
                ' a NULL leaves the member untouched.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idpostocoletapadrao")) Then idpostocoletapadrao = RsParametros.Tables(0).Rows(0)("idpostocoletapadrao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("prazovenctoaposentrega")) Then prazovenctoaposentrega = RsParametros.Tables(0).Rows(0)("prazovenctoaposentrega")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("logaracesso")) Then logaracesso = RsParametros.Tables(0).Rows(0)("logaracesso")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idcontabil")) Then idcontabil = RsParametros.Tables(0).Rows(0)("idcontabil")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idetiqueta")) Then idetiqueta = RsParametros.Tables(0).Rows(0)("idetiqueta")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idconveniopadrao")) Then idconveniopadrao = RsParametros.Tables(0).Rows(0)("idconveniopadrao")
                ' This text is copied whole, with no trimming, so spaces or line breaks stored in
                ' the column are kept in the member.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("msgrodapelaudos")) Then msgrodapelaudos = RsParametros.Tables(0).Rows(0)("msgrodapelaudos")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("msgrodaperecibopedido")) Then msgrodaperecibopedido = RsParametros.Tables(0).Rows(0)("msgrodaperecibopedido")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("jurospadrao")) Then jurospadrao = RsParametros.Tables(0).Rows(0)("jurospadrao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("multapadrao")) Then multapadrao = RsParametros.Tables(0).Rows(0)("multapadrao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("cnes")) Then cnes = RsParametros.Tables(0).Rows(0)("cnes")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idconselho")) Then idconselho = RsParametros.Tables(0).Rows(0)("idconselho")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idsus")) Then idsus = RsParametros.Tables(0).Rows(0)("idsus")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("numeroconselho")) Then numeroconselho = RsParametros.Tables(0).Rows(0)("numeroconselho")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("ufconselho")) Then ufconselho = RsParametros.Tables(0).Rows(0)("ufconselho")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idfuncionariort")) Then idfuncionariort = RsParametros.Tables(0).Rows(0)("idfuncionariort")
                ' The four margins are read one by one. A NULL in any of them leaves that margin
                ' at its previous value while the others take this row's values.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("margemesquerda")) Then margemesquerda = RsParametros.Tables(0).Rows(0)("margemesquerda")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("margemdireita")) Then margemdireita = RsParametros.Tables(0).Rows(0)("margemdireita")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("margemtopo")) Then margemtopo = RsParametros.Tables(0).Rows(0)("margemtopo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("margeminferior")) Then margeminferior = RsParametros.Tables(0).Rows(0)("margeminferior")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("agruparassinaturas")) Then agruparassinaturas = RsParametros.Tables(0).Rows(0)("agruparassinaturas")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("agruparendereco")) Then agruparendereco = RsParametros.Tables(0).Rows(0)("agruparendereco")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("etiquetapadrao")) Then etiquetapadrao = RsParametros.Tables(0).Rows(0)("etiquetapadrao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("modosimplificado")) Then modosimplificado = RsParametros.Tables(0).Rows(0)("modosimplificado")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("digitarprimeiroexame")) Then digitarprimeiroexame = RsParametros.Tables(0).Rows(0)("digitarprimeiroexame")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("imprimirliberacao")) Then imprimirliberacao = RsParametros.Tables(0).Rows(0)("imprimirliberacao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("mostrarcod")) Then mostrarcod = RsParametros.Tables(0).Rows(0)("mostrarcod")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("ordemimpressaoexames")) Then ordemimpressaoexames = RsParametros.Tables(0).Rows(0)("ordemimpressaoexames")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("saidapadrao")) Then saidapadrao = RsParametros.Tables(0).Rows(0)("saidapadrao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("larguracupom")) Then larguracupom = RsParametros.Tables(0).Rows(0)("larguracupom")
                ' If nascimento is a Date member, a date column value is assigned directly. A text
                ' value converts only if it parses under the current culture's date rules;
                ' otherwise it throws into the outer Catch.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("nascimento")) Then nascimento = RsParametros.Tables(0).Rows(0)("nascimento")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("cnae")) Then cnae = RsParametros.Tables(0).Rows(0)("cnae")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("driverpdf")) Then driverpdf = RsParametros.Tables(0).Rows(0)("driverpdf")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("horarioentrega")) Then horarioentrega = RsParametros.Tables(0).Rows(0)("horarioentrega")
                ' Folder paths are stored as given. Unlike arquivofoto below, nothing here joins
                ' them with another path or checks that they exist.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("pastautilbackup")) Then pastautilbackup = RsParametros.Tables(0).Rows(0)("pastautilbackup")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("pastaexportacao")) Then pastaexportacao = RsParametros.Tables(0).Rows(0)("pastaexportacao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("ftpserver")) Then ftpserver = RsParametros.Tables(0).Rows(0)("ftpserver")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usuarioftp")) Then usuarioftp = RsParametros.Tables(0).Rows(0)("usuarioftp")
                ' Like senhaemail, this value is copied unchanged.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("senhaftp")) Then senhaftp = RsParametros.Tables(0).Rows(0)("senhaftp")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linkpaginaresultados")) Then linkpaginaresultados = RsParametros.Tables(0).Rows(0)("linkpaginaresultados")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("impcupom")) Then impcupom = RsParametros.Tables(0).Rows(0)("impcupom")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("pastaarquivosservidor")) Then pastaarquivosservidor = RsParametros.Tables(0).Rows(0)("pastaarquivosservidor")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("caminhoraizftp")) Then caminhoraizftp = RsParametros.Tables(0).Rows(0)("caminhoraizftp")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("nomewebsiteresultados")) Then nomewebsiteresultados = RsParametros.Tables(0).Rows(0)("nomewebsiteresultados")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("ipserverweb")) Then ipserverweb = RsParametros.Tables(0).Rows(0)("ipserverweb")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("portabaseweb")) Then portabaseweb = RsParametros.Tables(0).Rows(0)("portabaseweb")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("userbancoweb")) Then userbancoweb = RsParametros.Tables(0).Rows(0)("userbancoweb")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("databasenameweb")) Then databasenameweb = RsParametros.Tables(0).Rows(0)("databasenameweb")
                ' Like the other stored passwords, this value is copied unchanged.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("pswbancoweb")) Then pswbancoweb = RsParametros.Tables(0).Rows(0)("pswbancoweb")
                ' validade is only copied. This method does not compare it with the current date.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("validade")) Then validade = RsParametros.Tables(0).Rows(0)("validade")
                ' Each linha and coluna value is read from its own column and copied separately. A
                ' NULL in only one half of a pair such as linhalogo/colunalogo leaves that half
                ' from an earlier load while the other half is new.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhalogo")) Then linhalogo = RsParametros.Tables(0).Rows(0)("linhalogo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunalogo")) Then colunalogo = RsParametros.Tables(0).Rows(0)("colunalogo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhafantasia")) Then linhafantasia = RsParametros.Tables(0).Rows(0)("linhafantasia")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunafantasia")) Then colunafantasia = RsParametros.Tables(0).Rows(0)("colunafantasia")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhaendereco")) Then linhaendereco = RsParametros.Tables(0).Rows(0)("linhaendereco")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaendereco")) Then colunaendereco = RsParametros.Tables(0).Rows(0)("colunaendereco")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhatelefone")) Then linhatelefone = RsParametros.Tables(0).Rows(0)("linhatelefone")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunatelefone")) Then colunatelefone = RsParametros.Tables(0).Rows(0)("colunatelefone")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhart")) Then linhart = RsParametros.Tables(0).Rows(0)("linhart")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunart")) Then colunart = RsParametros.Tables(0).Rows(0)("colunart")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linharegistro")) Then linharegistro = RsParametros.Tables(0).Rows(0)("linharegistro")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaregistro")) Then colunaregistro = RsParametros.Tables(0).Rows(0)("colunaregistro")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhapaciente")) Then linhapaciente = RsParametros.Tables(0).Rows(0)("linhapaciente")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunapaciente")) Then colunapaciente = RsParametros.Tables(0).Rows(0)("colunapaciente")
                ' The rotulo columns are copied on their own lines, independent of the linha and
                ' coluna for the same item. A label can therefore load while its position keeps an
                ' older value.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulopaciente")) Then rotulopaciente = RsParametros.Tables(0).Rows(0)("rotulopaciente")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("impfantasia")) Then impfantasia = RsParametros.Tables(0).Rows(0)("impfantasia")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhaidade")) Then linhaidade = RsParametros.Tables(0).Rows(0)("linhaidade")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaidade")) Then colunaidade = RsParametros.Tables(0).Rows(0)("colunaidade")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotuloidade")) Then rotuloidade = RsParametros.Tables(0).Rows(0)("rotuloidade")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhacodigo")) Then linhacodigo = RsParametros.Tables(0).Rows(0)("linhacodigo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunacodigo")) Then colunacodigo = RsParametros.Tables(0).Rows(0)("colunacodigo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulocodigo")) Then rotulocodigo = RsParametros.Tables(0).Rows(0)("rotulocodigo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhamedico")) Then linhamedico = RsParametros.Tables(0).Rows(0)("linhamedico")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunamedico")) Then colunamedico = RsParametros.Tables(0).Rows(0)("colunamedico")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulomedico")) Then rotulomedico = RsParametros.Tables(0).Rows(0)("rotulomedico")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhasexo")) Then linhasexo = RsParametros.Tables(0).Rows(0)("linhasexo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunasexo")) Then colunasexo = RsParametros.Tables(0).Rows(0)("colunasexo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulosexo")) Then rotulosexo = RsParametros.Tables(0).Rows(0)("rotulosexo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhadata")) Then linhadata = RsParametros.Tables(0).Rows(0)("linhadata")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunadata")) Then colunadata = RsParametros.Tables(0).Rows(0)("colunadata")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulodata")) Then rotulodata = RsParametros.Tables(0).Rows(0)("rotulodata")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhaconvenio")) Then linhaconvenio = RsParametros.Tables(0).Rows(0)("linhaconvenio")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaconvenio")) Then colunaconvenio = RsParametros.Tables(0).Rows(0)("colunaconvenio")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotuloconvenio")) Then rotuloconvenio = RsParametros.Tables(0).Rows(0)("rotuloconvenio")
                ' rotulorg and rotulomatricula are read here, while linharg, colunarg,
                ' linhamatricula and colunamatricula are read much further down. If a column
                ' between them throws, the labels are already new but the positions are still old.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulorg")) Then rotulorg = RsParametros.Tables(0).Rows(0)("rotulorg")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotulomatricula")) Then rotulomatricula = RsParametros.Tables(0).Rows(0)("rotulomatricula")
                ' The font sizes are read in two batches, this one and another after the site and
                ' e-mail positions. A failure between the batches leaves the first batch new and
                ' the second old.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontassinatura")) Then tamfontassinatura = RsParametros.Tables(0).Rows(0)("tamfontassinatura")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontfantasia")) Then tamfontfantasia = RsParametros.Tables(0).Rows(0)("tamfontfantasia")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontendereco")) Then tamfontendereco = RsParametros.Tables(0).Rows(0)("tamfontendereco")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfonttelefone")) Then tamfonttelefone = RsParametros.Tables(0).Rows(0)("tamfonttelefone")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontrt")) Then tamfontrt = RsParametros.Tables(0).Rows(0)("tamfontrt")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontnumreg")) Then tamfontnumreg = RsParametros.Tables(0).Rows(0)("tamfontnumreg")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontidentificacao")) Then tamfontidentificacao = RsParametros.Tables(0).Rows(0)("tamfontidentificacao")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhaplano")) Then linhaplano = RsParametros.Tables(0).Rows(0)("linhaplano")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaplano")) Then colunaplano = RsParametros.Tables(0).Rows(0)("colunaplano")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("rotuloplano")) Then rotuloplano = RsParametros.Tables(0).Rows(0)("rotuloplano")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhalogradouro")) Then linhalogradouro = RsParametros.Tables(0).Rows(0)("linhalogradouro")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunalogradouro")) Then colunalogradouro = RsParametros.Tables(0).Rows(0)("colunalogradouro")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhabairrocidadeuf")) Then linhabairrocidadeuf = RsParametros.Tables(0).Rows(0)("linhabairrocidadeuf")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunabairrocidadeuf")) Then colunabairrocidadeuf = RsParametros.Tables(0).Rows(0)("colunabairrocidadeuf")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhacep")) Then linhacep = RsParametros.Tables(0).Rows(0)("linhacep")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunacep")) Then colunacep = RsParametros.Tables(0).Rows(0)("colunacep")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhapontoref")) Then linhapontoref = RsParametros.Tables(0).Rows(0)("linhapontoref")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunapontoref")) Then colunapontoref = RsParametros.Tables(0).Rows(0)("colunapontoref")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhasite")) Then linhasite = RsParametros.Tables(0).Rows(0)("linhasite")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunasite")) Then colunasite = RsParametros.Tables(0).Rows(0)("colunasite")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhaemail")) Then linhaemail = RsParametros.Tables(0).Rows(0)("linhaemail")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunaemail")) Then colunaemail = RsParametros.Tables(0).Rows(0)("colunaemail")
                ' This is the second batch of font sizes. A NULL in any of them keeps that size
                ' from an earlier load.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontsite")) Then tamfontsite = RsParametros.Tables(0).Rows(0)("tamfontsite")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontlogradouro")) Then tamfontlogradouro = RsParametros.Tables(0).Rows(0)("tamfontlogradouro")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontbairrocidadeuf")) Then tamfontbairrocidadeuf = RsParametros.Tables(0).Rows(0)("tamfontbairrocidadeuf")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontcep")) Then tamfontcep = RsParametros.Tables(0).Rows(0)("tamfontcep")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontpontoref")) Then tamfontpontoref = RsParametros.Tables(0).Rows(0)("tamfontpontoref")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontemail")) Then tamfontemail = RsParametros.Tables(0).Rows(0)("tamfontemail")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("espacoaposcab")) Then espacoaposcab = RsParametros.Tables(0).Rows(0)("espacoaposcab")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("qtdhistorico")) Then qtdhistorico = RsParametros.Tables(0).Rows(0)("qtdhistorico")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("impnomeabaixologo")) Then impnomeabaixologo = RsParametros.Tables(0).Rows(0)("impnomeabaixologo")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhacnpj")) Then linhacnpj = RsParametros.Tables(0).Rows(0)("linhacnpj")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunacnpj")) Then colunacnpj = RsParametros.Tables(0).Rows(0)("colunacnpj")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linharg")) Then linharg = RsParametros.Tables(0).Rows(0)("linharg")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunarg")) Then colunarg = RsParametros.Tables(0).Rows(0)("colunarg")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("linhamatricula")) Then linhamatricula = RsParametros.Tables(0).Rows(0)("linhamatricula")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("colunamatricula")) Then colunamatricula = RsParametros.Tables(0).Rows(0)("colunamatricula")
                ' The column read here is tamfontecnpj, with an e after tamfont, unlike the
                ' neighbouring tamfont columns. A search for tamfontcnpj will not find this line.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("tamfontecnpj")) Then tamfontecnpj = RsParametros.Tables(0).Rows(0)("tamfontecnpj")
                ' The sms settings from here on are only stored. This method loads them whether or
                ' not enviarsms, read further down, is set.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("smsorcamento")) Then smsorcamento = RsParametros.Tables(0).Rows(0)("smsorcamento")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("smscobranca")) Then smscobranca = RsParametros.Tables(0).Rows(0)("smscobranca")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("smsentrega")) Then smsentrega = RsParametros.Tables(0).Rows(0)("smsentrega")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("smscoleta")) Then smscoleta = RsParametros.Tables(0).Rows(0)("smscoleta")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("celularempresasms")) Then celularempresasms = RsParametros.Tables(0).Rows(0)("celularempresasms")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("copiasms")) Then copiasms = RsParametros.Tables(0).Rows(0)("copiasms")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("paginarconsultapedidos")) Then paginarconsultapedidos = RsParametros.Tables(0).Rows(0)("paginarconsultapedidos")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("intervalosms")) Then intervalosms = RsParametros.Tables(0).Rows(0)("intervalosms")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("metodoenviosms")) Then metodoenviosms = RsParametros.Tables(0).Rows(0)("metodoenviosms")
                ' The three numbered sets are read grouped by field rather than by set. For
                ' example, a failure reading usuariosms2 leaves chavesms1 to chavesms3 and
                ' usuariosms1 new, but usuariosms2, usuariosms3 and every senhausuariosms member
                ' old.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("chavesms1")) Then chavesms1 = RsParametros.Tables(0).Rows(0)("chavesms1")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("chavesms2")) Then chavesms2 = RsParametros.Tables(0).Rows(0)("chavesms2")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("chavesms3")) Then chavesms3 = RsParametros.Tables(0).Rows(0)("chavesms3")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usuariosms1")) Then usuariosms1 = RsParametros.Tables(0).Rows(0)("usuariosms1")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usuariosms2")) Then usuariosms2 = RsParametros.Tables(0).Rows(0)("usuariosms2")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("usuariosms3")) Then usuariosms3 = RsParametros.Tables(0).Rows(0)("usuariosms3")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("senhausuariosms1")) Then senhausuariosms1 = RsParametros.Tables(0).Rows(0)("senhausuariosms1")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("senhausuariosms2")) Then senhausuariosms2 = RsParametros.Tables(0).Rows(0)("senhausuariosms2")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("senhausuariosms3")) Then senhausuariosms3 = RsParametros.Tables(0).Rows(0)("senhausuariosms3")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("portasms")) Then portasms = RsParametros.Tables(0).Rows(0)("portasms")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("numerosmsc")) Then numerosmsc = RsParametros.Tables(0).Rows(0)("numerosmsc")
                ' enviarsms is read after the other sms settings. If any of those reads throws,
                ' enviarsms still holds its earlier value.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("enviarsms")) Then enviarsms = RsParametros.Tables(0).Rows(0)("enviarsms")
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("idadepacienteemanos")) Then idadepacienteemanos = RsParametros.Tables(0).Rows(0)("idadepacienteemanos")
                ' This is the last of the plain copies. If any read above throws, control leaves
                ' before endereco is composed and before arquivofoto is reset, so endereco stays
                ' "" from the start of this block while arquivofoto keeps the previous path.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("metodoarmazenamento")) Then metodoarmazenamento = RsParametros.Tables(0).Rows(0)("metodoarmazenamento")
                ' Cleared first so a row with a NULL logo ends with an empty path instead of the
                ' previous load's path.
                arquivofoto = ""
                ' Only logradouro is trimmed. For example, logradouro "Rua A ", numero "10",
                ' complemento "", bairro "Centro", municipio "Natal", uf "RN" gives "Rua A nº 10 -
                ' Centro - Natal/RN".
                endereco = logradouro.Trim & " nº " & numero & " - "
                ' A non-empty complemento goes between the number and the bairro, followed by a
                ' space. For example, "Sala 2" gives "Rua A nº 10 - Sala 2 Centro - Natal/RN".
                If complemento <> "" Then endereco = endereco & complemento & " "
                ' If every part is empty, endereco still comes out as the literal separators, so
                ' callers cannot test it for "" to detect a missing address.
                endereco = endereco & bairro & " - " & municipio & "/" & uf
                ' Only a file path is built here. It comes from the idparametro column of the row,
                ' not from the member. For example, idparametro 3 gives vPathImagens &
                ' "\imglogo3.jpg". Nothing in this method reads or writes the logo bytes, and
                ' nothing checks that the file exists.
                If Not IsDBNull(RsParametros.Tables(0).Rows(0)("logo")) Then arquivofoto = vPathImagens & "\imglogo" & RsParametros.Tables(0).Rows(0)("idparametro") & ".jpg"
                ' The picture columns have their own Try, so a failure here only shows a warning
                ' and the rest of the load stands. Pictures assigned before the failing one keep
                ' their new values. Those after it keep their old values.
                Try
                    ' Unlike the columns above, a NULL picture column resets its member to 0
                    ' instead of leaving the old value.
                    If Not IsDBNull(RsParametros.Tables(0).Rows(0)("foto01")) Then foto01 = RsParametros.Tables(0).Rows(0)("foto01") Else foto01 = 0
                    ' foto02 follows the same rule as foto01, so NULL sets it to 0. If reading
                    ' foto02 throws, foto01 already has this row's value, and foto02 through
                    ' foto04 keep their old ones.
                    If Not IsDBNull(RsParametros.Tables(0).Rows(0)("foto02")) Then foto02 = RsParametros.Tables(0).Rows(0)("foto02") Else foto02 = 0
                    ' If foto03 fails, foto01 and foto02 hold this row's values while foto03 and
                    ' foto04 stay as they were. The warning text does not say which picture
                    ' failed.
                    If Not IsDBNull(RsParametros.Tables(0).Rows(0)("foto03")) Then foto03 = RsParametros.Tables(0).Rows(0)("foto03") Else foto03 = 0
                    ' If foto04 is the one that fails, the first three pictures hold this row's
                    ' values. The warning still appears, though only this one member is left
                    ' stale.
                    If Not IsDBNull(RsParametros.Tables(0).Rows(0)("foto04")) Then foto04 = RsParametros.Tables(0).Rows(0)("foto04") Else foto04 = 0
                Catch ex As Exception
                    ' The method returns normally after this message. Callers get no signal that a
                    ' picture column failed.
                    MsgBox("Erro na carga das imagens de fundo", vbOKOnly + vbExclamation, "Buscar dados")
                End Try
            End If
        Catch ex As Exception
            ' Reached by any failure in the query or in the column copy above. Neither answer
            ' retries the load. Yes runs AtualizaVersaoBanco before ending, and No ends at once.
            ' The End statement stops the process immediately, without raising form closing events
            ' or running pending Finally blocks. Code that must run at shutdown will not run on
            ' this path.
            If MsgBox("Erro crítico carregando dados básicos/parâmetros de acesso ao sistema. Deseja tentar novamente?" & vbCr & " O sistema fará uma manutenção e fechará. Se o problema persistir: " & vbCr & " Avise (suporte@sistema.example)" & vbCr & "O erro foi: " & vbCr & ex.Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Buscar Parâmetros") = vbYes Then
                ' This runs while the parameters may be partly loaded. Members copied before the
                ' failing column hold new values, and those after it hold whatever they held
                ' before.
                AtualizaVersaoBanco()
                End
            Else
                End
            End If
        End Try
    End Sub

End Class
