Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class clnParametrosWeb
    ''' <summary>
    ''' Saves the settings held in the class's m-prefixed fields to one row of tbparametros by
    ''' building a single UPDATE statement and passing it to clsDados.ExecutarComando. Every listed
    ''' column is assigned on each call, so a field that was never filled overwrites the stored
    ''' column with the field's current value. The text is built as a fixed run of "column=value, "
    ''' pairs followed by the WHERE clause, and the order of appends is the order of the SQL.
    ''' </summary>
    Public Sub Editar()
        ' The statement grows by two or three appends per column; the builder holds them all until
        ' ToString is called just before execution.
        Dim sql As New System.Text.StringBuilder

        ' The schema name is read from modJalnenex.vNomeEsquemaWeb when the method runs, so the
        ' same code updates whichever schema that module variable names. The trailing space keeps
        ' the table name apart from "set".
        sql.Append("Update " & modJalnenex.vNomeEsquemaWeb & ".tbparametros ")
        sql.Append("set ")
        sql.Append("nomerazao=")
        ' Text columns all follow one rule: backslashes are doubled, because MySQL treats a
        ' backslash inside a quoted literal as an escape, and single quotes are deleted, not
        ' escaped, before the value is wrapped in quotes. For example, rua 'A' is saved as rua A.
        ' An empty or Nothing field still yields the empty literal '', since & treats Nothing as
        ' an empty string.
        sql.Append("'" & Replace(Replace(mnomerazao, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("nomefantasia=")
        sql.Append("'" & Replace(Replace(mnomefantasia, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("cnpj=")
        ' The CNPJ goes in as quoted text, so any dots, slashes or dashes typed into it are kept;
        ' only quotes and backslashes are touched.
        sql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("logradouro=")
        sql.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("numero=")
        ' The street number is a quoted string, so values such as "12A" or "s/n" are written
        ' exactly as held, apart from the quote and backslash rule.
        sql.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("bairro=")
        sql.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("complemento=")
        sql.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("pontoreferencia=")
        sql.Append("'" & Replace(Replace(mpontoreferencia, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("municipio=")
        sql.Append("'" & Replace(Replace(mmunicipio, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("cep=")
        sql.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("uf=")
        sql.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("telefone=")
        sql.Append("'" & Replace(Replace(mtelefone, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("celular=")
        sql.Append("'" & Replace(Replace(mcelular, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("fax=")
        sql.Append("'" & Replace(Replace(mfax, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("inscestadual=")
        sql.Append("'" & Replace(Replace(minscestadual, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("inscmunicipal=")
        sql.Append("'" & Replace(Replace(minscmunicipal, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("emailprincipal=")
        ' An e-mail address containing a single quote loses that character here, so the stored
        ' address can differ from the one entered.
        sql.Append("'" & Replace(Replace(memailprincipal, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("siteweb=")
        sql.Append("'" & Replace(Replace(msiteweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        ' The same two version columns are written by AtualizaVersao with the same quote-stripping
        ' rule, so both paths store identical text for the same field values; calling Editar
        ' overwrites them as well.
        sql.Append("versaosistema=")
        sql.Append("'" & Replace(Replace(mversaosistema, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("versaobanco=")
        sql.Append("'" & Replace(Replace(mversaobanco, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("validarcpfcnpj=")
        ' Flag-style columns take the backslash and quote handling but no surrounding quotes, so
        ' the text enters the statement as a bare literal and has to be valid SQL by itself, such
        ' as a number. In VB, comparing a String with Nothing using = also matches "", and
        ' StringBuilder.Append of Nothing adds no text.
        sql.Append(IIf(Replace(Replace(mvalidarcpfcnpj, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mvalidarcpfcnpj, "\", "\\"), "'", "")))
        sql.Append(", ")

        sql.Append("prazovalidadeorcamento=")
        ' Numeric fields are converted with CStr and appended without quotes; for a whole number
        ' CStr gives plain digits with an optional minus sign, such as 30 or -1.
        sql.Append(CStr(mprazovalidadeorcamento))
        sql.Append(", ")

        sql.Append("perfil=")
        sql.Append(CStr(mperfil))
        sql.Append(", ")

        sql.Append("smtpserver=")
        sql.Append("'" & Replace(Replace(msmtpserver, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("portasmtp=")
        ' The SMTP port is sent as quoted text like the other strings, not as a bare number.
        sql.Append("'" & Replace(Replace(mportasmtp, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("email=")
        sql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("usuarioemail=")
        sql.Append("'" & Replace(Replace(musuarioemail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("senhaemail=")
        sql.Append("'" & Replace(Replace(msenhaemail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("nomeusuarioemail=")
        sql.Append("'" & Replace(Replace(mnomeusuarioemail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("chaveproduto=")
        sql.Append("'" & Replace(Replace(mchaveproduto, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("corfundoformularios=")
        sql.Append("'" & Replace(Replace(mcorfundoformularios, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("corfundoformulariopesquisa=")
        sql.Append("'" & Replace(Replace(mcorfundoformulariopesquisa, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("cordestaquecampo=")
        sql.Append("'" & Replace(Replace(mcordestaquecampo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("corpadraocampo=")
        sql.Append("'" & Replace(Replace(mcorpadraocampo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("qtdws=")
        sql.Append(CStr(mqtdws))
        sql.Append(", ")
        sql.Append("aberturacaixa=")
        sql.Append(IIf(Replace(Replace(maberturacaixa, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(maberturacaixa, "\", "\\"), "'", "")))
        sql.Append(", ")

        sql.Append("usarssl=")
        sql.Append(IIf(Replace(Replace(musarssl, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(musarssl, "\", "\\"), "'", "")))
        sql.Append(", ")

        sql.Append("trabsabados=")
        sql.Append(IIf(Replace(Replace(mtrabsabados, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mtrabsabados, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("trabdomingos=")
        sql.Append(IIf(Replace(Replace(mtrabdomingos, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mtrabdomingos, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("trabferiados=")
        sql.Append(IIf(Replace(Replace(mtrabferiados, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mtrabferiados, "\", "\\"), "'", "")))
        sql.Append(", ")
        ' The space before "=" does not change the statement; MySQL ignores whitespace around the
        ' assignment operator.
        sql.Append("atualizarcaixa =")
        sql.Append(IIf(Replace(Replace(matualizarcaixa, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(matualizarcaixa, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("eassinatura=")
        sql.Append(IIf(Replace(Replace(meassinatura, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(meassinatura, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("usarcabecalho=")
        sql.Append(IIf(Replace(Replace(musarcabecalho, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(musarcabecalho, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("fichamestreporsecao=")
        sql.Append(IIf(Replace(Replace(mfichamestreporsecao, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mfichamestreporsecao, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("fichamestreresumo=")
        sql.Append(IIf(Replace(Replace(mfichamestreresumo, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mfichamestreresumo, "\", "\\"), "'", "")))
        sql.Append(", ")
        sql.Append("mostrafotocabecalho=")
        sql.Append(IIf(Replace(Replace(mmostrafotocabecalho, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mmostrafotocabecalho, "\", "\\"), "'", "")))
        sql.Append(", ")

        sql.Append("idpostocoletapadrao=")
        ' Id fields are written unquoted through CStr like other numbers, so a value of 0 is
        ' stored as 0, not as NULL.
        sql.Append(CStr(midpostocoletapadrao))
        sql.Append(", ")

        sql.Append("prazovenctoaposentrega=")
        sql.Append(CStr(mprazovenctoaposentrega))
        sql.Append(", ")

        sql.Append("logaracesso=")
        sql.Append(IIf(Replace(Replace(mlogaracesso, "\", "\\"), "'", "") = Nothing, Nothing, Replace(Replace(mlogaracesso, "\", "\\"), "'", "")))
        sql.Append(", ")

        sql.Append("idcontabil=")
        sql.Append(CStr(midcontabil))
        sql.Append(", ")
        sql.Append("idetiqueta=")
        sql.Append(CStr(midetiqueta))
        sql.Append(", ")
        sql.Append("idconveniopadrao=")
        sql.Append(CStr(midconveniopadrao))
        sql.Append(", ")
        sql.Append("msgrodapelaudos=")
        ' Footer messages lose every apostrophe under the quote rule, so text such as d'água is
        ' printed back as dágua.
        sql.Append("'" & Replace(Replace(mmsgrodapelaudos, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("msgrodaperecibopedido=")
        sql.Append("'" & Replace(Replace(mmsgrodaperecibopedido, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        ' Decimal fields are first turned to text with ToString, which follows the current
        ' culture, so 2.5 can come out as "2,5" where the comma is the decimal separator.
        ' FormatoDecimalSql receives that text, and its result is appended without quotes, so what
        ' it returns is what MySQL parses as the number.
        Dim jurosDecimal As String = mjurospadrao.ToString
        jurosDecimal = modJalnenex.FormatoDecimalSql(jurosDecimal)
        sql.Append("jurospadrao=")
        sql.Append(IIf(jurosDecimal = Nothing, Nothing, jurosDecimal))
        sql.Append(", ")
        Dim multaDecimal As String = mmultapadrao.ToString
        multaDecimal = modJalnenex.FormatoDecimalSql(multaDecimal)
        sql.Append("multapadrao=")
        sql.Append(IIf(multaDecimal = Nothing, Nothing, multaDecimal))
        sql.Append(", ")
        sql.Append("cnes=")
        sql.Append("'" & Replace(Replace(mcnes, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("idconselho=")
        sql.Append(CStr(midconselho))
        sql.Append(", ")
        sql.Append("idsus=")
        sql.Append(CStr(midsus))
        sql.Append(", ")
        sql.Append("numeroconselho=")
        sql.Append("'" & Replace(Replace(mnumeroconselho, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("ufconselho=")
        sql.Append("'" & Replace(Replace(mufconselho, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("idfuncionariort=")
        sql.Append(CStr(midfuncionariort))
        sql.Append(", ")
        sql.Append("agruparassinaturas=")
        sql.Append(CStr(magruparassinaturas))
        sql.Append(", ")
        sql.Append("agruparendereco=")
        sql.Append(CStr(magruparendereco))
        sql.Append(", ")
        sql.Append("etiquetapadrao=")
        ' Unlike the other flag columns, this field gets no backslash or quote handling and no
        ' quotes, so its text goes into the statement exactly as held.
        sql.Append(IIf(metiquetapadrao = Nothing, Nothing, metiquetapadrao))
        sql.Append(", ")
        sql.Append("modosimplificado=")
        ' If these fields are Boolean, CStr gives "True" or "False", which MySQL reads as its TRUE
        ' and FALSE keywords, stored as 1 and 0 in numeric columns.
        sql.Append(CStr(mmodosimplificado))
        sql.Append(", ")
        sql.Append("digitarprimeiroexame=")
        sql.Append(CStr(mdigitarprimeiroexame))
        sql.Append(", ")
        sql.Append("imprimirliberacao=")
        sql.Append(CStr(mimprimirliberacao))
        sql.Append(", ")
        sql.Append("mostrarcod=")
        sql.Append(CStr(mmostrarcod))
        sql.Append(", ")
        sql.Append("ordemimpressaoexames=")
        sql.Append(CStr(mordemimpressaoexames))
        sql.Append(", ")
        sql.Append("saidapadrao=")
        sql.Append(CStr(msaidapadrao))
        sql.Append(", ")
        sql.Append("larguracupom=")
        sql.Append(CStr(mlarguracupom))
        sql.Append(", ")
        sql.Append("nascimento=")
        sql.Append(CStr(mnascimento))
        sql.Append(", ")
        ' Here the column name is appended before the value is converted, the reverse of
        ' jurospadrao above; the result is the same, because only the calls to sql.Append decide
        ' the statement's order and the conversion writes nothing to the builder.
        sql.Append("margemesquerda=")
        Dim margemEsquerdaDecimal As String = mmargemesquerda.ToString
        margemEsquerdaDecimal = modJalnenex.FormatoDecimalSql(margemEsquerdaDecimal)
        sql.Append(IIf(margemEsquerdaDecimal = Nothing, Nothing, margemEsquerdaDecimal))
        sql.Append(", ")
        sql.Append("margemdireita=")
        Dim margemDireitaDecimal As String = mmargemdireita.ToString
        margemDireitaDecimal = modJalnenex.FormatoDecimalSql(margemDireitaDecimal)
        sql.Append(IIf(margemDireitaDecimal = Nothing, Nothing, margemDireitaDecimal))
        sql.Append(", ")
        sql.Append("margemtopo=")
        Dim margemTopo As String = mmargemtopo.ToString
        margemTopo = modJalnenex.FormatoDecimalSql(margemTopo)
        sql.Append(IIf(margemTopo = Nothing, Nothing, margemTopo))
        sql.Append(", ")
        sql.Append("margeminferior=")
        Dim margemInferior As String = mmargeminferior.ToString
        margemInferior = modJalnenex.FormatoDecimalSql(margemInferior)
        sql.Append(IIf(margemInferior = Nothing, Nothing, margemInferior))
        sql.Append(", ")
        sql.Append("cnae=")
        sql.Append("'" & Replace(Replace(mcnae, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("driverpdf=")
        sql.Append("'" & Replace(Replace(mdriverpdf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("horarioentrega=")
        sql.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("pastautilbackup=")
        ' Backslash doubling matters most for Windows folder paths: C:\backup\lab is sent as
        ' 'C:\\backup\\lab', which MySQL reads back as C:\backup\lab.
        sql.Append("'" & Replace(Replace(mpastautilbackup, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("pastaexportacao=")
        sql.Append("'" & Replace(Replace(mpastaexportacao, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("ftpserver=")
        sql.Append("'" & Replace(Replace(mftpserver, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("usuarioftp=")
        sql.Append("'" & Replace(Replace(musuarioftp, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("senhaftp=")
        sql.Append("'" & Replace(Replace(msenhaftp, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("linkpaginaresultados=")
        ' Links pass through the same rule, so a URL containing a single quote is stored without
        ' it and may then point elsewhere.
        sql.Append("'" & Replace(Replace(mlinkpaginaresultados, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("impcupom=")
        sql.Append("'" & Replace(Replace(mimpcupom, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("pastaarquivosservidor=")
        sql.Append("'" & Replace(Replace(mpastaarquivosservidor, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("nomewebsiteresultados=")
        sql.Append("'" & Replace(Replace(mnomewebsiteresultados, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("caminhoraizftp=")
        sql.Append("'" & Replace(Replace(mcaminhoraizftp, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("ipserverweb=")
        ' The server address and port are both quoted text; the port is not validated or converted
        ' to a number here.
        sql.Append("'" & Replace(Replace(mipserverweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("portabaseweb=")
        sql.Append("'" & Replace(Replace(mportabaseweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("userbancoweb=")
        sql.Append("'" & Replace(Replace(muserbancoweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("pswbancoweb=")
        sql.Append("'" & Replace(Replace(mpswbancoweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("databasenameweb=")
        sql.Append("'" & Replace(Replace(mdatabasenameweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("validade=")
        ' No quotes are added around the date here; the text FormatoDataSql returns goes into the
        ' statement unchanged, so it has to carry its own literal syntax, quotes included.
        sql.Append(modJalnenex.FormatoDataSql(mvalidade))
        sql.Append(", ")
        ' Each modeloN local holds one converted value and is used only for the column right after
        ' it; the numbering has gaps and no meaning, so a new column can take any unused name.
        Dim modelo2 As String = mlinhalogo.ToString
        modelo2 = modJalnenex.FormatoDecimalSql(modelo2)
        sql.Append("linhalogo=")
        sql.Append(IIf(modelo2 = Nothing, Nothing, modelo2))
        sql.Append(", ")

        Dim modelo3 As String = mcolunalogo.ToString
        modelo3 = modJalnenex.FormatoDecimalSql(modelo3)
        sql.Append("colunalogo=")
        sql.Append(IIf(modelo3 = Nothing, Nothing, modelo3))
        sql.Append(", ")

        Dim modelo4 As String = mlinhafantasia.ToString
        modelo4 = modJalnenex.FormatoDecimalSql(modelo4)
        sql.Append("linhafantasia=")
        sql.Append(IIf(modelo4 = Nothing, Nothing, modelo4))
        sql.Append(", ")

        Dim modelo5 As String = mcolunafantasia.ToString
        modelo5 = modJalnenex.FormatoDecimalSql(modelo5)
        sql.Append("colunafantasia=")
        sql.Append(IIf(modelo5 = Nothing, Nothing, modelo5))
        sql.Append(", ")

        Dim modelo6 As String = mlinhaendereco.ToString
        modelo6 = modJalnenex.FormatoDecimalSql(modelo6)
        sql.Append("linhaendereco=")
        sql.Append(IIf(modelo6 = Nothing, Nothing, modelo6))
        sql.Append(", ")

        Dim modelo7 As String = mcolunaendereco.ToString
        modelo7 = modJalnenex.FormatoDecimalSql(modelo7)
        sql.Append("colunaendereco=")
        sql.Append(IIf(modelo7 = Nothing, Nothing, modelo7))
        sql.Append(", ")

        Dim modelo8 As String = mlinhatelefone.ToString
        modelo8 = modJalnenex.FormatoDecimalSql(modelo8)
        sql.Append("linhatelefone=")
        sql.Append(IIf(modelo8 = Nothing, Nothing, modelo8))
        sql.Append(", ")

        Dim modelo9 As String = mcolunatelefone.ToString
        modelo9 = modJalnenex.FormatoDecimalSql(modelo9)
        sql.Append("colunatelefone=")
        sql.Append(IIf(modelo9 = Nothing, Nothing, modelo9))
        sql.Append(", ")

        Dim modelo10 As String = mlinhart.ToString
        modelo10 = modJalnenex.FormatoDecimalSql(modelo10)
        sql.Append("linhart=")
        sql.Append(IIf(modelo10 = Nothing, Nothing, modelo10))
        sql.Append(", ")

        Dim modelo11 As String = mcolunart.ToString
        modelo11 = modJalnenex.FormatoDecimalSql(modelo11)
        sql.Append("colunart=")
        sql.Append(IIf(modelo11 = Nothing, Nothing, modelo11))
        sql.Append(", ")

        Dim modelo12 As String = mlinharegistro.ToString
        modelo12 = modJalnenex.FormatoDecimalSql(modelo12)
        sql.Append("linharegistro=")
        sql.Append(IIf(modelo12 = Nothing, Nothing, modelo12))
        sql.Append(", ")

        Dim modelo13 As String = mcolunaregistro.ToString
        modelo13 = modJalnenex.FormatoDecimalSql(modelo13)
        sql.Append("colunaregistro=")
        sql.Append(IIf(modelo13 = Nothing, Nothing, modelo13))
        sql.Append(", ")

        Dim modelo14 As String = mlinhapaciente.ToString
        modelo14 = modJalnenex.FormatoDecimalSql(modelo14)
        sql.Append("linhapaciente=")
        sql.Append(IIf(modelo14 = Nothing, Nothing, modelo14))
        sql.Append(", ")

        Dim modelo15 As String = mcolunapaciente.ToString
        modelo15 = modJalnenex.FormatoDecimalSql(modelo15)
        sql.Append("colunapaciente=")
        sql.Append(IIf(modelo15 = Nothing, Nothing, modelo15))
        sql.Append(", ")

        sql.Append("rotulopaciente=")
        ' Label settings such as rotulopaciente are written through CStr unquoted, between the
        ' line and column pairs that share their name.
        sql.Append(CStr(mrotulopaciente))
        sql.Append(", ")
        sql.Append("impfantasia=")
        sql.Append(CStr(mimpfantasia))
        sql.Append(", ")

        Dim modelo17 As String = mlinhaidade.ToString
        modelo17 = modJalnenex.FormatoDecimalSql(modelo17)
        sql.Append("linhaidade=")
        sql.Append(IIf(modelo17 = Nothing, Nothing, modelo17))
        sql.Append(", ")

        Dim modelo18 As String = mcolunaidade.ToString
        modelo18 = modJalnenex.FormatoDecimalSql(modelo18)
        sql.Append("colunaidade=")
        sql.Append(IIf(modelo18 = Nothing, Nothing, modelo18))
        sql.Append(", ")


        sql.Append("rotuloidade=")
        sql.Append(CStr(mrotuloidade))
        sql.Append(", ")

        Dim modelo187 As String = mlinhacodigo.ToString
        modelo187 = modJalnenex.FormatoDecimalSql(modelo187)
        sql.Append("linhacodigo=")
        sql.Append(IIf(modelo187 = Nothing, Nothing, modelo187))
        sql.Append(", ")

        Dim modelo188 As String = mcolunacodigo.ToString
        modelo188 = modJalnenex.FormatoDecimalSql(modelo188)
        sql.Append("colunacodigo=")
        sql.Append(IIf(modelo188 = Nothing, Nothing, modelo188))
        sql.Append(", ")

        sql.Append("rotulocodigo=")
        sql.Append(CStr(mrotulocodigo))
        sql.Append(", ")

        Dim modelo189 As String = mlinhamedico.ToString
        modelo189 = modJalnenex.FormatoDecimalSql(modelo189)
        sql.Append("linhamedico=")
        sql.Append(IIf(modelo189 = Nothing, Nothing, modelo189))
        sql.Append(", ")

        Dim modelo190 As String = mcolunamedico.ToString
        modelo190 = modJalnenex.FormatoDecimalSql(modelo190)
        sql.Append("colunamedico=")
        sql.Append(IIf(modelo190 = Nothing, Nothing, modelo190))
        sql.Append(", ")

        sql.Append("rotulomedico=")
        sql.Append(CStr(mrotulomedico))
        sql.Append(", ")

        Dim modelo23 As String = mlinhasexo.ToString
        modelo23 = modJalnenex.FormatoDecimalSql(modelo23)
        sql.Append("linhasexo=")
        sql.Append(IIf(modelo23 = Nothing, Nothing, modelo23))
        sql.Append(", ")

        Dim modelo24 As String = mcolunasexo.ToString
        modelo24 = modJalnenex.FormatoDecimalSql(modelo24)
        sql.Append("colunasexo=")
        sql.Append(IIf(modelo24 = Nothing, Nothing, modelo24))
        sql.Append(", ")

        sql.Append("rotulosexo=")
        sql.Append(CStr(mrotulosexo))
        sql.Append(", ")

        Dim modelo25 As String = mlinhadata.ToString
        modelo25 = modJalnenex.FormatoDecimalSql(modelo25)
        sql.Append("linhadata=")
        sql.Append(IIf(modelo25 = Nothing, Nothing, modelo25))
        sql.Append(", ")

        Dim modelo26 As String = mcolunadata.ToString
        modelo26 = modJalnenex.FormatoDecimalSql(modelo26)
        sql.Append("colunadata=")
        sql.Append(IIf(modelo26 = Nothing, Nothing, modelo26))
        sql.Append(", ")

        sql.Append("rotulodata=")
        sql.Append(CStr(mrotulodata))
        sql.Append(", ")

        Dim modelo27 As String = mlinhaconvenio.ToString
        modelo27 = modJalnenex.FormatoDecimalSql(modelo27)
        sql.Append("linhaconvenio=")
        sql.Append(IIf(modelo27 = Nothing, Nothing, modelo27))
        sql.Append(", ")

        Dim modelo28 As String = mcolunaconvenio.ToString
        modelo28 = modJalnenex.FormatoDecimalSql(modelo28)
        sql.Append("colunaconvenio=")
        sql.Append(IIf(modelo28 = Nothing, Nothing, modelo28))
        sql.Append(", ")

        sql.Append("rotuloconvenio=")
        sql.Append(CStr(mrotuloconvenio))
        sql.Append(", ")

        sql.Append("rotulorg=")
        sql.Append(CStr(mrotulorg))
        sql.Append(", ")

        sql.Append("rotulomatricula=")
        sql.Append(CStr(mrotulomatricula))
        sql.Append(", ")

        sql.Append("tamfontassinatura=")
        ' Font sizes are written through CStr unquoted; a fractional size would follow the current
        ' culture's decimal separator, unlike the values sent through FormatoDecimalSql.
        sql.Append(CStr(mtamfontassinatura))
        sql.Append(", ")

        sql.Append("tamfontfantasia=")
        sql.Append(CStr(mtamfontfantasia))
        sql.Append(", ")

        sql.Append("tamfontendereco=")
        sql.Append(CStr(mtamfontendereco))
        sql.Append(", ")

        sql.Append("tamfonttelefone=")
        sql.Append(CStr(mtamfonttelefone))
        sql.Append(", ")

        sql.Append("tamfontrt=")
        sql.Append(CStr(mtamfontrt))
        sql.Append(", ")

        sql.Append("tamfontnumreg=")
        sql.Append(CStr(mtamfontnumreg))
        sql.Append(", ")

        sql.Append("tamfontidentificacao=")
        sql.Append(CStr(mtamfontidentificacao))
        sql.Append(", ")

        Dim modelo29 As String = mlinhaplano.ToString
        modelo29 = modJalnenex.FormatoDecimalSql(modelo29)
        sql.Append("linhaplano=")
        sql.Append(IIf(modelo29 = Nothing, Nothing, modelo29))
        sql.Append(", ")

        Dim modelo30 As String = mcolunaplano.ToString
        modelo30 = modJalnenex.FormatoDecimalSql(modelo30)
        sql.Append("colunaplano=")
        sql.Append(IIf(modelo30 = Nothing, Nothing, modelo30))
        sql.Append(", ")

        sql.Append("rotuloplano=")
        sql.Append(CStr(mrotuloplano))
        sql.Append(", ")

        Dim modelo38 As String = mlinhalogradouro.ToString
        modelo38 = modJalnenex.FormatoDecimalSql(modelo38)
        sql.Append("linhalogradouro=")
        sql.Append(IIf(modelo38 = Nothing, Nothing, modelo38))
        sql.Append(", ")

        Dim modelo39 As String = mcolunalogradouro.ToString
        modelo39 = modJalnenex.FormatoDecimalSql(modelo39)
        sql.Append("colunalogradouro=")
        sql.Append(IIf(modelo39 = Nothing, Nothing, modelo39))
        sql.Append(", ")

        Dim modelo40 As String = mlinhabairrocidadeuf.ToString
        modelo40 = modJalnenex.FormatoDecimalSql(modelo40)
        sql.Append("linhabairrocidadeuf=")
        sql.Append(IIf(modelo40 = Nothing, Nothing, modelo40))
        sql.Append(", ")

        Dim modelo41 As String = mcolunabairrocidadeuf.ToString
        modelo41 = modJalnenex.FormatoDecimalSql(modelo41)
        sql.Append("colunabairrocidadeuf=")
        sql.Append(IIf(modelo41 = Nothing, Nothing, modelo41))
        sql.Append(", ")

        Dim modelo42 As String = mlinhacep.ToString
        modelo42 = modJalnenex.FormatoDecimalSql(modelo42)
        sql.Append("linhacep=")
        sql.Append(IIf(modelo42 = Nothing, Nothing, modelo42))
        sql.Append(", ")

        Dim modelo43 As String = mcolunacep.ToString
        modelo43 = modJalnenex.FormatoDecimalSql(modelo43)
        sql.Append("colunacep=")
        sql.Append(IIf(modelo43 = Nothing, Nothing, modelo43))
        sql.Append(", ")

        Dim modelo44 As String = mlinhapontoref.ToString
        modelo44 = modJalnenex.FormatoDecimalSql(modelo44)
        sql.Append("linhapontoref=")
        sql.Append(IIf(modelo44 = Nothing, Nothing, modelo44))
        sql.Append(", ")

        Dim modelo45 As String = mcolunapontoref.ToString
        modelo45 = modJalnenex.FormatoDecimalSql(modelo45)
        sql.Append("colunapontoref=")
        sql.Append(IIf(modelo45 = Nothing, Nothing, modelo45))
        sql.Append(", ")


        Dim modelo46 As String = mlinhasite.ToString
        modelo46 = modJalnenex.FormatoDecimalSql(modelo46)
        sql.Append("linhasite=")
        sql.Append(IIf(modelo46 = Nothing, Nothing, modelo46))
        sql.Append(", ")

        Dim modelo47 As String = mcolunasite.ToString
        modelo47 = modJalnenex.FormatoDecimalSql(modelo47)
        sql.Append("colunasite=")
        sql.Append(IIf(modelo47 = Nothing, Nothing, modelo47))
        sql.Append(", ")

        Dim modelo48 As String = mlinhaemail.ToString
        modelo48 = modJalnenex.FormatoDecimalSql(modelo48)
        sql.Append("linhaemail=")
        sql.Append(IIf(modelo48 = Nothing, Nothing, modelo48))
        sql.Append(", ")

        Dim modelo49 As String = mcolunaemail.ToString
        modelo49 = modJalnenex.FormatoDecimalSql(modelo49)
        sql.Append("colunaemail=")
        sql.Append(IIf(modelo49 = Nothing, Nothing, modelo49))
        sql.Append(", ")

        sql.Append("tamfontsite=")
        sql.Append(CStr(mtamfontsite))
        sql.Append(", ")

        sql.Append("tamfontlogradouro=")
        sql.Append(CStr(mtamfontlogradouro))
        sql.Append(", ")

        sql.Append("tamfontbairrocidadeuf=")
        sql.Append(CStr(mtamfontbairrocidadeuf))
        sql.Append(", ")

        sql.Append("tamfontcep=")
        sql.Append(CStr(mtamfontcep))
        sql.Append(", ")

        sql.Append("tamfontpontoref=")
        sql.Append(CStr(mtamfontpontoref))
        sql.Append(", ")

        sql.Append("tamfontemail=")
        sql.Append(CStr(mtamfontemail))
        sql.Append(", ")

        sql.Append("espacoaposcab=")
        sql.Append(CStr(mespacoaposcab))
        sql.Append(", ")

        sql.Append("qtdhistorico=")
        sql.Append(CStr(mqtdhistorico))
        sql.Append(", ")


        Dim modelo213 As String = mlinhacnpj.ToString
        modelo213 = modJalnenex.FormatoDecimalSql(modelo213)
        sql.Append("linhacnpj=")
        sql.Append(IIf(modelo213 = Nothing, Nothing, modelo213))
        sql.Append(", ")

        Dim modelo214 As String = mcolunacnpj.ToString
        modelo214 = modJalnenex.FormatoDecimalSql(modelo214)
        sql.Append("colunacnpj=")
        sql.Append(IIf(modelo214 = Nothing, Nothing, modelo214))
        sql.Append(", ")

        Dim modelo215 As String = mlinharg.ToString
        modelo215 = modJalnenex.FormatoDecimalSql(modelo215)
        sql.Append("linharg=")
        sql.Append(IIf(modelo215 = Nothing, Nothing, modelo215))
        sql.Append(", ")

        Dim modelo216 As String = mcolunarg.ToString
        modelo216 = modJalnenex.FormatoDecimalSql(modelo216)
        sql.Append("colunarg=")
        sql.Append(IIf(modelo216 = Nothing, Nothing, modelo216))
        sql.Append(", ")

        Dim modelo217 As String = mlinhamatricula.ToString
        modelo217 = modJalnenex.FormatoDecimalSql(modelo217)
        sql.Append("linhamatricula=")
        sql.Append(IIf(modelo217 = Nothing, Nothing, modelo217))
        sql.Append(", ")

        Dim modelo218 As String = mcolunamatricula.ToString
        modelo218 = modJalnenex.FormatoDecimalSql(modelo218)
        sql.Append("colunamatricula=")
        sql.Append(IIf(modelo218 = Nothing, Nothing, modelo218))
        sql.Append(", ")

        sql.Append("tamfontecnpj=")
        sql.Append(CStr(mtamfontecnpj))
        sql.Append(", ")

        sql.Append("impnomeabaixologo=")
        sql.Append(CStr(mimpnomeabaixologo))
        sql.Append(", ")
        sql.Append("smsorcamento=")
        ' SMS message texts follow the quote rule, so apostrophes in a template disappear when
        ' saved.
        sql.Append("'" & Replace(Replace(msmsorcamento, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("smscobranca=")
        sql.Append("'" & Replace(Replace(msmscobranca, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("smscoleta=")
        sql.Append("'" & Replace(Replace(msmscoleta, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("smsentrega=")
        sql.Append("'" & Replace(Replace(msmsentrega, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("celularempresasms=")
        sql.Append("'" & Replace(Replace(mcelularempresasms, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        ' The opening quote is part of "copiasms='" and the closing one of "', ", so the text from
        ' formatoBoleano goes in as a quoted string literal; removing either quote alone breaks
        ' the statement.
        sql.Append("copiasms='")
        sql.Append(modJalnenex.formatoBoleano(mcopiasms))
        sql.Append("', ")

        sql.Append("paginarconsultapedidos='")
        sql.Append(modJalnenex.formatoBoleano(mpaginarconsultapedidos))
        sql.Append("', ")


        ' The SMS interval goes through the decimal path, so it is culture-converted by
        ' FormatoDecimalSql and sent unquoted.
        Dim modelo218a As String = mintervalosms.ToString
        modelo218a = modJalnenex.FormatoDecimalSql(modelo218a)
        sql.Append("intervalosms=")
        sql.Append(IIf(modelo218a = Nothing, Nothing, modelo218a))
        sql.Append(", ")

        sql.Append("metodoenviosms=")
        sql.Append(CStr(mmetodoenviosms))
        sql.Append(", ")
        sql.Append("chavesms1=")
        sql.Append("'" & Replace(Replace(mchavesms1, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("chavesms2=")
        sql.Append("'" & Replace(Replace(mchavesms2, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("chavesms3=")
        sql.Append("'" & Replace(Replace(mchavesms3, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("usuariosms1=")
        sql.Append("'" & Replace(Replace(musuariosms1, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("usuariosms2=")
        sql.Append("'" & Replace(Replace(musuariosms2, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("usuariosms3=")
        sql.Append("'" & Replace(Replace(musuariosms3, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("senhausuariosms1=")
        sql.Append("'" & Replace(Replace(msenhausuariosms1, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("senhausuariosms2=")
        sql.Append("'" & Replace(Replace(msenhausuariosms2, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("senhausuariosms3=")
        sql.Append("'" & Replace(Replace(msenhausuariosms3, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("enviarsms=")
        ' These two flags are quoted in a single append, giving the same SQL shape as copiasms and
        ' paginarconsultapedidos above.
        sql.Append("'" & modJalnenex.formatoBoleano(menviarsms) & "'")
        sql.Append(", ")
        sql.Append("idadepacienteemanos=")
        sql.Append("'" & modJalnenex.formatoBoleano(midadepacienteemanos) & "'")
        sql.Append(", ")

        sql.Append("portasms=")
        sql.Append("'" & Replace(Replace(mportasms, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        sql.Append("numerosmsc=")
        sql.Append("'" & Replace(Replace(mnumerosmsc, "\", "\\"), "'", "") & "'")
        sql.Append(", ")

        ' metodoarmazenamento is the one assignment not followed by ", ". A column added after it
        ' needs that separator added here, or the statement either runs two assignments together
        ' or leaves a comma before WHERE.
        sql.Append("metodoarmazenamento=")
        sql.Append(CStr(mmetodoarmazenamento))

        ' The leading space keeps "where" apart from the last value. midparametro is appended
        ' unquoted, and the statement changes only rows whose idparametro equals it.
        sql.Append(" where idparametro=")
        sql.Append(midparametro & ";")

        ' A new clsDados is created for this single command. The method returns nothing, so a
        ' caller cannot learn from it how many rows changed or whether any matched.
        Dim conn As New clsDados
        conn.ExecutarComando(sql.ToString)

    End Sub

End Class
