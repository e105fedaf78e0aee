' Writes rows of jalnenex.tbexameslaudospropriedades, the field layout and font settings tied to
' an idexamelaudo, by building literal SQL text in a StringBuilder and passing it to
' clsDados.ExecutarComando. Gravar turns the object's m-prefixed fields into one complete INSERT
' and then asks BuscarCod for the id; GravarFolha inserts a row carrying only idexamelaudo and the
' two resultadofolha columns; Importar copies the rows of one idexamelaudo to another inside the
' database with INSERT ... SELECT. Text values pass through TextoSql, which drops single quotes,
' escapes the rest for MySQL and wraps it in quotes, while other values are appended as their
' default text. In each statement the column list and value list match by position, so they must
' be edited together.
Partial Public Class clnExameslaudospropriedades

#Region "Metodos Gerais"
    ''' <summary>
    ''' Inserts one field's layout properties as a single row and returns its id (BuscarCod).
    ''' Several string fields that are Nothing are set to "" on this object as a side
    ''' effect of saving.
    ''' </summary>
    Public Function Gravar() As Integer

        ' The statement is plain text with every value inlined, so how each value looks in SQL
        ' depends on how it is appended below: fields appended directly go in as their default
        ' text form, and text fields go through TextoSql.
        Dim strSQL As New System.Text.StringBuilder

        ' The column names from here to the closing parenthesis must keep the same order and count
        ' as the VALUES list that follows; a new column has to be added in both places, and
        ' Importar repeats this same list twice.
        strSQL.Append("insert into jalnenex.tbexameslaudospropriedades ")
        strSQL.Append(" (")
        strSQL.Append("idexamelaudo")
        strSQL.Append(", ")
        strSQL.Append("ordemimpressao")
        strSQL.Append(", ")
        strSQL.Append("coluna")
        strSQL.Append(", ")
        strSQL.Append("imprimir")
        strSQL.Append(", ")
        strSQL.Append("editar")
        strSQL.Append(", ")
        strSQL.Append("grafico")
        strSQL.Append(", ")
        strSQL.Append("obrigatorio")
        strSQL.Append(", ")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaosublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodescricao")
        strSQL.Append(", ")
        strSQL.Append("tipo")
        strSQL.Append(", ")
        strSQL.Append("tipodado")
        strSQL.Append(", ")
        strSQL.Append("tamanho")
        strSQL.Append(", ")
        strSQL.Append("dadopadrao")
        strSQL.Append(", ")
        strSQL.Append("abrev")
        strSQL.Append(", ")
        strSQL.Append("idunidadedadopadrao")
        strSQL.Append(", ")
        strSQL.Append("resultadofolha")
        strSQL.Append(", ")
        strSQL.Append("resultadofolhartf")
        strSQL.Append(", ")
        strSQL.Append("idunidade")
        strSQL.Append(", ")
        strSQL.Append("fontedadonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedadoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedadosublinhado")
        strSQL.Append(", ")
        strSQL.Append("fontereferencianegrito")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciaitalico")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoref")
        strSQL.Append(", ")
        strSQL.Append("usaformula")
        strSQL.Append(", ")
        strSQL.Append("formula")
        strSQL.Append(", ")
        strSQL.Append("mostraredicao")
        strSQL.Append(", ")
        strSQL.Append("rotuloedicao")
        strSQL.Append(", ")
        strSQL.Append("idunidaderesultformula")
        strSQL.Append(", ")
        strSQL.Append("fonteformulanegrito")
        strSQL.Append(", ")
        strSQL.Append("fonteformulaitalico")
        strSQL.Append(", ")
        strSQL.Append("fonteformulasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoformula")
        strSQL.Append(", ")
        strSQL.Append("msgerrodadoembranco")
        strSQL.Append(", ")
        strSQL.Append("msgerroformatoerrado")
        strSQL.Append(", ")
        strSQL.Append("permitetextocodificado")
        strSQL.Append(", ")
        strSQL.Append("fontedado")
        strSQL.Append(", ")
        strSQL.Append("fonteformula")
        strSQL.Append(", ")
        strSQL.Append("fontedescricao")
        strSQL.Append(", ")
        strSQL.Append("fontedadocor")
        strSQL.Append(", ")
        strSQL.Append("fonteformulacor")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaocor")
        strSQL.Append(", ")
        strSQL.Append("fontereferencia")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciacor")
        strSQL.Append(", ")
        strSQL.Append("linha")
        strSQL.Append(", ")
        strSQL.Append("colunavlreferencia")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedado")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedescricao")
        strSQL.Append(", ")
        strSQL.Append("tamanhofonteref")
        strSQL.Append(", ")
        strSQL.Append("idintegracaoresultadopropriedade")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' From here each appended value lines up by position with the column list above, starting
        ' with idexamelaudo.
        strSQL.Append(midexamelaudo)
        strSQL.Append(", ")
        strSQL.Append(mordemimpressao)
        strSQL.Append(", ")
        ' coluna is not appended directly but passed through FormatoDecimalSql, so the decimal
        ' goes into the SQL in the form that helper returns; tamanho and colunavlreferencia are
        ' handled the same way.
        strSQL.Append(FormatoDecimalSql(mcoluna))
        strSQL.Append(", ")
        strSQL.Append(mimprimir)
        strSQL.Append(", ")
        strSQL.Append(meditar)
        strSQL.Append(", ")
        strSQL.Append(mgrafico)
        strSQL.Append(", ")
        strSQL.Append(mobrigatorio)
        strSQL.Append(", ")
        ' Unlike most later text fields, descricao gets no Nothing check before TrimEnd, so
        ' mdescricao must already hold a string when Gravar is called. Trailing spaces are
        ' dropped, so "Hb  " is stored as 'Hb'.
        strSQL.Append(TextoSql(mdescricao.TrimEnd))
        strSQL.Append(", ")
        strSQL.Append(mfontedescricaonegrito)
        strSQL.Append(", ")
        strSQL.Append(mfontedescricaoitalico)
        strSQL.Append(", ")
        strSQL.Append(mfontedescricaosublinhado)
        strSQL.Append(", ")
        strSQL.Append(malinhamentodescricao)
        strSQL.Append(", ")
        strSQL.Append(mtipo)
        strSQL.Append(", ")
        strSQL.Append(mtipodado)
        strSQL.Append(", ")
        ' tamanho is turned into text first, and that text is what FormatoDecimalSql receives.
        Dim vlrTexto As String = mtamanho.ToString
        vlrTexto = FormatoDecimalSql(vlrTexto)
        strSQL.Append(vlrTexto)
        strSQL.Append(", ")

        ' From here each text field that may be Nothing is set to an empty string before TrimEnd
        ' runs, because TrimEnd on Nothing would throw. A missing value is therefore stored as ''
        ' and not as SQL NULL.
        If IsNothing(mdadopadrao) Then
            mdadopadrao = ""
        End If

        strSQL.Append(TextoSql(mdadopadrao.TrimEnd))
        strSQL.Append(", ")
        ' abrev is neither trimmed nor checked for Nothing here. TextoSql itself turns Nothing
        ' into '', so this line still works when the value is missing.
        strSQL.Append(TextoSql(mabrev))
        strSQL.Append(", ")
        strSQL.Append(midunidadedadopadrao)
        strSQL.Append(", ")
        ' resultadofolha and resultadofolhartf are stored without TrimEnd, so unlike descricao or
        ' formula they keep any trailing whitespace.
        If IsNothing(mresultadofolha) Then
            mresultadofolha = ""
        End If
        strSQL.Append(TextoSql(mresultadofolha))
        strSQL.Append(", ")

        If IsNothing(mresultadofolhartf) Then
            mresultadofolhartf = ""
        End If

        strSQL.Append(TextoSql(mresultadofolhartf))
        strSQL.Append(", ")
        strSQL.Append(midunidade)
        strSQL.Append(", ")
        strSQL.Append(mfontedadonegrito)
        strSQL.Append(", ")
        strSQL.Append(mfontedadoitalico)
        strSQL.Append(", ")
        strSQL.Append(mfontedadosublinhado)
        strSQL.Append(", ")
        strSQL.Append(mfontereferencianegrito)
        strSQL.Append(", ")
        strSQL.Append(mfontereferenciaitalico)
        strSQL.Append(", ")
        strSQL.Append(mfontereferenciasublinhado)
        strSQL.Append(", ")
        strSQL.Append(malinhamentodado)
        strSQL.Append(", ")
        strSQL.Append(malinhamentoref)
        strSQL.Append(", ")
        strSQL.Append(musaformula)
        strSQL.Append(", ")
        ' formula and rotuloedicao follow the same rule: Nothing becomes "", then trailing spaces
        ' are trimmed before quoting.
        If IsNothing(mformula) Then
            mformula = ""
        End If
        strSQL.Append(TextoSql(mformula.TrimEnd))
        strSQL.Append(", ")
        strSQL.Append(mmostraredicao)
        strSQL.Append(", ")
        If IsNothing(mrotuloedicao) Then
            mrotuloedicao = ""
        End If
        strSQL.Append(TextoSql(mrotuloedicao.TrimEnd))
        strSQL.Append(", ")
        strSQL.Append(midunidaderesultformula)
        strSQL.Append(", ")
        strSQL.Append(mfonteformulanegrito)
        strSQL.Append(", ")
        strSQL.Append(mfonteformulaitalico)
        strSQL.Append(", ")
        strSQL.Append(mfonteformulasublinhado)
        strSQL.Append(", ")
        strSQL.Append(malinhamentoformula)
        strSQL.Append(", ")
        If IsNothing(mmsgerrodadoembranco) Then
            mmsgerrodadoembranco = ""
        End If
        strSQL.Append(TextoSql(mmsgerrodadoembranco.TrimEnd))
        strSQL.Append(", ")
        If IsNothing(mmsgerroformatoerrado) Then
            mmsgerroformatoerrado = ""
        End If
        strSQL.Append(TextoSql(mmsgerroformatoerrado.TrimEnd))
        strSQL.Append(", ")
        If IsNothing(mpermitetextocodificado) Then
            mpermitetextocodificado = ""
        End If
        ' permitetextocodificado is written as a quoted text literal, not as a bare value like the
        ' flag fields around it, and it is not trimmed.
        strSQL.Append(TextoSql(mpermitetextocodificado))
        strSQL.Append(", ")

        If IsNothing(mfontedado) Then
            mfontedado = ""
        End If

        strSQL.Append(TextoSql(mfontedado.TrimEnd))
        strSQL.Append(", ")

        If IsNothing(mfonteformula) Then
            mfonteformula = ""
        End If

        strSQL.Append(TextoSql(mfonteformula.TrimEnd))
        strSQL.Append(", ")

        If IsNothing(mfontedescricao) Then
            mfontedescricao = ""
        End If

        ' fontedescricao, fontedescricaocor and fontereferenciacor are quoted without TrimEnd,
        ' while the other font name and colour fields are trimmed.
        strSQL.Append(TextoSql(mfontedescricao))
        strSQL.Append(", ")

        If IsNothing(mfontedadocor) Then
            mfontedadocor = ""
        End If

        strSQL.Append(TextoSql(mfontedadocor.TrimEnd))
        strSQL.Append(", ")

        If IsNothing(mfonteformulacor) Then
            mfonteformulacor = ""
        End If

        strSQL.Append(TextoSql(mfonteformulacor.TrimEnd))
        strSQL.Append(", ")

        If IsNothing(mfontedescricaocor) Then
            mfontedescricaocor = ""
        End If

        strSQL.Append(TextoSql(mfontedescricaocor))
        strSQL.Append(", ")

        If IsNothing(mfontereferencia) Then
            mfontereferencia = ""
        End If

        strSQL.Append(TextoSql(mfontereferencia.TrimEnd))
        strSQL.Append(", ")

        If IsNothing(mfontereferenciacor) Then
            mfontereferenciacor = ""
        End If

        strSQL.Append(TextoSql(mfontereferenciacor))
        strSQL.Append(", ")
        strSQL.Append(mlinha)
        strSQL.Append(", ")
        ' colunavlreferencia goes through FormatoDecimalSql like coluna; the three font sizes
        ' after it are appended as they are.
        strSQL.Append(FormatoDecimalSql(mcolunavlreferencia))
        strSQL.Append(", ")
        strSQL.Append(mtamanhofontedado)
        strSQL.Append(", ")
        strSQL.Append(mtamanhofontedescricao)
        strSQL.Append(", ")
        strSQL.Append(mtamanhofonteref)
        strSQL.Append(", ")
        ' This is the last value, matching idintegracaoresultadopropriedade, the last column; the
        ' ");" after it closes the VALUES list and ends the statement.
        strSQL.Append(midintegracaoresultadopropriedade)
        strSQL.Append(");")

        ' A new clsDados is created for each call, and the whole text goes out as a single
        ' command. Nothing here catches an exception from it, so a failed insert stops Gravar
        ' before BuscarCod runs.
        Dim objCmd As New clsDados

        objCmd.ExecutarComando(strSQL.ToString)

        Dim resultOriginal As Integer
        ' BuscarCod is only called after the insert has executed: it gives the new row's id.
        resultOriginal = BuscarCod()
        ' The returned value is whatever BuscarCod gives back. Gravar does not change it.
        Return resultOriginal

    End Function

    ''' <summary>
    ''' Inserts a row holding only idexamelaudo, resultadofolha and resultadofolhartf, so every
    ''' other column gets whatever the table supplies for omitted columns. Unlike Gravar, it returns
    ''' no id and does not set Nothing fields to "" on the object.
    ''' </summary>
    Public Sub GravarFolha()

        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append("insert into jalnenex.tbexameslaudospropriedades ")
        strSQL.Append(" (")
        strSQL.Append("idexamelaudo")
        strSQL.Append(", ")
        strSQL.Append("resultadofolha")
        strSQL.Append(", ")
        ' The closing parenthesis of the column list is inside this literal, which leaves exactly
        ' three columns to match the three values below.
        strSQL.Append("resultadofolhartf)")
        strSQL.Append(" VALUES (")
        strSQL.Append(midexamelaudo)
        strSQL.Append(", ")
        ' resultadofolha goes through TextoSql, so its single quotes are removed and Nothing or ""
        ' is stored as ''.
        strSQL.Append(TextoSql(mresultadofolha))
        strSQL.Append(", ")
        ' resultadofolhartf does not use TextoSql: each backslash becomes £ and each single quote
        ' becomes ¥ before the value is wrapped in quotes, so a\b'c is stored as 'a£b¥c'. The
        ' stored text keeps these substitutes, not the original characters. If the field is
        ' Nothing, Replace returns Nothing and the concatenation yields ''.
        strSQL.Append("'" & Replace(Replace(mresultadofolhartf, "\", "£"), "'", "¥") & "'")
        strSQL.Append(");")

        Dim objCmd As New clsDados

        ' As in Gravar, the command runs through a new clsDados, and any exception from it reaches
        ' the caller.
        objCmd.ExecutarComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Copies every property row whose idexamelaudo is pidexamelaudoOrigem into new rows for
    ''' pIdexamelaudoDestino, in one statement run by the database. No row passes through this
    ''' object, and none of its fields are read or changed. Rows already under the destination are
    ''' neither removed nor checked, and an origin with no rows inserts nothing.
    ''' </summary>
    Public Sub Importar(ByVal pidexamelaudoOrigem As Integer, pIdexamelaudoDestino As Integer)

        Dim strSQL As New System.Text.StringBuilder

        ' The target column list below must match the SELECT list after it column for column. The
        ' only difference is the first entry, where the SELECT puts the destination id in place of
        ' idexamelaudo.
        strSQL.Append("insert into jalnenex.tbexameslaudospropriedades ")
        strSQL.Append(" (")
        strSQL.Append("idexamelaudo")
        strSQL.Append(", ")
        strSQL.Append("ordemimpressao")
        strSQL.Append(", ")
        strSQL.Append("coluna")
        strSQL.Append(", ")
        strSQL.Append("imprimir")
        strSQL.Append(", ")
        strSQL.Append("editar")
        strSQL.Append(", ")
        strSQL.Append("grafico")
        strSQL.Append(", ")
        strSQL.Append("obrigatorio")
        strSQL.Append(", ")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaosublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodescricao")
        strSQL.Append(", ")
        strSQL.Append("tipo")
        strSQL.Append(", ")
        strSQL.Append("tipodado")
        strSQL.Append(", ")
        strSQL.Append("tamanho")
        strSQL.Append(", ")
        strSQL.Append("dadopadrao")
        strSQL.Append(", ")
        strSQL.Append("abrev")
        strSQL.Append(", ")
        strSQL.Append("idunidadedadopadrao")
        strSQL.Append(", ")
        strSQL.Append("resultadofolha")
        strSQL.Append(", ")
        strSQL.Append("resultadofolhartf")
        strSQL.Append(", ")
        strSQL.Append("idunidade")
        strSQL.Append(", ")
        strSQL.Append("fontedadonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedadoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedadosublinhado")
        strSQL.Append(", ")
        strSQL.Append("fontereferencianegrito")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciaitalico")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoref")
        strSQL.Append(", ")
        strSQL.Append("usaformula")
        strSQL.Append(", ")
        strSQL.Append("formula")
        strSQL.Append(", ")
        strSQL.Append("mostraredicao")
        strSQL.Append(", ")
        strSQL.Append("rotuloedicao")
        strSQL.Append(", ")
        strSQL.Append("idunidaderesultformula")
        strSQL.Append(", ")
        strSQL.Append("fonteformulanegrito")
        strSQL.Append(", ")
        strSQL.Append("fonteformulaitalico")
        strSQL.Append(", ")
        strSQL.Append("fonteformulasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoformula")
        strSQL.Append(", ")
        strSQL.Append("msgerrodadoembranco")
        strSQL.Append(", ")
        strSQL.Append("msgerroformatoerrado")
        strSQL.Append(", ")
        strSQL.Append("permitetextocodificado")
        strSQL.Append(", ")
        strSQL.Append("fontedado")
        strSQL.Append(", ")
        strSQL.Append("fonteformula")
        strSQL.Append(", ")
        strSQL.Append("fontedescricao")
        strSQL.Append(", ")
        strSQL.Append("fontedadocor")
        strSQL.Append(", ")
        strSQL.Append("fonteformulacor")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaocor")
        strSQL.Append(", ")
        strSQL.Append("fontereferencia")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciacor")
        strSQL.Append(", ")
        strSQL.Append("linha")
        strSQL.Append(", ")
        strSQL.Append("colunavlreferencia")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedado")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedescricao")
        strSQL.Append(", ")
        strSQL.Append("tamanhofonteref")
        strSQL.Append(", ")
        strSQL.Append("idintegracaoresultadopropriedade")
        strSQL.Append(") ")
        strSQL.Append("select ")
        ' The destination id is inlined as a constant in the SELECT, so each copied row takes it
        ' in place of its source idexamelaudo; the other columns are copied unchanged.
        strSQL.Append(pIdexamelaudoDestino & " ")
        strSQL.Append(", ")
        strSQL.Append("ordemimpressao")
        strSQL.Append(", ")
        strSQL.Append("coluna")
        strSQL.Append(", ")
        strSQL.Append("imprimir")
        strSQL.Append(", ")
        strSQL.Append("editar")
        strSQL.Append(", ")
        strSQL.Append("grafico")
        strSQL.Append(", ")
        strSQL.Append("obrigatorio")
        strSQL.Append(", ")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaosublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodescricao")
        strSQL.Append(", ")
        strSQL.Append("tipo")
        strSQL.Append(", ")
        strSQL.Append("tipodado")
        strSQL.Append(", ")
        strSQL.Append("tamanho")
        strSQL.Append(", ")
        strSQL.Append("dadopadrao")
        strSQL.Append(", ")
        strSQL.Append("abrev")
        strSQL.Append(", ")
        strSQL.Append("idunidadedadopadrao")
        strSQL.Append(", ")
        strSQL.Append("resultadofolha")
        strSQL.Append(", ")
        strSQL.Append("resultadofolhartf")
        strSQL.Append(", ")
        strSQL.Append("idunidade")
        strSQL.Append(", ")
        strSQL.Append("fontedadonegrito")
        strSQL.Append(", ")
        strSQL.Append("fontedadoitalico")
        strSQL.Append(", ")
        strSQL.Append("fontedadosublinhado")
        strSQL.Append(", ")
        strSQL.Append("fontereferencianegrito")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciaitalico")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentodado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoref")
        strSQL.Append(", ")
        strSQL.Append("usaformula")
        strSQL.Append(", ")
        strSQL.Append("formula")
        strSQL.Append(", ")
        strSQL.Append("mostraredicao")
        strSQL.Append(", ")
        strSQL.Append("rotuloedicao")
        strSQL.Append(", ")
        strSQL.Append("idunidaderesultformula")
        strSQL.Append(", ")
        strSQL.Append("fonteformulanegrito")
        strSQL.Append(", ")
        strSQL.Append("fonteformulaitalico")
        strSQL.Append(", ")
        strSQL.Append("fonteformulasublinhado")
        strSQL.Append(", ")
        strSQL.Append("alinhamentoformula")
        strSQL.Append(", ")
        strSQL.Append("msgerrodadoembranco")
        strSQL.Append(", ")
        strSQL.Append("msgerroformatoerrado")
        strSQL.Append(", ")
        strSQL.Append("permitetextocodificado")
        strSQL.Append(", ")
        strSQL.Append("fontedado")
        strSQL.Append(", ")
        strSQL.Append("fonteformula")
        strSQL.Append(", ")
        strSQL.Append("fontedescricao")
        strSQL.Append(", ")
        strSQL.Append("fontedadocor")
        strSQL.Append(", ")
        strSQL.Append("fonteformulacor")
        strSQL.Append(", ")
        strSQL.Append("fontedescricaocor")
        strSQL.Append(", ")
        strSQL.Append("fontereferencia")
        strSQL.Append(", ")
        strSQL.Append("fontereferenciacor")
        strSQL.Append(", ")
        strSQL.Append("linha")
        strSQL.Append(", ")
        strSQL.Append("colunavlreferencia")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedado")
        strSQL.Append(", ")
        strSQL.Append("tamanhofontedescricao")
        strSQL.Append(", ")
        strSQL.Append("tamanhofonteref")
        strSQL.Append(", ")
        strSQL.Append("idintegracaoresultadopropriedade")
        ' Both ids are Integers joined straight into the text. With origin 12 and destination 40
        ' the statement reads "insert into ... select 40 , ordemimpressao, ... from
        ' jalnenex.tbexameslaudospropriedades where idexamelaudo = 12;".
        strSQL.Append(" from jalnenex.tbexameslaudospropriedades where idexamelaudo = " & pidexamelaudoOrigem & "")
        strSQL.Append(";")

        Dim objCmd As New clsDados

        ' The statement runs once as a whole, so the source rows are read and the new rows written
        ' within that single command.
        objCmd.ExecutarComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Turns a string into a quoted MySQL literal. Single quotes are removed outright rather than
    ''' escaped, so "it's" is stored as 'its'. The rest is passed to MySqlHelper.EscapeString, which
    ''' escapes characters such as backslashes, and the result is wrapped in single quotes.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Dim texto As String = Replace(valor, "'", "")
        ' VB's Replace returns Nothing when its input is Nothing or empty, so this check is what
        ' makes both cases come out as ''.
        If IsNothing(texto) Then
            texto = ""
        End If
        Return "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(texto) & "'"
    End Function
#End Region

End Class
