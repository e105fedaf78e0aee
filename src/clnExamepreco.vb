Imports System.Data.SqlClient
Imports System.Text
Imports MySql.Data.MySqlClient
Imports MySql

''' <summary>
''' Holds one row of jalnenex.tbexamepreco in private fields behind public properties. The Buscar
''' methods copy the first matching row into those fields, and Gravar, Editar and Excluir build SQL
''' from the same fields, so an object loaded by a lookup can be edited or deleted directly.
''' </summary>
Public Class clnExamepreco

    ''' <summary>
    ''' Key of the loaded row. It is filled by the lookups, and Editar and Excluir use it as their
    ''' only WHERE condition, so it must hold the right key before either is called.
    ''' </summary>
    Dim midexamepreco As Integer
    Dim midexame As Integer
    Dim midtabeladeprecos As Integer
    Dim midconvenio As Integer
    Dim miniciovigencia As Date
    Dim mfinalvigencia As Date
    Dim mqtdch As Decimal
    Dim mvalorreal As Decimal
    ''' <summary>
    ''' Set by Buscar and BuscarPreco from the vigency dates compared with today.
    ''' BuscarConvenioPreco never touches it, so after that call it keeps whatever an earlier lookup
    ''' left.
    ''' </summary>
    Dim memvigencia As Boolean
    ''' <summary>
    ''' Row count of the last lookup. The lookups copy only the first row, so a value above 1 means
    ''' other matches were ignored.
    ''' </summary>
    Dim mNumRegistros As Double

    Public Property idexamepreco() As Integer
        Get
            Return midexamepreco
        End Get
        Set(ByVal value As Integer)
            midexamepreco = value
        End Set
    End Property
    ''' <summary>
    ''' The field is Boolean but the property is Integer, so VB converts between them: reading gives
    ''' -1 for True and 0 for False, and setting any nonzero value stores True.
    ''' </summary>
    Public Property emvigencia() As Integer
        Get
            Return memvigencia
        End Get
        Set(ByVal value As Integer)
            memvigencia = value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal value As Integer)
            midexame = value
        End Set
    End Property

    Public Property idtabeladeprecos() As Integer
        Get
            Return midtabeladeprecos
        End Get
        Set(ByVal value As Integer)
            midtabeladeprecos = value
        End Set
    End Property

    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property

    Public Property iniciovigencia() As Date
        Get
            Return miniciovigencia
        End Get
        Set(ByVal value As Date)
            miniciovigencia = value
        End Set
    End Property

    Public Property finalvigencia() As Date
        Get
            Return mfinalvigencia
        End Get
        Set(ByVal value As Date)
            mfinalvigencia = value
        End Set
    End Property

    Public Property qtdch() As Decimal
        Get
            Return mqtdch
        End Get
        Set(ByVal value As Decimal)
            mqtdch = value
        End Set
    End Property

    Public Property valorreal() As Decimal
        Get
            Return mvalorreal
        End Get
        Set(ByVal value As Decimal)
            mvalorreal = value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest idexamepreco in the table, or 1 when RetornarIdNumerico gives 0. Gravar
    ''' calls it right after its insert to get the key of the newest row.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim TmpSqlCod As String = "select idexamepreco from tbexamepreco order by idexamepreco desc limit 1"
        Dim lCampo As Integer
        Dim TmpDados As New clsDados
        lCampo = TmpDados.RetornarIdNumerico(TmpSqlCod)

        If lCampo = 0 Then
            lCampo = 1
        End If

        Return lCampo
    End Function

    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar. Campo goes into the SQL text
    ''' unchanged, so it must be a real column name. A Nothing value fails at GetType before any
    ''' query runs.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim SQl As String
        Dim lTipo As Type = ValorAProcurar.GetType()
        Dim TmpDataSet As DataSet

        ' The type is compared by name. String and Char values go through the @valor parameter,
        ' and everything else is joined into the text. For example, Integer 5 on idexame gives
        ' "...Where idexame=5", and "abc" gives "...Where idexame=@valor". The parameter is passed
        ' in both cases but is only referenced in the string branch.
        If lTipo.ToString = "System.String" Or lTipo.ToString = "System.Char" Then
            '--- Se o campo for tipo string
            SQl = "Select * From jalnenex.tbexamepreco Where " & Campo & "=@valor"
        Else
            '--- Numerico
            SQl = "Select * From jalnenex.tbexamepreco Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim TmpDados As New clsDados

        TmpDataSet = TmpDados.RetornarDataSet(SQl, New MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Set even when zero. With no row found every field keeps its previous value, so callers
        ' must check NumRegistros rather than the fields.
        NumRegistros = TmpDataSet.Tables(0).Rows.Count
        '--- Aqui volto os dados encontrados para meu objeto
        '--- verifica se existe algum registro
        If NumRegistros > 0 Then
            '--- Se o conteudo do campo do banco for nulo, nao do erro
            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")) Then
                ' Each column is copied only when it is not DBNull. A null column leaves the
                ' property holding whatever value it had before.
                idexamepreco = TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexame")) Then
                idexame = TmpDataSet.Tables(0).Rows(0).Item("idexame")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")) Then
                idtabeladeprecos = TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = TmpDataSet.Tables(0).Rows(0).Item("idconvenio")
            End If
            ' Validity starts as True and is narrowed by whichever vigency dates are present.
            emvigencia = True 'sem datas de vigencia, o preco vale
            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")) Then
                iniciovigencia = CDate(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia"))
                ' A start date later than today makes the price not yet valid.
                emvigencia = iniciovigencia <= Date.Today 'verifica se a vigencia ja iniciou
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("finalvigencia")) Then
                finalvigencia = CDate(TmpDataSet.Tables(0).Rows(0).Item("finalvigencia"))
                ' An end date with a year of 1900 or earlier is treated as no end date, so only
                ' the start date decides.
                If finalvigencia.Year > 1900 Then
                    ' This recomputes the whole condition instead of reusing the result above. The
                    ' start check reads the raw column again because the iniciovigencia property
                    ' may still hold a date from an earlier lookup when this row's column is null.
                    ' Example: null start with an end after today gives True, and a past start
                    ' with an end before today gives False.
                    emvigencia = (IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")) OrElse iniciovigencia <= Date.Today) AndAlso finalvigencia >= Date.Today 'verifica se a vigencia nao terminou
                End If

            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("qtdch")) Then
                qtdch = TmpDataSet.Tables(0).Rows(0).Item("qtdch")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("valorreal")) Then
                valorreal = TmpDataSet.Tables(0).Rows(0).Item("valorreal")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup and field mapping as Buscar, with the extra condition idexame = pIdExame joined
    ''' into the text. This narrows the match to one exam.
    ''' </summary>
    Public Sub BuscarPreco(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdExame As Integer)
        Dim SQl As String
        Dim lTipo As Type = ValorAProcurar.GetType()
        Dim TmpDataSet As DataSet

        ' As in Buscar, only String and Char values use @valor, and other types are written into
        ' the SQL as text.
        If lTipo.ToString = "System.String" Or lTipo.ToString = "System.Char" Then
            '--- Se o campo for tipo string
            SQl = "Select * From jalnenex.tbexamepreco Where " & Campo & "=@valor and idexame = " & pIdExame & ""
        Else
            '--- Numerico
            SQl = "Select * From jalnenex.tbexamepreco Where " & Campo & "=" & ValorAProcurar & " and idexame = " & pIdExame & ""
        End If


        Dim TmpDados As New clsDados

        TmpDataSet = TmpDados.RetornarDataSet(SQl, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = TmpDataSet.Tables(0).Rows.Count
        '--- Aqui volto os dados encontrados para meu objeto
        '--- verifica se existe algum registro
        If NumRegistros > 0 Then
            '--- Se o conteudo do campo do banco for nulo, nao do erro
            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")) Then
                idexamepreco = TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexame")) Then
                idexame = TmpDataSet.Tables(0).Rows(0).Item("idexame")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")) Then
                idtabeladeprecos = TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = TmpDataSet.Tables(0).Rows(0).Item("idconvenio")
            End If
            emvigencia = True 'sem datas de vigencia, o preco vale
            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")) Then
                iniciovigencia = CDate(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia"))
                emvigencia = iniciovigencia <= Date.Today 'verifica se a vigencia ja iniciou
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("finalvigencia")) Then
                finalvigencia = CDate(TmpDataSet.Tables(0).Rows(0).Item("finalvigencia"))
                If finalvigencia.Year > 1900 Then
                    emvigencia = (IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")) OrElse iniciovigencia <= Date.Today) AndAlso finalvigencia >= Date.Today 'verifica se a vigencia nao terminou
                End If

            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("qtdch")) Then
                qtdch = TmpDataSet.Tables(0).Rows(0).Item("qtdch")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("valorreal")) Then
                valorreal = TmpDataSet.Tables(0).Rows(0).Item("valorreal")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the price of an exam in a price table, optionally restricted to one convenio. Unlike
    ''' the other two lookups, it copies the dates without computing emvigencia.
    ''' </summary>
    Public Sub BuscarConvenioPreco(ByVal pIdConvenio As Integer, ByVal pIdTabeladePrecos As Integer, ByVal pidExame As Integer)
        Dim SQl As String
        Dim lTipo As Type = pIdTabeladePrecos.GetType()
        Dim TmpDataSet As DataSet

        ' Zero means "any convenio". For example, (0, 3, 7) gives "idtabeladeprecos =3 and idexame
        ' =7", while (2, 3, 7) also adds "idconvenio = 2".
        If pIdConvenio <> 0 Then

            SQl = "Select * From jalnenex.tbexamepreco Where idconvenio = " & pIdConvenio & " and idtabeladeprecos =" & pIdTabeladePrecos & " and idexame  =" & pidExame & ""
        Else
            SQl = "Select * From jalnenex.tbexamepreco Where idtabeladeprecos =" & pIdTabeladePrecos & " and idexame  =" & pidExame & ""
        End If

        Dim TmpDados As New clsDados

        ' All three values are Integers joined into the text, so no parameter is passed.
        TmpDataSet = TmpDados.RetornarDataSet(SQl)
        NumRegistros = TmpDataSet.Tables(0).Rows.Count
        '--- Aqui volto os dados encontrados para meu objeto
        '--- verifica se existe algum registro
        If NumRegistros > 0 Then
            '--- Se o conteudo do campo do banco for nulo, nao do erro
            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")) Then
                idexamepreco = TmpDataSet.Tables(0).Rows(0).Item("idexamepreco")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idexame")) Then
                idexame = TmpDataSet.Tables(0).Rows(0).Item("idexame")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")) Then
                idtabeladeprecos = TmpDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = TmpDataSet.Tables(0).Rows(0).Item("idconvenio")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")) Then
                ' The date is assigned without CDate and relies on VB's implicit conversion of the
                ' column value.
                iniciovigencia = TmpDataSet.Tables(0).Rows(0).Item("iniciovigencia")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("finalvigencia")) Then
                finalvigencia = TmpDataSet.Tables(0).Rows(0).Item("finalvigencia")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("qtdch")) Then
                qtdch = TmpDataSet.Tables(0).Rows(0).Item("qtdch")
            End If

            If Not IsDBNull(TmpDataSet.Tables(0).Rows(0).Item("valorreal")) Then
                valorreal = TmpDataSet.Tables(0).Rows(0).Item("valorreal")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the fields as a new row. idexamepreco is not in the column list. pGravarConvenio
    ''' decides whether idconvenio appears. Both the column list and the value list test the same
    ''' flag, so the two lists stay aligned.
    ''' </summary>
    Public Sub Gravar(ByVal pGravarConvenio As Boolean)
        Dim SQL As New StringBuilder

        SQL.Append("insert into jalnenex.tbexamepreco ")
        SQL.Append(" (")

        SQL.Append("idexame")
        SQL.Append(", ")
        SQL.Append("idtabeladeprecos")
        ' When the flag is False, idconvenio is left out of the insert entirely, so the column
        ' receives whatever the database supplies.
        If pGravarConvenio = True Then
            SQL.Append(", ")
            SQL.Append("idconvenio")
        End If
        SQL.Append(", ")
        SQL.Append("iniciovigencia")
        SQL.Append(", ")
        SQL.Append("finalvigencia")
        SQL.Append(", ")
        SQL.Append("qtdch")
        SQL.Append(", ")
        SQL.Append("valorreal")
        SQL.Append(") ")

        SQL.Append(" VALUES (")
        SQL.Append(midexame & "")
        SQL.Append(", ")
        SQL.Append(midtabeladeprecos & "")
        If pGravarConvenio = True Then
            SQL.Append(", ")
            SQL.Append(midconvenio & "")
        End If
        SQL.Append(", ")
        ' FormatoDataSql's result is appended with no quotes added here, so that helper must
        ' return a complete SQL literal.
        SQL.Append("" & FormatoDataSql(miniciovigencia) & "")
        SQL.Append(", ")
        SQL.Append("" & FormatoDataSql(mfinalvigencia) & "")
        SQL.Append(", ")
        ' Decimal.ToString follows the current culture, so the text goes through FormatoDecimalSql
        ' before it enters the statement.
        Dim cadeiaConvertida As String = mqtdch.ToString()
        cadeiaConvertida = FormatoDecimalSql(cadeiaConvertida)
        SQL.Append(cadeiaConvertida & "")
        SQL.Append(", ")
        Dim cadeiaConvertida1 As String = mvalorreal.ToString()
        cadeiaConvertida1 = FormatoDecimalSql(cadeiaConvertida1)
        SQL.Append(cadeiaConvertida1 & "")
        SQL.Append(");")
        Dim TmpDados As New clsDados
        TmpDados.ExecutarComando(SQL.ToString())


        ' After the insert, every convenio linked to this price table is found, and
        ' criaTabelaDePrecosExameNovo is called for each one with the new key. BuscarCod runs
        ' again on every pass. With no linked convenios the loop does nothing.
        Dim clnConvenio As New clnConvenios
        Dim dsconvenio As DataSet = clnConvenio.Pesquisar("idtabeladeprecos", "=", CStr(midtabeladeprecos), "System.Integer")
        For k = 0 To dsconvenio.Tables(0).Rows.Count - 1
            criaTabelaDePrecosExameNovo(dsconvenio.Tables(0).Rows(k).Item("idconvenio"), BuscarCod())

        Next
    End Sub

    ''' <summary>
    ''' Overwrites the row whose key is midexamepreco with the current fields. When pGravarConvenio
    ''' is False, the idconvenio column is left as stored.
    ''' </summary>
    Public Sub Editar(ByVal pGravarConvenio As Boolean)
        Dim SQL As New StringBuilder

        SQL.Append("Update jalnenex.tbexamepreco ")
        SQL.Append("set ")
        SQL.Append("idexame=")
        SQL.Append(midexame & "")
        SQL.Append(", ")
        SQL.Append("idtabeladeprecos=")
        SQL.Append(midtabeladeprecos & "")
        If pGravarConvenio = True Then
            SQL.Append(", ")
            SQL.Append("idconvenio=")
            SQL.Append(midconvenio & "")
        End If
        SQL.Append(", ")
        SQL.Append("iniciovigencia=")
        ' Date and decimal values go through the same helpers as in Gravar, so both statements
        ' write values in the same form.
        SQL.Append(FormatoDataSql(miniciovigencia))
        SQL.Append(", ")
        SQL.Append("finalvigencia=")
        SQL.Append(FormatoDataSql(mfinalvigencia))
        SQL.Append(", ")
        Dim cadeiaConvertida As String = mqtdch.ToString()
        cadeiaConvertida = FormatoDecimalSql(cadeiaConvertida)
        SQL.Append("qtdch=")
        SQL.Append(cadeiaConvertida & "")
        SQL.Append(", ")
        Dim cadeiaConvertida1 As String = mvalorreal.ToString()
        cadeiaConvertida1 = FormatoDecimalSql(cadeiaConvertida1)
        SQL.Append("valorreal=")
        SQL.Append(cadeiaConvertida1 & "")

        ' The key is the only filter. A key of 0 or a stale key updates whatever row matches it,
        ' or none at all.
        SQL.Append(" where idexamepreco=")
        SQL.Append(midexamepreco & ";")
        Dim TmpDados As New clsDados
        TmpDados.ExecutarComando(SQL.ToString())
        ' Same convenio step as in Gravar, but it passes the edited row's own key instead of
        ' calling BuscarCod.
        Dim clnConvenio As New clnConvenios
        Dim dsconvenio As DataSet = clnConvenio.Pesquisar("idtabeladeprecos", "=", CStr(midtabeladeprecos), "System.Integer")
        For k = 0 To dsconvenio.Tables(0).Rows.Count - 1
            criaTabelaDePrecosExameNovo(dsconvenio.Tables(0).Rows(k).Item("idconvenio"), midexamepreco)
        Next

    End Sub

    ''' <summary>
    ''' Deletes only the row with key midexamepreco. Unlike Gravar and Editar, it does not run the
    ''' per-convenio step.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New StringBuilder
        SQL.Append("Delete From jalnenex.tbexamepreco ")
        SQL.Append(" where idexamepreco=")

        SQL.Append(midexamepreco & ";")
        Dim TmpDados As New clsDados
        TmpDados.ExecutarComando(SQL.ToString())

    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the three strings exactly as given. The caller
    ''' must supply the quoting for text values. Example: ("idexame", "=", "5", ...) gives "Select *
    ''' From jalnenex.tbexamepreco where idexame = 5".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New StringBuilder

        SQL.Append("Select * From jalnenex.tbexamepreco ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")

        SQL.Append(Valor)

        Dim TmpSQL As String = SQL.ToString
        Dim TmpDataSet As DataSet
        Dim TmpDados As New clsDados

        TmpDataSet = TmpDados.RetornarDataSet(TmpSQL)
        Return TmpDataSet
    End Function

    ''' <summary>
    ''' Returns price rows for a grid, with the price table description as preco and the convenio
    ''' name as convenio. Left outer joins keep rows that have no convenio or price table, and those
    ''' rows show null names.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New StringBuilder

        SQL.Append("SELECT tbexamepreco.idexamepreco, tbexamepreco.idexame, tbexamepreco.idtabeladeprecos, tbexamepreco.idconvenio, tbtabeladeprecos.descricao as preco, tbexamepreco.iniciovigencia, tbexamepreco.finalvigencia, tbexamepreco.qtdch, tbexamepreco.valorreal, tbconvenios.nome as convenio ")
        SQL.Append("FROM   jalnenex.tbexamepreco tbexamepreco  ")
        SQL.Append("LEFT OUTER JOIN jalnenex.tbconvenios tbconvenios ON tbexamepreco.idconvenio=tbconvenios.idconvenio ")
        SQL.Append("LEFT OUTER JOIN jalnenex.tbtabeladeprecos tbtabeladeprecos ON tbexamepreco.idtabeladeprecos=tbtabeladeprecos.idtabeladeprecos ")
        ' Campo is written into the SQL unchanged. A column that exists in more than one joined
        ' table, such as idconvenio, must be qualified, for example tbexamepreco.idconvenio.
        SQL.Append("WHERE " & Campo & " ")


        SQL.Append(Parametro & " ")

        SQL.Append(Valor)

        Dim TmpDataSet As DataSet
        Dim TmpDados As New clsDados
        TmpDataSet = TmpDados.RetornarDataSet(SQL.ToString)

        Return TmpDataSet
    End Function


End Class
