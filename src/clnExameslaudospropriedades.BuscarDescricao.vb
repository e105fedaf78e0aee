' Looks up one property row of an exam report in the MySQL table tbexameslaudospropriedades by its
' report id and its description text, and loads that row's columns into the partial class's
' members. BuscarPropriedade2 builds the query, hands it to clsDados.RetornarDataSet, records the
' row count in NumRegistros and then copies the first row field by field. Callers read
' NumRegistros after the call to tell whether the members now hold that row's data or were left as
' they were before the call.
Imports MySql.Data.MySqlClient

Partial Public Class clnExameslaudospropriedades

    ''' <summary>
    ''' pDescricao is typed Object and passed through Convert.ToString before escaping, so the
    ''' caller may hand in a string or any other value whose text form is the description to match.
    ''' pIdexamelaudo is an Integer, so it reaches the SQL as plain digits. Nothing is returned: the
    ''' result is the value of NumRegistros plus the members filled in below.
    ''' </summary>
    Public Sub BuscarPropriedade2(pIdexamelaudo As Integer, pDescricao As Object)
        ' The integer goes into the SQL text unquoted, while the description is wrapped in single
        ' quotes after MySqlHelper.EscapeString has backslash-escaped any quotes and backslashes
        ' in it, so the text stays inside its literal. Example: 12 and "Peso" give "Select * From
        ' jalnenex.tbexameslaudospropriedades Where idexamelaudo = 12 and descricao ='Peso';", and
        ' O'Brien becomes O\'Brien. Select * brings every column of the table, which is what lets
        ' the copy below name each column it needs.
        Dim sSQL As String = "Select * From jalnenex.tbexameslaudospropriedades Where idexamelaudo = " & pIdexamelaudo & " and descricao ='" & MySqlHelper.EscapeString(Convert.ToString(pDescricao)) & "';"
        Dim dsDradosgraf As DataSet
        Dim clDados As New clsDados
        ' Only the first table of the returned DataSet is read from here on.
        dsDradosgraf = clDados.RetornarDataSet(sSQL)
        ' NumRegistros is overwritten on every call, including with 0, so it always reflects this
        ' lookup and not an earlier one.
        NumRegistros = dsDradosgraf.Tables(0).Rows.Count

        ' With no matching row every member keeps whatever value it held before the call. With
        ' several matches only the first row is used, and because the query has no ORDER BY, which
        ' row comes first is left to the database.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull, so a NULL in the database leaves
            ' the member's previous value in place rather than clearing it. An object reused
            ' across lookups can therefore mix fields from an older row with this one. Reading a
            ' column name that is not in the result raises an exception from DataRow, so every
            ' name used here must exist in the table.
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idexamelaudopropriedade")) Then idexamelaudopropriedade = dsDradosgraf.Tables(0).Rows.Item(0)("idexamelaudopropriedade")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idexamelaudo")) Then idexamelaudo = dsDradosgraf.Tables(0).Rows.Item(0)("idexamelaudo")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("ordemimpressao")) Then ordemimpressao = dsDradosgraf.Tables(0).Rows.Item(0)("ordemimpressao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("coluna")) Then coluna = dsDradosgraf.Tables(0).Rows.Item(0)("coluna")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("imprimir")) Then imprimir = dsDradosgraf.Tables(0).Rows.Item(0)("imprimir")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("editar")) Then editar = dsDradosgraf.Tables(0).Rows.Item(0)("editar")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("grafico")) Then grafico = dsDradosgraf.Tables(0).Rows.Item(0)("grafico")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("obrigatorio")) Then obrigatorio = dsDradosgraf.Tables(0).Rows.Item(0)("obrigatorio")
            ' descricao is taken from the stored row, which the WHERE clause has already compared
            ' against pDescricao.
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("descricao")) Then descricao = dsDradosgraf.Tables(0).Rows.Item(0)("descricao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaonegrito")) Then fontedescricaonegrito = dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaonegrito")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaoitalico")) Then fontedescricaoitalico = dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaoitalico")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaosublinhado")) Then fontedescricaosublinhado = dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaosublinhado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentodescricao")) Then alinhamentodescricao = dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentodescricao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tipo")) Then tipo = dsDradosgraf.Tables(0).Rows.Item(0)("tipo")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tipodado")) Then tipodado = dsDradosgraf.Tables(0).Rows.Item(0)("tipodado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tamanho")) Then tamanho = dsDradosgraf.Tables(0).Rows.Item(0)("tamanho")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("dadopadrao")) Then dadopadrao = dsDradosgraf.Tables(0).Rows.Item(0)("dadopadrao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("abrev")) Then abrev = dsDradosgraf.Tables(0).Rows.Item(0)("abrev")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idunidadedadopadrao")) Then idunidadedadopadrao = dsDradosgraf.Tables(0).Rows.Item(0)("idunidadedadopadrao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("resultadofolhartf")) Then resultadofolhartf = dsDradosgraf.Tables(0).Rows.Item(0)("resultadofolhartf")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("resultadofolha")) Then resultadofolha = dsDradosgraf.Tables(0).Rows.Item(0)("resultadofolha")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idunidade")) Then idunidade = dsDradosgraf.Tables(0).Rows.Item(0)("idunidade")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedadonegrito")) Then fontedadonegrito = dsDradosgraf.Tables(0).Rows.Item(0)("fontedadonegrito")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedadoitalico")) Then fontedadoitalico = dsDradosgraf.Tables(0).Rows.Item(0)("fontedadoitalico")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedadosublinhado")) Then fontedadosublinhado = dsDradosgraf.Tables(0).Rows.Item(0)("fontedadosublinhado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontereferencianegrito")) Then fontereferencianegrito = dsDradosgraf.Tables(0).Rows.Item(0)("fontereferencianegrito")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciaitalico")) Then fontereferenciaitalico = dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciaitalico")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciasublinhado")) Then fontereferenciasublinhado = dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciasublinhado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentodado")) Then alinhamentodado = dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentodado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentoref")) Then alinhamentoref = dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentoref")
            ' usaformula and formula are copied independently, so a row may carry a formula text
            ' whatever its usaformula value, and a NULL formula keeps the old one.
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("usaformula")) Then usaformula = dsDradosgraf.Tables(0).Rows.Item(0)("usaformula")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("formula")) Then formula = dsDradosgraf.Tables(0).Rows.Item(0)("formula")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("mostraredicao")) Then mostraredicao = dsDradosgraf.Tables(0).Rows.Item(0)("mostraredicao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("rotuloedicao")) Then rotuloedicao = dsDradosgraf.Tables(0).Rows.Item(0)("rotuloedicao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idunidaderesultformula")) Then idunidaderesultformula = dsDradosgraf.Tables(0).Rows.Item(0)("idunidaderesultformula")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulanegrito")) Then fonteformulanegrito = dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulanegrito")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulaitalico")) Then fonteformulaitalico = dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulaitalico")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulasublinhado")) Then fonteformulasublinhado = dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulasublinhado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentoformula")) Then alinhamentoformula = dsDradosgraf.Tables(0).Rows.Item(0)("alinhamentoformula")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("msgerrodadoembranco")) Then msgerrodadoembranco = dsDradosgraf.Tables(0).Rows.Item(0)("msgerrodadoembranco")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("msgerroformatoerrado")) Then msgerroformatoerrado = dsDradosgraf.Tables(0).Rows.Item(0)("msgerroformatoerrado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("permitetextocodificado")) Then permitetextocodificado = dsDradosgraf.Tables(0).Rows.Item(0)("permitetextocodificado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedado")) Then fontedado = dsDradosgraf.Tables(0).Rows.Item(0)("fontedado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fonteformula")) Then fonteformula = dsDradosgraf.Tables(0).Rows.Item(0)("fonteformula")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricao")) Then fontedescricao = dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedadocor")) Then fontedadocor = dsDradosgraf.Tables(0).Rows.Item(0)("fontedadocor")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulacor")) Then fonteformulacor = dsDradosgraf.Tables(0).Rows.Item(0)("fonteformulacor")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaocor")) Then fontedescricaocor = dsDradosgraf.Tables(0).Rows.Item(0)("fontedescricaocor")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontereferencia")) Then fontereferencia = dsDradosgraf.Tables(0).Rows.Item(0)("fontereferencia")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciacor")) Then fontereferenciacor = dsDradosgraf.Tables(0).Rows.Item(0)("fontereferenciacor")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("linha")) Then linha = dsDradosgraf.Tables(0).Rows.Item(0)("linha")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("colunavlreferencia")) Then colunavlreferencia = dsDradosgraf.Tables(0).Rows.Item(0)("colunavlreferencia")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofontedado")) Then tamanhofontedado = dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofontedado")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofontedescricao")) Then tamanhofontedescricao = dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofontedescricao")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofonteref")) Then tamanhofonteref = dsDradosgraf.Tables(0).Rows.Item(0)("tamanhofonteref")
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("idintegracaoresultadopropriedade")) Then idintegracaoresultadopropriedade = dsDradosgraf.Tables(0).Rows.Item(0)("idintegracaoresultadopropriedade")
            ' opcoesedicao is the last column copied. A column added to the table is not loaded
            ' into any member unless a line like these is added for it.
            If Not IsDBNull(dsDradosgraf.Tables(0).Rows.Item(0)("opcoesedicao")) Then opcoesedicao = dsDradosgraf.Tables(0).Rows.Item(0)("opcoesedicao")
        End If
        ' The DataSet is released once the member values have been copied out of it. The members
        ' keep their values after this call because they were assigned before Dispose ran.
        dsDradosgraf.Dispose()
    End Sub

End Class
