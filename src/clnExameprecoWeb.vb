''' <summary>
''' Holds one row of tbexamepreco, a price entry that links an exam, a price table and optionally a
''' convênio with a validity period and amounts, and moves that row between the object and the
''' database through clsDados. Buscar, BuscarPreco and BuscarConvenioPreco read the first matching
''' row into the fields through the public properties and set NumRegistros to the match count; a
''' field whose column is null keeps whatever value it already had. Gravar, Editar and Excluir build
''' SQL text directly from the private fields, so those fields must be filled first, either by a
''' lookup or by the caller. Editar and Excluir act on the row whose idexamepreco the object
''' currently holds. Pesquisar and PesquisarGrid return whole DataSets and leave the object's fields
''' alone.
''' </summary>
Public Class clnExameprecoWeb
    'Tabela de Exames Preco
    'PROPRIEDADES PRIVADAS 
    Private midexamepreco As Integer
    Private midexame As Integer
    Private midtabeladeprecos As Integer
    Private midconvenio As Integer
    Private miniciovigencia As Date
    Private mfinalvigencia As Date
    Private mqtdch As Decimal
    Private mvalorreal As Decimal
    ''' <summary>
    ''' Backing value for emvigencia, which is exposed as Integer. Assigning any nonzero number
    ''' stores True, and under Visual Basic conversion rules True reads back as -1, so a value
    ''' written as 1 reads as -1.
    ''' </summary>
    Private memvigencia As Boolean
    Private mqtdparciais As Integer
    Private mcultura As Integer
    ''' <summary>
    ''' Row count from the most recent Buscar, BuscarPreco or BuscarConvenioPreco call. Zero means
    ''' no row matched and every other field was left unchanged.
    ''' </summary>
    Private mNumRegistros As Double


    'PROPRIEDADES PUBLICAS 
    Public Property idexamepreco() As Integer
        Get
            Return midexamepreco
        End Get
        Set(valor As Integer)
            midexamepreco = valor
        End Set
    End Property
    ''' <summary>
    ''' Buscar and BuscarPreco compute this from the validity dates. BuscarConvenioPreco does not
    ''' recompute it, so after that call it keeps its previous value.
    ''' </summary>
    Public Property emvigencia() As Integer
        Get
            Return memvigencia
        End Get
        Set(valor As Integer)
            memvigencia = valor
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(valor As Integer)
            midexame = valor
        End Set
    End Property
    Public Property idtabeladeprecos() As Integer
        Get
            Return midtabeladeprecos
        End Get
        Set(valor As Integer)
            midtabeladeprecos = valor
        End Set
    End Property
    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(valor As Integer)
            midconvenio = valor
        End Set
    End Property
    Public Property iniciovigencia() As Date
        Get
            Return miniciovigencia
        End Get
        Set(valor As Date)
            miniciovigencia = valor
        End Set
    End Property
    Public Property finalvigencia() As Date
        Get
            Return mfinalvigencia
        End Get
        Set(valor As Date)
            mfinalvigencia = valor
        End Set
    End Property
    Public Property qtdch() As Decimal
        Get
            Return mqtdch
        End Get
        Set(valor As Decimal)
            mqtdch = valor
        End Set
    End Property
    Public Property valorreal() As Decimal
        Get
            Return mvalorreal
        End Get
        Set(valor As Decimal)
            mvalorreal = valor
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Valor As Double)
            mNumRegistros = Valor
        End Set
    End Property

    Public Property qtdparciais() As Integer
        Get
            Return mqtdparciais
        End Get
        Set(valor As Integer)
            mqtdparciais = valor
        End Set
    End Property
    Public Property cultura() As Integer
        Get
            Return mcultura
        End Get
        Set(valor As Integer)
            mcultura = valor
        End Set
    End Property


    'Função para retornar codigo disponível
    Function BuscarCod() As Integer
        Dim vsql As String
        Dim i As Integer
        Dim clDados As New clsDados


        ' Fetches the largest idexamepreco in the table. When RetornarIdNumerico yields 0 the
        ' function returns 1; otherwise it returns that largest value itself, so a highest id of
        ' 57 gives 57.
        vsql = "select idexamepreco from " & "tbexamepreco order by idexamepreco desc limit 1"
        i = clDados.RetornarIdNumerico(vsql)
        If i = 0 Then
            BuscarCod = 1
        Else
            BuscarCod = i
        End If
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar. ValorAProcurar must not be Nothing,
    ''' because GetType is called on it before anything else.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim Sql As String
        Dim Tipo As Type = ValorAProcurar.GetType()

        ' String and Char values go through the @valor parameter. Any other type is written into
        ' the SQL as its text, so Campo idexame with the value 12 gives Where idexame=12. The
        ' parameter is passed in both cases, even when the SQL does not use it.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco" & " Where " & Campo & "=@valor"
        Else
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco" & " Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet
        Dim clDados As New clsDados

        Ds = clDados.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Only the first row is read even when several match. The query has no ORDER BY, so which
        ' row comes first depends on the database.
        NumRegistros = Ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexamepreco")) Then idexamepreco = Ds.Tables(0).Rows(0)("idexamepreco")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexame")) Then idexame = Ds.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtabeladeprecos")) Then idtabeladeprecos = Ds.Tables(0).Rows(0)("idtabeladeprecos")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idconvenio")) Then idconvenio = Ds.Tables(0).Rows(0)("idconvenio")
            ' Validity starts at 0 and becomes 1 when the start date is today or earlier; a real
            ' final date can then override that result.
            emvigencia = 0
            If Not IsDBNull(Ds.Tables(0).Rows(0)("iniciovigencia")) Then
                iniciovigencia = Ds.Tables(0).Rows(0)("iniciovigencia")
                If iniciovigencia <= Date.Today Then
                    emvigencia = 1
                End If
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0)("finalvigencia")) Then
                finalvigencia = Ds.Tables(0).Rows(0)("finalvigencia")
                ' A final date in year 1900 or earlier counts as no end date, and the start-date
                ' result stands. For example, a start last month with a final year of 1900 gives
                ' 1.
                If finalvigencia.Year > 1900 Then
                    ' With a real end date, the row is valid only if the end is today or later and
                    ' the start is null or not in the future. For example, a start last month with
                    ' a final date of yesterday gives 0. IsDBNull is tested first because the
                    ' iniciovigencia property may still hold a date from an earlier load.
                    If finalvigencia >= Date.Today AndAlso (IsDBNull(Ds.Tables(0).Rows(0)("iniciovigencia")) OrElse iniciovigencia <= Date.Today) Then
                        emvigencia = 1
                    Else
                        emvigencia = 0
                    End If
                End If
            End If
            ' Amounts and counts are copied only when non-null; a null column leaves the value
            ' from any earlier load in place.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdch")) Then qtdch = Ds.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("valorreal")) Then valorreal = Ds.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdparciais")) Then qtdparciais = Ds.Tables(0).Rows(0)("qtdparciais")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("cultura")) Then cultura = Ds.Tables(0).Rows(0)("cultura")
        End If
    End Sub

    ''' <summary>
    ''' Works like Buscar, but the match is also restricted to idexame = pIdExame, written into the
    ''' SQL as a number. The validity rules below are the same as in Buscar.
    ''' </summary>
    Public Sub BuscarPreco(Campo As String, ValorAProcurar As Object, pIdExame As Integer)
        Dim Sql As String
        Dim Tipo As Type = ValorAProcurar.GetType()

        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco" & " Where " & Campo & "=@valor and idexame = " & pIdExame & ""
        Else
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco" & " Where " & Campo & "=" & ValorAProcurar & " and idexame = " & pIdExame & ""
        End If

        Dim Ds As DataSet
        Dim clDados As New clsDados

        Ds = clDados.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = Ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexamepreco")) Then idexamepreco = Ds.Tables(0).Rows(0)("idexamepreco")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexame")) Then idexame = Ds.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtabeladeprecos")) Then idtabeladeprecos = Ds.Tables(0).Rows(0)("idtabeladeprecos")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idconvenio")) Then idconvenio = Ds.Tables(0).Rows(0)("idconvenio")
            emvigencia = 0
            If Not IsDBNull(Ds.Tables(0).Rows(0)("iniciovigencia")) Then
                iniciovigencia = Ds.Tables(0).Rows(0)("iniciovigencia")
                If iniciovigencia <= Date.Today Then
                    emvigencia = 1
                End If
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0)("finalvigencia")) Then
                finalvigencia = Ds.Tables(0).Rows(0)("finalvigencia")
                If finalvigencia.Year > 1900 Then
                    If finalvigencia >= Date.Today AndAlso (IsDBNull(Ds.Tables(0).Rows(0)("iniciovigencia")) OrElse iniciovigencia <= Date.Today) Then
                        emvigencia = 1
                    Else
                        emvigencia = 0
                    End If
                End If
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdch")) Then qtdch = Ds.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("valorreal")) Then valorreal = Ds.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdparciais")) Then qtdparciais = Ds.Tables(0).Rows(0)("qtdparciais")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("cultura")) Then cultura = Ds.Tables(0).Rows(0)("cultura")
        End If
    End Sub

    ''' <summary>
    ''' Finds the price of exam pidExame in price table pIdTabeladePrecos. A pIdConvenio of 0 drops
    ''' the convênio condition, so a row for any convênio, or one without a convênio, can match, and
    ''' the first row returned is used.
    ''' </summary>
    Public Sub BuscarConvenioPreco(pIdConvenio As Integer, pIdTabeladePrecos As Integer, pidExame As Integer)
        Dim Sql As String
        Dim Tipo As Type = pIdTabeladePrecos.GetType()
        If pIdConvenio <> 0 Then
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco " &
                 "Where idconvenio = " & pIdConvenio & " and idtabeladeprecos =" & pIdTabeladePrecos & " and idexame  =" & pidExame & ""
        Else
            Sql = "Select * From " & vNomeEsquemaWeb & ".tbexamepreco " &
                 "Where idtabeladeprecos =" & pIdTabeladePrecos & " and idexame  =" & pidExame & ""
        End If

        Dim Ds As DataSet
        Dim clDados As New clsDados

        ' No parameters are passed, because every value in this query is an Integer written into
        ' the text.
        Ds = clDados.RetornarDataSet(Sql)
        NumRegistros = Ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexamepreco")) Then idexamepreco = Ds.Tables(0).Rows(0)("idexamepreco")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idexame")) Then idexame = Ds.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtabeladeprecos")) Then idtabeladeprecos = Ds.Tables(0).Rows(0)("idtabeladeprecos")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idconvenio")) Then idconvenio = Ds.Tables(0).Rows(0)("idconvenio")
            ' Dates are copied as stored, without the validity check that Buscar and BuscarPreco
            ' perform.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("iniciovigencia")) Then iniciovigencia = Ds.Tables(0).Rows(0)("iniciovigencia")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("finalvigencia")) Then finalvigencia = Ds.Tables(0).Rows(0)("finalvigencia")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdch")) Then qtdch = Ds.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("valorreal")) Then valorreal = Ds.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("qtdparciais")) Then qtdparciais = Ds.Tables(0).Rows(0)("qtdparciais")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("cultura")) Then cultura = Ds.Tables(0).Rows(0)("cultura")
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current fields as a new row. idexamepreco is written explicitly, so it must be
    ''' set beforehand. When pGravarConvenio is False the idconvenio column is omitted and the
    ''' table's own default applies.
    ''' </summary>
    Public Sub Gravar(pGravarConvenio As Boolean)
        Dim Sql As New System.Text.StringBuilder

        Sql.Append("insert into " & vNomeEsquemaWeb & ".tbexamepreco ")
        Sql.Append(" (")
        Sql.Append("idexamepreco")
        Sql.Append(", ")
        Sql.Append("idexame")
        Sql.Append(", ")
        Sql.Append("idtabeladeprecos")
        ' The column list and the VALUES list must both include or both skip idconvenio, so the
        ' same check is repeated at the matching position below. The column order here fixes the
        ' order of the values.
        If pGravarConvenio = True Then
            Sql.Append(", ")
            Sql.Append("idconvenio")
        End If
        Sql.Append(", ")
        Sql.Append("iniciovigencia")
        Sql.Append(", ")
        Sql.Append("finalvigencia")
        Sql.Append(", ")
        Sql.Append("qtdch")
        Sql.Append(", ")
        Sql.Append("valorreal")
        Sql.Append(", ")
        Sql.Append("qtdparciais")
        Sql.Append(", ")
        Sql.Append("cultura")

        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append("" & midexamepreco & "")
        Sql.Append(", ")
        Sql.Append("" & midexame & "")
        Sql.Append(", ")
        Sql.Append("" & midtabeladeprecos & "")
        If pGravarConvenio = True Then
            Sql.Append(", ")
            Sql.Append("" & midconvenio & "")
        End If
        Sql.Append(", ")
        ' FormatoDataSql supplies the whole date literal, so no quotes are added around it here.
        Sql.Append("" & FormatoDataSql(miniciovigencia) & "")
        Sql.Append(", ")
        Sql.Append("" & FormatoDataSql(mfinalvigencia) & "")
        Sql.Append(", ")
        Dim valor As String
        ' Decimals are converted to text with the current culture and then passed through
        ' FormatoDecimalSql before being written into the SQL.
        valor = mqtdch.ToString
        valor = FormatoDecimalSql(valor)
        Sql.Append("" & valor & "")
        Sql.Append(", ")
        Dim valorreal As String
        valorreal = mvalorreal.ToString
        valorreal = FormatoDecimalSql(valorreal)
        Sql.Append("" & valorreal & "")
        Sql.Append(", ")
        Sql.Append("" & mqtdparciais & "")
        Sql.Append(", ")
        Sql.Append("" & mcultura & "")

        Sql.Append(");")

        Dim clDados As New clsDados
        clDados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Updates every column except the key on the row whose idexamepreco equals the held value; if
    ''' no row matches, nothing changes. When pGravarConvenio is False the stored idconvenio is left
    ''' as it is.
    ''' </summary>
    Public Sub Editar(pGravarConvenio As Boolean)
        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Update " & vNomeEsquemaWeb & ".tbexamepreco ")
        Sql.Append("set ")
        Sql.Append("idexame=")
        Sql.Append("" & midexame & "")
        Sql.Append(", ")
        Sql.Append("idtabeladeprecos=")
        Sql.Append("" & midtabeladeprecos & "")
        If pGravarConvenio = True Then
            Sql.Append(", ")
            Sql.Append("idconvenio=")
            Sql.Append("" & midconvenio & "")
        End If
        Sql.Append(", ")
        Sql.Append("iniciovigencia=")
        Sql.Append(FormatoDataSql(miniciovigencia))
        Sql.Append(", ")
        Sql.Append("finalvigencia=")
        Sql.Append(FormatoDataSql(mfinalvigencia))
        Sql.Append(", ")
        Dim valor As String
        valor = mqtdch.ToString
        valor = FormatoDecimalSql(valor)
        Sql.Append("qtdch=")
        Sql.Append("" & valor & "")
        Sql.Append(", ")
        Dim valorreal As String
        valorreal = mvalorreal.ToString
        valorreal = FormatoDecimalSql(valorreal)
        Sql.Append("valorreal=")
        Sql.Append("" & valorreal & "")
        Sql.Append(", ")
        Sql.Append("qtdparciais=")
        Sql.Append("" & mqtdparciais & "")
        Sql.Append(", ")
        Sql.Append("cultura=")
        Sql.Append("" & mcultura & "")

        Sql.Append(" where idexamepreco=")
        Sql.Append("" & midexamepreco & ";")
        Dim clDados As New clsDados
        clDados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row identified by the held idexamepreco, so load or set that value first. With
    ''' the default 0, it deletes only a row whose key is 0, if one exists.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From " & vNomeEsquemaWeb & ".tbexamepreco ")
        Sql.Append(" where idexamepreco=")
        Sql.Append("" & midexamepreco & ";")

        Dim clDados As New clsDados
        clDados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces into the WHERE clause exactly as given, so
    ''' idexame, = and 5 become where idexame = 5. Text values must arrive already quoted.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Ds As DataSet
        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From " & vNomeEsquemaWeb & ".tbexamepreco ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim Psql As String = Sql.ToString

        Dim clDados As New clsDados
        Ds = clDados.RetornarDataSet(Psql)

        Return Ds
    End Function

    ''' <summary>
    ''' Returns rows for a grid, with the price table's descricao as preco and the convênio nome as
    ''' convenio. The left outer joins keep price rows that have no convênio or no matching price
    ''' table, with null in those columns.
    ''' </summary>
    Public Function PesquisarGrid(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim Ds As DataSet
        Dim Sql As New System.Text.StringBuilder

        Sql.Append("SELECT tbexamepreco.idexamepreco, tbexamepreco.idexame, tbexamepreco.idtabeladeprecos, tbexamepreco.idconvenio, tbtabeladeprecos.descricao as preco, tbexamepreco.iniciovigencia, tbexamepreco.finalvigencia, tbexamepreco.qtdch, tbexamepreco.valorreal, tbconvenios.nome as convenio ")
        Sql.Append("FROM   " & vNomeEsquemaWeb & ".tbexamepreco tbexamepreco  ")
        Sql.Append("LEFT OUTER JOIN " & vNomeEsquemaWeb & ".tbconvenios tbconvenios ON tbexamepreco.idconvenio=tbconvenios.idconvenio ")
        Sql.Append("LEFT OUTER JOIN " & vNomeEsquemaWeb & ".tbtabeladeprecos tbtabeladeprecos ON tbexamepreco.idtabeladeprecos=tbtabeladeprecos.idtabeladeprecos ")
        ' Column names shared with a joined table, such as idconvenio or idtabeladeprecos, need
        ' the tbexamepreco. prefix in Campo, or MySQL rejects them as ambiguous.
        Sql.Append("WHERE " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim Psql As String = Sql.ToString

        Dim clDados As New clsDados
        Ds = clDados.RetornarDataSet(Sql.ToString)

        Return Ds
    End Function

End Class
