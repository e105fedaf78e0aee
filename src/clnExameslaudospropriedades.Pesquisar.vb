Imports System.Text

Partial Public Class clnExameslaudospropriedades

    ''' <summary>
    ''' Moves one property row down one line by adding 1 to its linha. Only the row with the given
    ''' id changes, and nothing stops linha from growing. For example, linha 3 becomes 4.
    ''' </summary>
    Public Sub inserirLinha(pidexamelaudopropriedadeOrigem As Int32)
        Dim ObjDados As New clsDados
        Dim Sql As New Text.StringBuilder
        Dim i As Int32 = 0
        Dim lidexamelaudopropriedade As Int32 = 0

        ' The id is put straight into the statement. An id that matches no row updates nothing and
        ' raises no error.
        ObjDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set linha = linha+1 Where idexamelaudopropriedade = " & pidexamelaudopropriedadeOrigem & ";")
    End Sub

    ''' <summary>
    ''' Moves one property row up one line, but linha can never fall below 1.
    ''' </summary>
    Public Sub removerLinha(pidexamelaudopropriedadeOrigem As Int32)
        Dim ObjDados As New clsDados
        Dim Sql As New Text.StringBuilder
        Dim i As Int32 = 0
        Dim lidexamelaudopropriedade As Int32 = 0

        ' The "linha >= 2" condition is the lower bound. Linha 2 becomes 1, while a row already at
        ' 1 is left as it is, so calling this again at the top does nothing.
        ObjDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set linha = linha-1 Where idexamelaudopropriedade = " & pidexamelaudopropriedadeOrigem & " and linha >=2;")
    End Sub

    ''' <summary>
    ''' Shifts a property half a column to the right. Columns are stored as decimals in steps of
    ''' 0.5.
    ''' </summary>
    Public Sub moverParaDireita(pidexamelaudopropriedadeOrigem As Int32)
        Dim ObjDados As New clsDados
        Dim Sql As New Text.StringBuilder
        Dim i As Int32 = 0
        Dim lidexamelaudopropriedade As Int32 = 0

        ' The update only runs while coluna is at most 4, so the highest value reachable this way
        ' is 4.5. For example, 4.0 becomes 4.5, then 4.5 stays at 4.5.
        ObjDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set coluna = coluna+0.5 Where idexamelaudopropriedade = " & pidexamelaudopropriedadeOrigem & " and coluna <= 4;")
    End Sub

    ''' <summary>
    ''' Shifts a property half a column to the left. This mirrors moverParaDireita.
    ''' </summary>
    Public Sub moverParaEsquerda(pidexamelaudopropriedadeOrigem As Int32)
        Dim ObjDados As New clsDados
        Dim Sql As New Text.StringBuilder
        Dim i As Int32 = 0
        Dim lidexamelaudopropriedade As Int32 = 0

        ' The update only runs while coluna is at least 1.5, so the lowest value reachable this
        ' way is 1.0. For example, 1.5 becomes 1.0, then 1.0 stays at 1.0.
        ObjDados.ExecutarComando("update jalnenex.tbexameslaudospropriedades set coluna = coluna-0.5 Where idexamelaudopropriedade = " & pidexamelaudopropriedadeOrigem & " and coluna >= 1.5;")
    End Sub

    ''' <summary>
    ''' Normalises label text and removes some label rows for one laudo, using eleven statements
    ''' that run in the order written. Each statement is limited to rows of the given idexamelaudo.
    ''' </summary>
    Public Sub acertaRotulosGenericos(pidexamelaudo As Int32)
        Dim Sql As New StringBuilder
        Dim Objdados As New clsDados

        ' In LIKE, only % is a wildcard, so the dots are matched as literal characters.
        ' '%EXAME..%' needs "EXAME" followed by two dots somewhere in the descricao.
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'Exame:' where descricao like '%EXAME..%' and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'Material:' where descricao like '%Material...%' and idexamelaudo = " & pidexamelaudo & ";")
        ' This runs after the 'Material:' rename above, so tipo 0 rows that were just renamed are
        ' deleted too. Rows of other tipos keep the new label.
        Objdados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedades where descricao like '%Material%' and tipo = 0 and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedades where descricao like '%Método%' and tipo = 5 and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedades where descricao like '%Metodologia%' and tipo = 5 and idexamelaudo = " & pidexamelaudo & ";")
        ' This rename is limited to tipo 1 rows. The next statement renames rows containing
        ' "Resultado..." of any tipo to 'RESULTADO:'.
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'Resultado' where descricao like '%RESULTADO%' and tipo = 1 and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'RESULTADO:' where descricao like '%Resultado...%' and idexamelaudo = " & pidexamelaudo & ";")

        ' This line and the next cover the mixed-case and upper-case spellings, so both variants
        ' are replaced whether or not the database compares LIKE patterns case-sensitively.
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'Valores de Referência:' where descricao like '%Valor de Referência%' and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("Update jalnenex.tbexameslaudospropriedades set descricao = 'Valores de Referência:' where descricao like '%VALOR DE REFERÊNCIA%' and idexamelaudo = " & pidexamelaudo & ";")

        ' The last two deletes run after every rename. Any tipo 1 row whose descricao still
        ' contains Resultado, including rows just set to 'Resultado' or 'RESULTADO:', is removed.
        ' Rows of other tipos keep their renamed labels.
        Objdados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedades where descricao like '%Resultado%' and tipo = 1 and idexamelaudo = " & pidexamelaudo & ";")
        Objdados.ExecutarComando("delete from jalnenex.tbexameslaudospropriedades where descricao like '%RESULTADO%' and tipo = 1 and idexamelaudo = " & pidexamelaudo & ";")
    End Sub

    ''' <summary>
    ''' Writes only opcoesedicao for the row whose id is held in midexamelaudopropriedade. No other
    ''' column is touched.
    ''' </summary>
    Public Sub EditarOpcoesedicao()
        Dim Sql As New StringBuilder

        Sql.Append("Update jalnenex.tbexameslaudospropriedades ")
        Sql.Append("set ")
        Sql.Append("opcoesedicao=")
        ' Single quotes are doubled, so they are stored unchanged. For example, O'Neil is sent as
        ' 'O''Neil' and saved as O'Neil.
        Sql.Append("'" & Replace(mopcoesedicao, "'", "''") & "'")
        Sql.Append(" where idexamelaudopropriedade = ")
        Sql.Append(midexamelaudopropriedade & ";")

        Dim Objdados As New clsDados
        Objdados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Writes idexamelaudo and the two folha result fields for the row in midexamelaudopropriedade.
    ''' Both text fields are rewritten each time, even when only one has changed.
    ''' </summary>
    Public Sub EditarFolha()
        Dim Sql As New StringBuilder

        Sql.Append("Update jalnenex.tbexameslaudospropriedades ")
        Sql.Append("set ")
        Sql.Append("idexamelaudo=")
        Sql.Append(midexamelaudo)
        Sql.Append(", ")
        Sql.Append("resultadofolha=")
        ' Backslashes are doubled so they stay literal where a backslash is read as an escape
        ' inside string literals. Single quotes are dropped, so it's is saved as its.
        Sql.Append("'" & Replace(Replace(mresultadofolha, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("resultadofolhartf=")
        ' The RTF text is handled differently from the plain text. Backslashes become £ and single
        ' quotes become ¥, so neither character reaches the statement and nothing is deleted.
        Sql.Append("'" & Replace(Replace(mresultadofolhartf, "\", "£"), "'", "¥") & "'")

        Sql.Append(" where idexamelaudopropriedade = ")
        Sql.Append(midexamelaudopropriedade & ";")

        Dim Objdados As New clsDados
        Objdados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Saves the layout fields: print order, column, line and reference column. The row is chosen
    ''' by the argument passed in, not by midexamelaudopropriedade, and the argument text is placed
    ''' directly in the WHERE clause.
    ''' </summary>
    Public Sub EditarLinCol(pidexamelaudopropriedade As String)
        Dim Sql As New StringBuilder

        Sql.Append("Update jalnenex.tbexameslaudospropriedades ")
        Sql.Append("set ")
        Sql.Append("ordemimpressao=")
        Sql.Append(mordemimpressao)
        Sql.Append(", ")
        Sql.Append("coluna=")
        ' The decimal columns go through FormatoDecimalSql, while the integer fields are appended
        ' as they are.
        Sql.Append(FormatoDecimalSql(mcoluna))
        Sql.Append(", ")
        Sql.Append("linha=")
        Sql.Append(mlinha)
        Sql.Append(", ")
        Sql.Append("colunavlreferencia=")
        Sql.Append(FormatoDecimalSql(mcolunavlreferencia))

        ' Each font size is written only when it is greater than 0. If mtamanhofontedado is 0, the
        ' SET clause leaves out tamanhofontedado and the stored size stays as it was.
        If mtamanhofontedado > 0 Then
            Sql.Append(", ")
            Sql.Append("tamanhofontedado=")
            Sql.Append(mtamanhofontedado)
        End If

        If mtamanhofontedescricao > 0 Then
            Sql.Append(", ")
            Sql.Append("tamanhofontedescricao=")
            Sql.Append(mtamanhofontedescricao)
        End If

        If mtamanhofonteref > 0 Then
            Sql.Append(", ")
            Sql.Append("tamanhofonteref=")
            Sql.Append(mtamanhofonteref)
        End If

        Sql.Append(" where idexamelaudopropriedade = ")
        ' With all three font sizes at 0, the statement ends after colunavlreferencia, so the
        ' comma-joined SET list is still valid.
        Sql.Append(pidexamelaudopropriedade & ";")

        Dim Objdados As New clsDados
        Objdados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the single property row whose id is held in midexamelaudopropriedade.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New StringBuilder

        Sql.Append("Delete From jalnenex.tbexameslaudospropriedades ")
        Sql.Append(" where idexamelaudopropriedade=")
        Sql.Append(midexamelaudopropriedade & ";")
        Dim Objdados As New clsDados
        Objdados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Returns (highest printed linha + extra lines) × 17 for one laudo, or 1 when no printed row
    ''' exists.
    ''' </summary>
    Function RetornaQtdLinhas(pidexamelaudo As Integer) As Integer
        Dim sql As New StringBuilder
        Dim lnumlinha As Integer = 1

        sql.Append("select idexamelaudo, linha from tbexameslaudospropriedades where ")
        sql.Append("idexamelaudo = ")
        sql.Append(pidexamelaudo)
        ' A bare "imprimir" in the WHERE clause keeps only rows where that flag is true. LIMIT 1
        ' after the descending sort returns the row with the largest linha.
        sql.Append(" and imprimir order by linha desc limit 1;")
        Dim psqlpropriedades As String = sql.ToString
        Dim DsPropriedades As DataSet
        Dim ObjDados As New clsDados
        DsPropriedades = ObjDados.RetornarDataSet(psqlpropriedades)

        Dim numagrupassinaturas As Integer = 0

        ' When signatures are not grouped, 3 extra lines are added to the count.
        If vAgruparAssinaturas = False Then
            numagrupassinaturas = 3
        End If

        If DsPropriedades.Tables(0).Rows.Count > 0 Then
            ' For example, a largest linha of 10 with vAgruparAssinaturas False gives (10 + 3) ×
            ' 17 = 221. With vAgruparAssinaturas True it gives 10 × 17 = 170.
            lnumlinha = (DsPropriedades.Tables(0).Rows(0)("linha") + numagrupassinaturas) * 17
        End If

        Return lnumlinha
    End Function


    ''' <summary>
    ''' Returns the largest linha over all rows of the laudo, whether or not they print. Returns 1
    ''' when there are no rows.
    ''' </summary>
    Function RetornaUltimaLinha(pidexamelaudo As Integer) As Integer
        Dim sql As New StringBuilder
        Dim lnumlinha As Integer = 1

        sql.Append("select linha from tbexameslaudospropriedades where ")
        sql.Append("idexamelaudo = ")
        sql.Append(pidexamelaudo)
        sql.Append(" order by linha desc limit 1;")
        Dim psqlpropriedades As String = sql.ToString
        Dim DsPropriedades As DataSet
        Dim ObjDados As New clsDados
        DsPropriedades = ObjDados.RetornarDataSet(psqlpropriedades)

        Dim numagrupassinaturas As Integer = 0

        ' A NULL linha on the top row also leaves the default of 1.
        If DsPropriedades.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(DsPropriedades.Tables(0).Rows(0)("linha")) Then
            lnumlinha = DsPropriedades.Tables(0).Rows(0)("linha")
        End If

        Return lnumlinha
    End Function

    ''' <summary>
    ''' Returns the largest ordemimpressao for the laudo, or 1 when it has no rows.
    ''' </summary>
    Function RetornaUltimaOrdem(pidexamelaudo As Integer) As Integer
        Dim sql As New StringBuilder
        Dim lnumlinha As Integer = 1

        sql.Append("select ordemimpressao from tbexameslaudospropriedades where ")
        sql.Append("idexamelaudo = ")
        sql.Append(pidexamelaudo)
        sql.Append("  order by ordemimpressao desc limit 1;")
        Dim psqlpropriedades As String = sql.ToString
        Dim DsPropriedades As DataSet
        Dim ObjDados As New clsDados
        DsPropriedades = ObjDados.RetornarDataSet(psqlpropriedades)

        Dim numagrupassinaturas As Integer = 0

        ' The top ordemimpressao is used as it is, with no DBNull check.
        If DsPropriedades.Tables(0).Rows.Count > 0 Then
            lnumlinha = DsPropriedades.Tables(0).Rows(0)("ordemimpressao")
        End If

        Return lnumlinha
    End Function

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from raw text. For example, Campo "a.idexamelaudo",
    ''' Parametro "=" and Valor "5" give "where a.idexamelaudo = 5". Text values must already be
    ''' quoted by the caller.
    ''' </summary>
    Function Pesquisar2(ByVal Campo As String, _
                       ByVal Parametro As String, _
                       ByVal Valor As String, _
                       ByVal tipo As String, pTipoLeiaute As String) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet


        ' The left joins keep every property row. cultura and qtdparciais come back NULL when no
        ' laudo or exame matches.
        Sql.Append("Select a.*, c.cultura, c.qtdparciais From tbexameslaudospropriedades as a left join tbexameslaudos b on b.idexamelaudo = a.idexamelaudo ")
        Sql.Append("left join tbexames c on c.idexame = b.idexame ")
        ' idexamelaudo exists in both a and b, so Campo must carry a prefix such as "a." for that
        ' column.
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        ' pTipoLeiaute must not be Nothing, because calling ToUpper on it would throw. Any casing
        ' of "folha" skips the filter; any other value keeps only rows that have a coluna.
        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function


    ''' <summary>
    ''' Runs the same generic "where Campo Parametro Valor" filter on the property table alone, with
    ''' no joins and no ordering.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, _
                           ByVal Parametro As String, _
                           ByVal Valor As String, _
                           ByVal tipo As String, pTipoLeiaute As String) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet


        Sql.Append("Select * From jalnenex.tbexameslaudospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        ' AND binds more tightly than OR. If Valor contains an OR, this condition applies only to
        ' its last term unless the caller wraps Valor in parentheses.
        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function


    ''' <summary>
    ''' Works like Pesquisar but adds an equality filter on tipo, taken from pTipo rather than from
    ''' the string parameter tipo.
    ''' </summary>
    Function PesquisarT(ByVal Campo As String, _
                           ByVal Parametro As String, _
                           ByVal Valor As String, _
                           ByVal tipo As String, pTipoLeiaute As String, pTipo As Integer) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet


        Sql.Append("Select * From jalnenex.tbexameslaudospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        ' pTipo is an Integer, so it goes into the statement as a plain number.
        Sql.Append(" and  tipo = " & pTipo & " ")

        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function


    ''' <summary>
    ''' Works like Pesquisar but keeps only rows whose tipo is 11 or 12.
    ''' </summary>
    Function PesquisarG(ByVal Campo As String, _
                           ByVal Parametro As String, _
                           ByVal Valor As String, _
                           ByVal tipo As String, pTipoLeiaute As String) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet


        Sql.Append("Select * From jalnenex.tbexameslaudospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        ' The parentheses are required. Without them, every tipo 12 row would match regardless of
        ' the Campo filter and the coluna check.
        Sql.Append(" and  (tipo = 11 or tipo = 12) ")


        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function

    ''' <summary>
    ''' Lists properties in print order for the grid, always limited to one laudo.
    ''' </summary>
    Function PesquisarGrid(ByVal Campo As String, _
                       ByVal Parametro As String, _
                       ByVal Valor As String, _
                       ByVal tipo As String, ByVal pidexamelaudo As String, pTipoLeiaute As String) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet

        Sql.Append("Select * From jalnenex.tbexameslaudospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        ' When Campo is literally "idexamelaudo", the caller's own filter already picks the laudo,
        ' so the extra condition is skipped. Any other Campo also gets "idexamelaudo =
        ' pidexamelaudo".
        If Campo <> "idexamelaudo" Then
            Sql.Append(" and idexamelaudo = " & pidexamelaudo & " ")
        End If

        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        ' ORDER BY has to come after every WHERE condition, so it is appended last.
        Sql.Append(" order by ordemimpressao ")

        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function

    ''' <summary>
    ''' Unlike PesquisarGrid, this does not add an idexamelaudo condition. pidexamelaudo is not used
    ''' in the statement, so the caller's filter must limit the rows.
    ''' </summary>
    Function PesquisarPreview(ByVal Campo As String, _
                       ByVal Parametro As String, _
                       ByVal Valor As String, _
                       ByVal tipo As String, ByVal pidexamelaudo As String, pTipoLeiaute As String) As DataSet

        Dim Sql As New System.Text.StringBuilder
        Dim Ds As DataSet


        Sql.Append("Select * From jalnenex.tbexameslaudospropriedades ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        If pTipoLeiaute.ToUpper <> "FOLHA" Then
            Sql.Append(" and coluna is not null ")
        End If

        ' Within the same ordemimpressao, rows come out left to right by coluna.
        Sql.Append(" order by ordemimpressao, coluna ")

        Dim Select_Renamed As String
        Select_Renamed = Sql.ToString

        Dim Objdados As New clsDados
        Ds = Objdados.RetornarDataSet(Select_Renamed)

        Return Ds

    End Function

    ''' <summary>
    ''' Returns the length of the longest unit sigla used by the laudo's properties, and never less
    ''' than 1.
    ''' </summary>
    Function maiorTamanhoUnidade(pidexamelaudo As Integer) As Integer

        Dim sql As String
        Dim tamanho As Integer = 1
        Dim i As Integer

        ' The inner join leaves out properties whose idunidadedadopadrao matches no unit, so they
        ' don't count.
        sql = "Select b.sigla, a.tamanho From jalnenex.tbexameslaudospropriedades as a " & _
            "inner join jalnenex.tbunidades as b on a.idunidadedadopadrao = b.idunidade " & _
            "where idexamelaudo = " & pidexamelaudo & " "

        Dim Objdados As New clsDados
        Dim Ds As DataSet
        Ds = Objdados.RetornarDataSet(sql)

        NumRegistros = Ds.Tables(0).Rows.Count

        ' Sets the non-local NumRegistros as it goes. For example, siglas "mg/dL" and "%" give 5,
        ' and no rows give 1.
        For i = 0 To NumRegistros - 1
            If Ds.Tables(0).Rows(i)("sigla").ToString.Length > tamanho Then
                tamanho = Ds.Tables(0).Rows(i)("sigla").ToString.Length
            End If
        Next

        Ds.Dispose()

        Return tamanho

    End Function

    ''' <summary>
    ''' Returns the largest tamanho among the laudo's rows in exactly the given column. Returns 1
    ''' when there is no such row or the value is NULL.
    ''' </summary>
    Function maiorTamanho(pidexamelaudo As Integer, pcoluna As Decimal) As Integer
        Dim sql As String
        Dim tamanho As Integer = 1

        ' The column is compared with =, so pcoluna 1.5 matches only rows stored at 1.5, not 1.0
        ' or 2.0.
        sql = "select coluna, tamanho as tam from tbexameslaudospropriedades where idexamelaudo = " & pidexamelaudo & _
        " and coluna = " & FormatoDecimalSql(pcoluna) & " order by tamanho desc limit 1;"

        Dim Objdados As New clsDados
        Dim Ds As DataSet
        Ds = Objdados.RetornarDataSet(sql)

        NumRegistros = Ds.Tables(0).Rows.Count

        ' NumRegistros is assigned here too, so after the call it holds this query's row count of
        ' 0 or 1.
        If NumRegistros > 0 Then
            If IsDBNull(Ds.Tables(0).Rows(0)("tam")) = False Then
                tamanho = Ds.Tables(0).Rows(0)("tam")
            End If

        End If

        Ds.Dispose()

        Return tamanho
    End Function

    ''' <summary>
    ''' Returns the largest linha for the laudo, or 1 when it has no rows.
    ''' </summary>
    Function maiorLinha(pidexamelaudo As Integer) As Integer

        Dim sql As String
        Dim tamanho As Integer = 1
        Dim i As Integer

        sql = "Select a.linha From jalnenex.tbexameslaudospropriedades as a " & _
            " where idexamelaudo = " & pidexamelaudo & " order by a.linha desc limit 1"

        Dim Objdados As New clsDados
        Dim Ds As DataSet
        Ds = Objdados.RetornarDataSet(sql)

        NumRegistros = Ds.Tables(0).Rows.Count

        ' There is no DBNull check here, unlike RetornaUltimaLinha.
        If NumRegistros > 0 Then
            tamanho = Ds.Tables(0).Rows(0)("linha")
        End If

        Ds.Dispose()

        Return tamanho

    End Function

    ''' <summary>
    ''' Returns True when the laudo has at least one tipo 10 row whose grafico flag is true.
    ''' </summary>
    Function PossuiGrafico(ByVal pidexamelaudo As Integer) As Boolean
        Dim sql As String
        Dim ret As Boolean = False

        ' Only whether a row exists matters; the grafico value returned is not read.
        sql = "Select grafico From jalnenex.tbexameslaudospropriedades " & _
            "where idexamelaudo = " & pidexamelaudo & " and tipo = 10 and grafico "

        Dim Objdados As New clsDados
        Dim Ds As DataSet
        Ds = Objdados.RetornarDataSet(sql)

        ret = (Ds.Tables(0).Rows.Count > 0)

        Ds.Dispose()

        Return ret

    End Function

    ''' <summary>
    ''' Copies each row of an export DataSet into a new property object. Each source column is
    ''' mapped to a property with a different name, for example tipoleiaute to tipo and notaderodape
    ''' to msgerrodadoembranco.
    ''' </summary>
    Function CarregarPropriedades(dsExport As DataSet) As List(Of clnExameslaudospropriedades)
        Dim ListPropriedades As New List(Of clnExameslaudospropriedades)
        ' A missing DataSet, missing table or empty table gives an empty list rather than Nothing.
        If dsExport Is Nothing OrElse dsExport.Tables.Count = 0 OrElse dsExport.Tables(0).Rows.Count = 0 Then Return ListPropriedades

        For Each Row As DataRow In dsExport.Tables(0).Rows
            Dim cPropriedade As New clnExameslaudospropriedades
            If Not IsDBNull(Row("descricao")) Then cPropriedade.descricao = Row("descricao").ToString
            ' Every column named in the loop must exist in the table, or DataRow indexing throws.
            ' Only NULL values are skipped, and a skipped property keeps its default.
            If Not IsDBNull(Row("tipoleiaute")) Then cPropriedade.tipo = Convert.ToInt32(Row("tipoleiaute"))
            If Not IsDBNull(Row("notaderodape")) Then cPropriedade.msgerrodadoembranco = Row("notaderodape").ToString
            If Not IsDBNull(Row("observacaocoleta")) Then cPropriedade.msgerroformatoerrado = Row("observacaocoleta").ToString
            If Not IsDBNull(Row("agrupar")) Then cPropriedade.alinhamentodado = Convert.ToInt32(Row("agrupar"))
            ' Convert.ToInt32 throws on text that is not numeric, so ativo and the other integer
            ' columns must hold numbers or NULL.
            If Not IsDBNull(Row("ativo")) Then cPropriedade.imprimir = Convert.ToInt32(Row("ativo"))
            If Not IsDBNull(Row("volumelaboratorial")) Then cPropriedade.dadopadrao = Row("volumelaboratorial").ToString
            If Not IsDBNull(Row("armazenamento")) Then cPropriedade.opcoesedicao = Row("armazenamento").ToString
            If Not IsDBNull(Row("interferentes")) Then cPropriedade.formula = Row("interferentes").ToString
            If Not IsDBNull(Row("modelo")) Then cPropriedade.resultadofolha = Row("modelo").ToString
            If Not IsDBNull(Row("descmetodologia")) Then cPropriedade.resultadofolhartf = Row("descmetodologia").ToString
            If Not IsDBNull(Row("descequipamento")) Then cPropriedade.fontedado = Row("descequipamento").ToString
            If Not IsDBNull(Row("descmaterial")) Then cPropriedade.fontedescricao = Row("descmaterial").ToString
            If Not IsDBNull(Row("vet")) Then cPropriedade.fontereferencia = Row("vet").ToString
            ' One object is added for each row, in the order the rows appear in the table, so the
            ' list has the same count as Rows.
            ListPropriedades.Add(cPropriedade)
        Next

        Return ListPropriedades
    End Function

End Class
