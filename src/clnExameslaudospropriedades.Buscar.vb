Partial Public Class clnExameslaudospropriedades

    ''' <summary>
    ''' Loads one row of jalnenex.tbexameslaudospropriedades into this object's fields, picking the
    ''' row by equality on the column named in Campo. Callers read NumRegistros afterwards to learn
    ''' whether anything matched, since the fields carry the row's values only when it is above
    ''' zero.
    ''' </summary>
    Public Overloads Sub Buscar(Campo As String, ValorAProcurar As Object)

        Dim sSQL As String
        Dim TipoValor As System.Type
        ' ValorAProcurar must not be Nothing, because GetType on it throws before any query is
        ' built. Its runtime type alone decides how the value is written into the SQL text.
        TipoValor = ValorAProcurar.GetType

        ' String and Char values go inside single quotes, wrapped around what EscapaTextoSQL
        ' returns for them. Any other type, such as Integer, is appended bare by the Else branch.
        If (TipoValor.ToString = "System.String" Or TipoValor.ToString = "System.Char") Then
            sSQL = "Select * From jalnenex.tbexameslaudospropriedades Where " + Campo + "='" & EscapaTextoSQL(ValorAProcurar) & "'"
        Else
            ' For example, Buscar("idexamelaudo", 12) yields Select * From
            ' jalnenex.tbexameslaudospropriedades Where idexamelaudo=12. Campo is pasted in as it
            ' stands, so it has to be an existing column name of that table.
            sSQL = "Select * From jalnenex.tbexameslaudospropriedades Where " + Campo + "=" & ValorAProcurar & ""
        End If

        Dim MyData As System.Data.DataSet
        Dim objDados As New clsDados
        ' RetornarDataSet runs the built text, and only its first table, Tables(0), is read from
        ' here on.
        MyData = objDados.RetornarDataSet(sSQL)
        ' NumRegistros counts every matching row, even though only the first is copied into
        ' fields. With no match it becomes 0 and every field keeps whatever value it had before
        ' the call.
        NumRegistros = MyData.Tables(0).Rows.Count
        ' The query has no ORDER BY, so when several rows match, the row loaded is whichever one
        ' the database returns first.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A NULL column leaves the field
            ' unchanged, so after several searches on one object a field may still hold a value
            ' from a previous row.
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idexamelaudopropriedade")) Then idexamelaudopropriedade = CInt(MyData.Tables(0).Rows(0)("idexamelaudopropriedade"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idexamelaudo")) Then idexamelaudo = CInt(MyData.Tables(0).Rows(0)("idexamelaudo"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("ordemimpressao")) Then ordemimpressao = CInt(MyData.Tables(0).Rows(0)("ordemimpressao"))
            ' coluna, tamanho and colunavlreferencia are read with CDbl and are the only
            ' fractional fields. The flags, ids and font sizes use CInt, which rounds any
            ' fractional database value to a whole number.
            If Not IsDBNull(MyData.Tables(0).Rows(0)("coluna")) Then coluna = CDbl(MyData.Tables(0).Rows(0)("coluna"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("imprimir")) Then imprimir = CInt(MyData.Tables(0).Rows(0)("imprimir"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("editar")) Then editar = CInt(MyData.Tables(0).Rows(0)("editar"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("grafico")) Then grafico = CInt(MyData.Tables(0).Rows(0)("grafico"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("obrigatorio")) Then obrigatorio = CInt(MyData.Tables(0).Rows(0)("obrigatorio"))
            ' Text columns use CStr, so an empty string in the database arrives as an empty
            ' string, unlike NULL, which leaves the field untouched.
            If Not IsDBNull(MyData.Tables(0).Rows(0)("descricao")) Then descricao = CStr(MyData.Tables(0).Rows(0)("descricao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedescricaonegrito")) Then fontedescricaonegrito = CInt(MyData.Tables(0).Rows(0)("fontedescricaonegrito"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedescricaoitalico")) Then fontedescricaoitalico = CInt(MyData.Tables(0).Rows(0)("fontedescricaoitalico"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedescricaosublinhado")) Then fontedescricaosublinhado = CInt(MyData.Tables(0).Rows(0)("fontedescricaosublinhado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("alinhamentodescricao")) Then alinhamentodescricao = CInt(MyData.Tables(0).Rows(0)("alinhamentodescricao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tipo")) Then tipo = CInt(MyData.Tables(0).Rows(0)("tipo"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tipodado")) Then tipodado = CInt(MyData.Tables(0).Rows(0)("tipodado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tamanho")) Then tamanho = CDbl(MyData.Tables(0).Rows(0)("tamanho"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("dadopadrao")) Then dadopadrao = CStr(MyData.Tables(0).Rows(0)("dadopadrao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("abrev")) Then abrev = CStr(MyData.Tables(0).Rows(0)("abrev"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idunidadedadopadrao")) Then idunidadedadopadrao = CInt(MyData.Tables(0).Rows(0)("idunidadedadopadrao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("resultadofolha")) Then resultadofolha = CStr(MyData.Tables(0).Rows(0)("resultadofolha"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("resultadofolhartf")) Then resultadofolhartf = CStr(MyData.Tables(0).Rows(0)("resultadofolhartf"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idunidade")) Then idunidade = CInt(MyData.Tables(0).Rows(0)("idunidade"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedadonegrito")) Then fontedadonegrito = CInt(MyData.Tables(0).Rows(0)("fontedadonegrito"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedadoitalico")) Then fontedadoitalico = CInt(MyData.Tables(0).Rows(0)("fontedadoitalico"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedadosublinhado")) Then fontedadosublinhado = CInt(MyData.Tables(0).Rows(0)("fontedadosublinhado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontereferencianegrito")) Then fontereferencianegrito = CInt(MyData.Tables(0).Rows(0)("fontereferencianegrito"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontereferenciaitalico")) Then fontereferenciaitalico = CInt(MyData.Tables(0).Rows(0)("fontereferenciaitalico"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontereferenciasublinhado")) Then fontereferenciasublinhado = CInt(MyData.Tables(0).Rows(0)("fontereferenciasublinhado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("alinhamentodado")) Then alinhamentodado = CInt(MyData.Tables(0).Rows(0)("alinhamentodado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("alinhamentoref")) Then alinhamentoref = CInt(MyData.Tables(0).Rows(0)("alinhamentoref"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("usaformula")) Then usaformula = CInt(MyData.Tables(0).Rows(0)("usaformula"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("formula")) Then formula = CStr(MyData.Tables(0).Rows(0)("formula"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("mostraredicao")) Then mostraredicao = CInt(MyData.Tables(0).Rows(0)("mostraredicao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("rotuloedicao")) Then rotuloedicao = CStr(MyData.Tables(0).Rows(0)("rotuloedicao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idunidaderesultformula")) Then idunidaderesultformula = CInt(MyData.Tables(0).Rows(0)("idunidaderesultformula"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fonteformulanegrito")) Then fonteformulanegrito = CInt(MyData.Tables(0).Rows(0)("fonteformulanegrito"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fonteformulaitalico")) Then fonteformulaitalico = CInt(MyData.Tables(0).Rows(0)("fonteformulaitalico"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fonteformulasublinhado")) Then fonteformulasublinhado = CInt(MyData.Tables(0).Rows(0)("fonteformulasublinhado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("alinhamentoformula")) Then alinhamentoformula = CInt(MyData.Tables(0).Rows(0)("alinhamentoformula"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("msgerrodadoembranco")) Then msgerrodadoembranco = CStr(MyData.Tables(0).Rows(0)("msgerrodadoembranco"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("msgerroformatoerrado")) Then msgerroformatoerrado = CStr(MyData.Tables(0).Rows(0)("msgerroformatoerrado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("permitetextocodificado")) Then permitetextocodificado = CStr(MyData.Tables(0).Rows(0)("permitetextocodificado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedado")) Then fontedado = CStr(MyData.Tables(0).Rows(0)("fontedado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fonteformula")) Then fonteformula = CStr(MyData.Tables(0).Rows(0)("fonteformula"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedescricao")) Then fontedescricao = CStr(MyData.Tables(0).Rows(0)("fontedescricao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedadocor")) Then fontedadocor = CStr(MyData.Tables(0).Rows(0)("fontedadocor"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fonteformulacor")) Then fonteformulacor = CStr(MyData.Tables(0).Rows(0)("fonteformulacor"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontedescricaocor")) Then fontedescricaocor = CStr(MyData.Tables(0).Rows(0)("fontedescricaocor"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontereferencia")) Then fontereferencia = CStr(MyData.Tables(0).Rows(0)("fontereferencia"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("fontereferenciacor")) Then fontereferenciacor = CStr(MyData.Tables(0).Rows(0)("fontereferenciacor"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("linha")) Then linha = CInt(MyData.Tables(0).Rows(0)("linha"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("colunavlreferencia")) Then colunavlreferencia = CDbl(MyData.Tables(0).Rows(0)("colunavlreferencia"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tamanhofontedado")) Then tamanhofontedado = CInt(MyData.Tables(0).Rows(0)("tamanhofontedado"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tamanhofontedescricao")) Then tamanhofontedescricao = CInt(MyData.Tables(0).Rows(0)("tamanhofontedescricao"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("tamanhofonteref")) Then tamanhofonteref = CInt(MyData.Tables(0).Rows(0)("tamanhofonteref"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idintegracaoresultadopropriedade")) Then idintegracaoresultadopropriedade = CInt(MyData.Tables(0).Rows(0)("idintegracaoresultadopropriedade"))
            ' opcoesedicao is the last column copied, and any column of the row not named above is
            ' ignored by this method.
            If Not IsDBNull(MyData.Tables(0).Rows(0)("opcoesedicao")) Then opcoesedicao = CStr(MyData.Tables(0).Rows(0)("opcoesedicao"))
        End If
    End Sub
    ''' <summary>
    ''' Loads only idexamelaudopropriedade, resultadofolha and resultadofolhartf from the matching
    ''' row, leaving every other field of the object as it was. The value is quoted or appended bare
    ''' by the same type test as Buscar, and Nothing throws here in the same way.
    ''' </summary>
    Public Overloads Sub BuscarFolha(Campo As String, ValorAProcurar As Object)

        Dim sSQL As String
        Dim TipoValor As System.Type
        TipoValor = ValorAProcurar.GetType

        ' The order by ... desc limit 1 suffix makes the row with the highest
        ' idexamelaudopropriedade win: if rows with ids 5 and 9 both match, row 9 is loaded.
        If (TipoValor.ToString = "System.String" Or TipoValor.ToString = "System.Char") Then
            sSQL = "Select * From jalnenex.tbexameslaudospropriedades Where " + Campo + "='" & EscapaTextoSQL(ValorAProcurar) & "' order by idexamelaudopropriedade desc limit 1"
        Else
            sSQL = "Select * From jalnenex.tbexameslaudospropriedades Where " + Campo + "=" & ValorAProcurar & " order by idexamelaudopropriedade desc limit 1"
        End If

        Dim MyData As System.Data.DataSet
        Dim objDados As New clsDados
        MyData = objDados.RetornarDataSet(sSQL)
        ' Because of limit 1, NumRegistros here is only ever 0 or 1, not the number of matches as
        ' in Buscar.
        NumRegistros = MyData.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(MyData.Tables(0).Rows(0)("idexamelaudopropriedade")) Then idexamelaudopropriedade = CInt(MyData.Tables(0).Rows(0)("idexamelaudopropriedade"))
            If Not IsDBNull(MyData.Tables(0).Rows(0)("resultadofolha")) Then resultadofolha = CStr(MyData.Tables(0).Rows(0)("resultadofolha"))
            ' Before storing, every £ in the text becomes a backslash and every ¥ a single quote;
            ' for example £b ¥x¥ turns into \b 'x'. Only resultadofolhartf is mapped this way,
            ' while resultadofolha is copied as read.
            If Not IsDBNull(MyData.Tables(0).Rows(0)("resultadofolhartf")) Then resultadofolhartf = Replace(Replace(CStr(MyData.Tables(0).Rows(0)("resultadofolhartf")), "£", "\"), "¥", "'")
        End If
    End Sub

End Class
