''' <summary>
''' Maps one row of the tborcamentos table onto properties and moves it to and from the database
''' through clsDados, building each SQL statement as text. Buscar or Buscar2 fill the properties
''' from the first matching row and set NumRegistros. Editar, EditarValores and Excluir then act on
''' the row whose idorcamento equals the loaded or assigned id, while Gravar inserts the current
''' values as a new row. The Pesquisar methods return DataSets and leave the properties alone; each
''' joins tborcamentos with related tables and appends a condition supplied by the caller. An
''' instance keeps its state between calls, so a search that finds no row, or finds NULL columns,
''' leaves earlier values in place.
''' </summary>
Public Class clnOrcamentos
    ''' <summary>
    ''' Key of the loaded row. Editar, EditarValores and Excluir use it as their only WHERE filter,
    ''' and Gravar never writes it.
    ''' </summary>
    Private midorcamento As Integer
    Private midpostodecoleta As Integer
    Private midcliente As Integer
    ''' <summary>
    ''' Both Date fields are written through FormatoDataSql and read back only when the column's
    ''' text parses as a date.
    ''' </summary>
    Private mdata As Date
    Private midconvenio As Integer
    Private midusuario As Integer
    ''' <summary>
    ''' The six Decimal totals are read with CDec. Gravar, Editar and EditarValores write them after
    ''' ToString and FormatoDecimalSql.
    ''' </summary>
    Private mtotalchs As Decimal
    Private mtotalreal As Decimal
    Private mqtdexames As Integer
    Private mtotaladicional As Decimal
    Private mtotaldesconto As Decimal
    Private mtotalconvenio As Decimal
    Private mtotalcliente As Decimal
    Private midconvenioplano As Integer
    ''' <summary>
    ''' Written as a quoted literal with backslashes doubled and single quotes removed; read back
    ''' with CStr.
    ''' </summary>
    Private midadestr As String
    Private mprevistaentrega As Date
    ''' <summary>
    ''' Held as text rather than a Date, and written with the same quote handling as midadestr.
    ''' </summary>
    Private mhorarioentrega As String
    ''' <summary>
    ''' Row count from the last Buscar or Buscar2, kept as a Double. A value above zero means the
    ''' properties were refreshed from the first row.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idorcamento As Integer
        Get
            Return midorcamento
        End Get
        Set(ByVal Value As Integer)
            midorcamento = Value
        End Set
    End Property
    Public Property idpostodecoleta As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(ByVal Value As Integer)
            midpostodecoleta = Value
        End Set
    End Property
    Public Property idcliente As Integer
        Get
            Return midcliente
        End Get
        Set(ByVal Value As Integer)
            midcliente = Value
        End Set
    End Property
    Public Property data As Date
        Get
            Return mdata
        End Get
        Set(ByVal Value As Date)
            mdata = Value
        End Set
    End Property
    Public Property idconvenio As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal Value As Integer)
            midconvenio = Value
        End Set
    End Property
    Public Property idusuario As Integer
        Get
            Return midusuario
        End Get
        Set(ByVal Value As Integer)
            midusuario = Value
        End Set
    End Property
    Public Property totalchs As Decimal
        Get
            Return mtotalchs
        End Get
        Set(ByVal Value As Decimal)
            mtotalchs = Value
        End Set
    End Property
    Public Property totalreal As Decimal
        Get
            Return mtotalreal
        End Get
        Set(ByVal Value As Decimal)
            mtotalreal = Value
        End Set
    End Property
    Public Property qtdexames As Integer
        Get
            Return mqtdexames
        End Get
        Set(ByVal Value As Integer)
            mqtdexames = Value
        End Set
    End Property
    Public Property totaladicional As Decimal
        Get
            Return mtotaladicional
        End Get
        Set(ByVal Value As Decimal)
            mtotaladicional = Value
        End Set
    End Property
    Public Property totaldesconto As Decimal
        Get
            Return mtotaldesconto
        End Get
        Set(ByVal Value As Decimal)
            mtotaldesconto = Value
        End Set
    End Property
    Public Property totalconvenio As Decimal
        Get
            Return mtotalconvenio
        End Get
        Set(ByVal Value As Decimal)
            mtotalconvenio = Value
        End Set
    End Property
    Public Property totalcliente As Decimal
        Get
            Return mtotalcliente
        End Get
        Set(ByVal Value As Decimal)
            mtotalcliente = Value
        End Set
    End Property
    Public Property idconvenioplano As Integer
        Get
            Return midconvenioplano
        End Get
        Set(ByVal Value As Integer)
            midconvenioplano = Value
        End Set
    End Property
    Public Property idadestr As String
        Get
            Return midadestr
        End Get
        Set(ByVal Value As String)
            midadestr = Value
        End Set
    End Property
    Public Property previstaentrega As Date
        Get
            Return mprevistaentrega
        End Get
        Set(ByVal Value As Date)
            mprevistaentrega = Value
        End Set
    End Property
    Public Property horarioentrega As String
        Get
            Return mhorarioentrega
        End Get
        Set(ByVal Value As String)
            mhorarioentrega = Value
        End Set
    End Property
    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest idorcamento in the table by sorting in descending order and keeping one
    ''' row. If the top id is 15, the result is 15.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim varSql As String = "Select idorcamento From jalnenex.tborcamentos order by idorcamento desc limit 1"
        Dim varVar As Integer
        With New clsDados
            varVar = .RetornarIdNumerico(varSql)
        End With
        ' A result of 0 from RetornarIdNumerico is turned into 1, so this method never returns 0.
        If varVar = 0 Then
            varVar = 1
        End If
        Return (varVar)
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim varSql As String
        ' Reading GetType on Nothing throws a NullReferenceException before any query runs, so
        ' callers must pass a value.
        Dim CodigoTipo As Type = ValorAProcurar.GetType()
        ' The type name decides how the value reaches the SQL. String and Char values go in as the
        ' @valor parameter, so quotes inside them need no handling here.
        If CodigoTipo.ToString = "System.String" Or CodigoTipo.ToString = "System.Char" Then
            varSql = ("Select * From jalnenex.tborcamentos Where " & Campo & "=@valor")
        Else
            ' Any other type is concatenated as text. Campo "idorcamento" with the Integer 12
            ' gives Where idorcamento=12, so Campo must be a real column name of tborcamentos.
            varSql = ("Select * From jalnenex.tborcamentos Where " & Campo & "=" & ValorAProcurar & "")
        End If
        Dim varDs As DataSet
        With New clsDados
            ' @valor is attached in both branches. In the non-string branch the SQL never
            ' references it.
            varDs = .RetornarDataSet(varSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        End With
        NumRegistros = varDs.Tables(0).Rows.Count
        ' Only the first row is read, and any further matches are ignored. With no match, every
        ' property keeps its earlier value, and only NumRegistros shows that nothing was found.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL. A NULL leaves the previous value of
            ' the property, which matters when one instance is reused for several searches.
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idorcamento")) Then
                idorcamento = CInt(varDs.Tables(0).Rows(0).Item("idorcamento"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idpostodecoleta")) Then
                idpostodecoleta = CInt(varDs.Tables(0).Rows(0).Item("idpostodecoleta"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idcliente")) Then
                idcliente = CInt(varDs.Tables(0).Rows(0).Item("idcliente"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("data")) Then
                ' The date goes through its string form and IsDate first. Text that does not parse
                ' leaves data unchanged instead of making CDate throw.
                If IsDate(varDs.Tables(0).Rows(0).Item("data").ToString) Then
                    data = CDate(varDs.Tables(0).Rows(0).Item("data").ToString)
                End If
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = CInt(varDs.Tables(0).Rows(0).Item("idconvenio"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idusuario")) Then
                idusuario = CInt(varDs.Tables(0).Rows(0).Item("idusuario"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalchs")) Then
                totalchs = CDec(varDs.Tables(0).Rows(0).Item("totalchs"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalreal")) Then
                totalreal = CDec(varDs.Tables(0).Rows(0).Item("totalreal"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("qtdexames")) Then
                qtdexames = CInt(varDs.Tables(0).Rows(0).Item("qtdexames"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totaladicional")) Then
                totaladicional = CDec(varDs.Tables(0).Rows(0).Item("totaladicional"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totaldesconto")) Then
                totaldesconto = CDec(varDs.Tables(0).Rows(0).Item("totaldesconto"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalconvenio")) Then
                totalconvenio = CDec(varDs.Tables(0).Rows(0).Item("totalconvenio"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalcliente")) Then
                totalcliente = CDec(varDs.Tables(0).Rows(0).Item("totalcliente"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idconvenioplano")) Then
                idconvenioplano = CInt(varDs.Tables(0).Rows(0).Item("idconvenioplano"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idadestr")) Then
                idadestr = CStr(varDs.Tables(0).Rows(0).Item("idadestr"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("previstaentrega")) Then
                ' Uses the same parse-before-convert guard as data; an unparsable value keeps the
                ' previous previstaentrega.
                If IsDate(varDs.Tables(0).Rows(0).Item("previstaentrega").ToString) Then
                    previstaentrega = CDate(varDs.Tables(0).Rows(0).Item("previstaentrega").ToString)
                End If
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("horarioentrega")) Then
                horarioentrega = CStr(varDs.Tables(0).Rows(0).Item("horarioentrega"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same lookup as Buscar but also requires idorcamento to equal pIdPk. pIdPk is pasted
    ''' in as text, so it must be a numeric literal. The column copying repeats Buscar line for
    ''' line, so any change to a column mapping has to be made in both methods.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim varSql As String
        Dim CodigoTipo As Type = ValorAProcurar.GetType()
        If CodigoTipo.ToString = "System.String" Or CodigoTipo.ToString = "System.Char" Then
            ' A string value stays parameterized. Campo "idadestr", value "x" and pIdPk "3" give
            ' Where idadestr=@valor and idorcamento = 3.
            varSql = ("Select * From jalnenex.tborcamentos Where " & Campo & "=@valor and idorcamento = " & pIdPk & " ")
        Else
            ' A non-string value is inlined. Campo "idcliente", value 8 and pIdPk "3" give Where
            ' idcliente=8  and idorcamento = 3.
            varSql = ("Select * From jalnenex.tborcamentos Where " & Campo & "=" & ValorAProcurar & "  and idorcamento = " & pIdPk & " ")
        End If
        Dim varDs As DataSet
        With New clsDados
            varDs = .RetornarDataSet(varSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        End With
        NumRegistros = varDs.Tables(0).Rows.Count
        ' As in Buscar, only the first row is used; with the key filter there is at most one row
        ' if idorcamento is unique.
        If NumRegistros > 0 Then
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idorcamento")) Then
                idorcamento = CInt(varDs.Tables(0).Rows(0).Item("idorcamento"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idpostodecoleta")) Then
                idpostodecoleta = CInt(varDs.Tables(0).Rows(0).Item("idpostodecoleta"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idcliente")) Then
                idcliente = CInt(varDs.Tables(0).Rows(0).Item("idcliente"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("data")) Then
                If IsDate(varDs.Tables(0).Rows(0).Item("data").ToString) Then
                    data = CDate(varDs.Tables(0).Rows(0).Item("data").ToString)
                End If
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = CInt(varDs.Tables(0).Rows(0).Item("idconvenio"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idusuario")) Then
                idusuario = CInt(varDs.Tables(0).Rows(0).Item("idusuario"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalchs")) Then
                totalchs = CDec(varDs.Tables(0).Rows(0).Item("totalchs"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalreal")) Then
                totalreal = CDec(varDs.Tables(0).Rows(0).Item("totalreal"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("qtdexames")) Then
                qtdexames = CInt(varDs.Tables(0).Rows(0).Item("qtdexames"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totaladicional")) Then
                totaladicional = CDec(varDs.Tables(0).Rows(0).Item("totaladicional"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totaldesconto")) Then
                totaldesconto = CDec(varDs.Tables(0).Rows(0).Item("totaldesconto"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalconvenio")) Then
                totalconvenio = CDec(varDs.Tables(0).Rows(0).Item("totalconvenio"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("totalcliente")) Then
                totalcliente = CDec(varDs.Tables(0).Rows(0).Item("totalcliente"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idconvenioplano")) Then
                idconvenioplano = CInt(varDs.Tables(0).Rows(0).Item("idconvenioplano"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("idadestr")) Then
                idadestr = CStr(varDs.Tables(0).Rows(0).Item("idadestr"))
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("previstaentrega")) Then
                If IsDate(varDs.Tables(0).Rows(0).Item("previstaentrega").ToString) Then
                    previstaentrega = CDate(varDs.Tables(0).Rows(0).Item("previstaentrega").ToString)
                End If
            End If
            If Not IsDBNull(varDs.Tables(0).Rows(0).Item("horarioentrega")) Then
                horarioentrega = CStr(varDs.Tables(0).Rows(0).Item("horarioentrega"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds one INSERT from the current field values and executes it. idorcamento is absent from
    ''' the column list, so the table supplies its value.
    ''' </summary>
    Public Function Gravar() As Integer

        Dim varSql As New System.Text.StringBuilder

        varSql.Append("insert into jalnenex.tborcamentos ")
        ' The column list and the VALUES list are built separately and matched only by position.
        ' Adding, removing or moving a column means editing both lists in the same order.
        varSql.Append(" (")
        varSql.Append("idpostodecoleta")
        varSql.Append(", ")
        varSql.Append("idcliente")
        varSql.Append(", ")
        varSql.Append("data")
        varSql.Append(", ")
        varSql.Append("idconvenio")
        varSql.Append(", ")
        varSql.Append("idusuario")
        varSql.Append(", ")
        varSql.Append("totalchs")
        varSql.Append(", ")
        varSql.Append("totalreal")
        varSql.Append(", ")
        varSql.Append("qtdexames")
        varSql.Append(", ")
        varSql.Append("totaladicional")
        varSql.Append(", ")
        varSql.Append("totaldesconto")
        varSql.Append(", ")
        varSql.Append("totalconvenio")
        varSql.Append(", ")
        varSql.Append("totalcliente")
        varSql.Append(", ")
        varSql.Append("idconvenioplano")
        varSql.Append(", ")
        varSql.Append("idadestr")
        varSql.Append(", ")
        varSql.Append("previstaentrega")
        varSql.Append(", ")
        varSql.Append("horarioentrega")
        varSql.Append(") ")
        varSql.Append(" VALUES (")
        ' Integer fields are concatenated bare, so unset ones are inserted as 0 rather than NULL.
        varSql.Append(("" & midpostodecoleta & ""))
        varSql.Append(", ")
        varSql.Append(("" & midcliente & ""))
        varSql.Append(", ")
        ' FormatoDataSql's result is appended with nothing around it. Its output must therefore be
        ' a complete SQL value, quotes included.
        varSql.Append(("" & FormatoDataSql(mdata) & ""))
        varSql.Append(", ")
        varSql.Append(("" & midconvenio & ""))
        varSql.Append(", ")
        varSql.Append(("" & midusuario & ""))
        varSql.Append(", ")
        ' ToString follows the current culture. FormatoDecimalSql receives that text and its
        ' output goes in unquoted, so it must yield a valid SQL number.
        Dim varFormat1 As String = mtotalchs.ToString()
        varFormat1 = FormatoDecimalSql(varFormat1)
        varSql.Append(("" & varFormat1 & ""))
        varSql.Append(", ")
        Dim varFormat2 As String = mtotalreal.ToString()
        varFormat2 = FormatoDecimalSql(varFormat2)
        varSql.Append(("" & varFormat2 & ""))
        varSql.Append(", ")
        varSql.Append(("" & mqtdexames & ""))
        varSql.Append(", ")
        Dim varFormat5 As String = mtotaladicional.ToString()
        varFormat5 = FormatoDecimalSql(varFormat5)
        varSql.Append(("" & varFormat5 & ""))
        varSql.Append(", ")
        Dim varFormat6 As String = mtotaldesconto.ToString()
        varFormat6 = FormatoDecimalSql(varFormat6)
        varSql.Append(("" & varFormat6 & ""))
        varSql.Append(", ")
        Dim varFormat13 As String = mtotalconvenio.ToString()
        varFormat13 = FormatoDecimalSql(varFormat13)
        varSql.Append(("" & varFormat13 & ""))
        varSql.Append(", ")
        Dim varFormat14 As String = mtotalcliente.ToString()
        varFormat14 = FormatoDecimalSql(varFormat14)
        varSql.Append(("" & varFormat14 & ""))
        varSql.Append(", ")
        varSql.Append(("" & midconvenioplano & ""))
        varSql.Append(", ")
        ' Text is quoted by hand: backslashes are doubled and single quotes dropped. ab'c\d
        ' becomes the literal 'abc\\d', which MySQL reads as abc\d under its default escaping.
        varSql.Append(("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'"))
        varSql.Append(", ")
        varSql.Append(("" & FormatoDataSql(mprevistaentrega) & ""))
        varSql.Append(", ")
        varSql.Append(("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'"))
        varSql.Append(");")

        ' clsDados.ExecutarComando runs the finished statement; this method does not check its
        ' outcome.
        With New clsDados
            .ExecutarComando(varSql.ToString)
        End With

        Return BuscarCod() - 1

    End Function

    ''' <summary>
    ''' Rewrites every column except the key, in the row whose idorcamento equals midorcamento,
    ''' using the same formatting as Gravar. Every field is written, so any property that was never
    ''' loaded or set overwrites the stored value with its default; call Buscar first when changing
    ''' only some values.
    ''' </summary>
    Public Sub Editar()

        Dim varSql As New System.Text.StringBuilder

        varSql.Append("Update jalnenex.tborcamentos ")
        varSql.Append("set ")
        varSql.Append("idpostodecoleta=")
        varSql.Append(("" & midpostodecoleta & ""))
        varSql.Append(", ")
        varSql.Append("idcliente=")
        varSql.Append(("" & midcliente & ""))
        varSql.Append(", ")
        varSql.Append("data=")
        ' Uses FormatoDataSql without extra quotes, as in Gravar, so the update and insert formats
        ' stay the same.
        varSql.Append(FormatoDataSql(mdata))
        varSql.Append(", ")
        varSql.Append("idconvenio=")
        varSql.Append(("" & midconvenio & ""))
        varSql.Append(", ")
        varSql.Append("idusuario=")
        varSql.Append(("" & midusuario & ""))
        varSql.Append(", ")
        Dim varFormat7 As String = mtotalchs.ToString()
        varFormat7 = FormatoDecimalSql(varFormat7)
        varSql.Append("totalchs=")
        varSql.Append(("" & varFormat7 & ""))
        varSql.Append(", ")
        Dim varFormat8 As String = mtotalreal.ToString()
        varFormat8 = FormatoDecimalSql(varFormat8)
        varSql.Append("totalreal=")
        varSql.Append(("" & varFormat8 & ""))
        varSql.Append(", ")
        varSql.Append("qtdexames=")
        varSql.Append(("" & mqtdexames & ""))
        varSql.Append(", ")
        Dim varFormat9 As String = mtotaladicional.ToString()
        varFormat9 = FormatoDecimalSql(varFormat9)
        varSql.Append("totaladicional=")
        varSql.Append(("" & varFormat9 & ""))
        varSql.Append(", ")
        Dim varFormat10 As String = mtotaldesconto.ToString()
        varFormat10 = FormatoDecimalSql(varFormat10)
        varSql.Append("totaldesconto=")
        varSql.Append(("" & varFormat10 & ""))
        varSql.Append(", ")
        Dim varFormat11 As String = mtotalconvenio.ToString()
        varFormat11 = FormatoDecimalSql(varFormat11)
        varSql.Append("totalconvenio=")
        varSql.Append(("" & varFormat11 & ""))
        varSql.Append(", ")
        Dim varFormat12 As String = mtotalcliente.ToString()
        varFormat12 = FormatoDecimalSql(varFormat12)
        varSql.Append("totalcliente=")
        varSql.Append(("" & varFormat12 & ""))
        varSql.Append(", ")
        varSql.Append("idconvenioplano=")
        varSql.Append(("" & midconvenioplano & ""))
        varSql.Append(", ")
        varSql.Append("idadestr=")
        ' Applies the same backslash-doubling and quote-dropping as Gravar, so a saved value loses
        ' any apostrophes it had.
        varSql.Append(("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'"))
        varSql.Append(", ")
        varSql.Append("previstaentrega=")
        varSql.Append(FormatoDataSql(mprevistaentrega))
        varSql.Append(", ")
        varSql.Append("horarioentrega=")
        varSql.Append(("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'"))
        ' The key is the only filter. If midorcamento matches no row, for example while it still
        ' holds its default 0, the statement updates nothing.
        varSql.Append(" where idorcamento=")
        varSql.Append("" & midorcamento & ";")

        With New clsDados
            .ExecutarComando(varSql.ToString)
        End With

    End Sub

    ''' <summary>
    ''' Deletes the one row keyed by midorcamento. Rows in tborcamentosexames that point to it are
    ''' not touched by this statement.
    ''' </summary>
    Public Sub Excluir()

        Dim varSql As New System.Text.StringBuilder

        varSql.Append("Delete From jalnenex.tborcamentos ")
        varSql.Append(" where idorcamento=")
        varSql.Append("" & midorcamento & ";")

        With New clsDados
            .ExecutarComando(varSql.ToString)
        End With

    End Sub

    ''' <summary>
    ''' Returns every column of tborcamentos for rows matching a condition built from three strings
    ''' joined by spaces. Campo "idcliente", Parametro "=" and Valor "5" give where idcliente = 5.
    ''' Valor is inserted as written, so a text comparison must bring its own quotes, for example
    ''' Parametro "like" with Valor "'%abc%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim varSql As New System.Text.StringBuilder
        varSql.Append("Select * From jalnenex.tborcamentos ")
        varSql.Append("where " & Campo & " ")
        varSql.Append(Parametro & " ")
        varSql.Append(Valor)
        Dim varString As String = varSql.ToString
        Dim varDataSet As DataSet
        With New clsDados
            varDataSet = .RetornarDataSet(varString)
        End With
        Return varDataSet

    End Function

    ''' <summary>
    ''' Returns one row per tborcamentosexames line, joined to its budget, client, convenio, plan,
    ''' exam and collection point. The inner joins drop any line that lacks a match in any of those
    ''' tables. The tables are named without the jalnenex schema, so they resolve against the
    ''' connection's current database.
    ''' </summary>
    Public Function PesquisarRPTOrcamemento(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim varSql As New System.Text.StringBuilder

        varSql.Append(" select b.idorcamento,")
        varSql.Append("        b.idpostodecoleta,")
        varSql.Append("        b.idcliente,")
        varSql.Append("        c.nome,")
        varSql.Append("        c.datanascimento,")
        varSql.Append("        c.telefonecelular,")
        varSql.Append("        c.telefonefixo,")
        varSql.Append("        b.`data`,")
        varSql.Append("        b.idconvenio,")
        varSql.Append("        d.nome convenio,")
        varSql.Append("        e.descricao plano,")
        varSql.Append("        b.totalreal,")
        varSql.Append("        b.qtdexames,")
        varSql.Append("        b.totaladicional,")
        varSql.Append("        b.totaldesconto,")
        varSql.Append("        b.totalconvenio,")
        varSql.Append("        b.totalcliente,")
        varSql.Append("        b.horario,")
        varSql.Append("        b.idconvenioplano,")
        varSql.Append("        b.idadestr,")
        varSql.Append("        b.previstaentrega,")
        varSql.Append("        b.horarioentrega,")
        varSql.Append("        a.idorcamentoexame,")
        ' idorcamento is selected from both a and b, so the result holds two columns with that
        ' name. A Campo using it needs an alias, such as b.idorcamento, or MySQL rejects it as
        ' ambiguous.
        varSql.Append("        a.idorcamento,")
        varSql.Append(" " & vbTab & vbTab & " a.idexame,")
        varSql.Append(" " & vbTab & vbTab & " f.descricao exame,")
        varSql.Append(" " & vbTab & vbTab & " a.idmaterial,")
        varSql.Append(" " & vbTab & vbTab & " a.dataprevistaentreda,")
        varSql.Append(" " & vbTab & vbTab & " a.percentualpagoconvenio,")
        varSql.Append(" " & vbTab & vbTab & " a.valoracobrarcliente, ")
        varSql.Append(" " & vbTab & vbTab & " a.valoracobrar")
        varSql.Append(" from   tborcamentosexames a inner join")
        varSql.Append("        tborcamentos       b on a.idorcamento     = b.idorcamento     inner join")
        varSql.Append("        tbclientes         c on c.idcliente       = b.idcliente       inner join")
        varSql.Append("        tbconvenios        d on d.idconvenio      = b.idconvenio      inner join")
        varSql.Append("        tbconvenioplanos   e on e.idconvenioplano = b.idconvenioplano inner join")
        varSql.Append("        tbexames           f on f.idexame         = a.idexame         inner join")
        ' No column of g is selected. Its join only keeps lines whose budget has an existing
        ' tbpostosdecoleta row.
        varSql.Append("        tbpostosdecoleta   g on g.idpostodecoleta = b.idpostodecoleta ")


        ' The filter is built the same way as in Pesquisar and may refer to any of the aliases a
        ' to g, for example c.nome like '%abc%'.
        varSql.Append(" where " & Campo & " ")
        varSql.Append(Parametro & " ")
        varSql.Append(Valor)
        Dim varString As String = varSql.ToString
        Dim varDataSet As DataSet
        With New clsDados
            varDataSet = .RetornarDataSet(varString)
        End With
        Return varDataSet

    End Function

    ''' <summary>
    ''' Builds a budget list with ready-made column captions such as Numero, Cliente and R$ Total,
    ''' filtered by the same Campo, Parametro and Valor triple as Pesquisar. Aliases a to d name the
    ''' tables, so Campo should use them, as in a.idcliente = 5. A budget whose client, convenio or
    ''' plan row is missing is left out by the inner joins.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet

        Dim varSql As New System.Text.StringBuilder

        varSql.Append(" select a.idorcamento as 'Numero',")
        varSql.Append("        a.`data` as 'Data',")
        varSql.Append("        b.nome as 'Cliente',")
        varSql.Append("        b.telefonecelular as 'Celular',")
        varSql.Append("        b.telefonefixo as 'Fone',")
        varSql.Append("        c.nome as 'Convenio',")
        varSql.Append("        d.descricao as 'Plano', ")
        varSql.Append("        a.qtdexames as 'Qtd Exames',")
        varSql.Append("        a.totalcliente as 'R$ Total',")
        varSql.Append("        a.previstaentrega as 'Previsao' ")
        varSql.Append(" from   tborcamentos       a inner join")
        varSql.Append("        tbclientes         b on b.idcliente       = a.idcliente       inner join")
        varSql.Append("        tbconvenios        c on c.idconvenio      = a.idconvenio      inner join")
        varSql.Append("        tbconvenioplanos   d on d.idconvenioplano = a.idconvenioplano ")
        varSql.Append(" where " & Campo & " ")
        varSql.Append(Parametro & " ")
        varSql.Append(Valor)
        ' LIMIT is appended after Valor. Valor may therefore end with ORDER BY to choose which
        ' rows are kept, but it must not carry its own LIMIT. pLinhas 50 keeps at most 50 rows,
        ' and 0 returns none.
        varSql.Append(" limit " & pLinhas & " ")
        Dim varString As String = varSql.ToString
        Dim varDataSet As DataSet
        With New clsDados
            varDataSet = .RetornarDataSet(varString)
        End With
        Return varDataSet

    End Function

    ''' <summary>
    ''' Lists the exam lines of budgets with exam and material descriptions and the stored price
    ''' fields of each line. Each table is aliased by its own name, so a condition reads like
    ''' tborcamentosexames.idorcamento = 7.
    ''' </summary>
    Public Function PesquisarGridExames(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim varSql As New System.Text.StringBuilder

        varSql.Append(" SELECT tborcamentosexames.idorcamentoexame, tborcamentosexames.idorcamento, tborcamentosexames.idexame, ")
        varSql.Append("        tbexames.descricao as exame, tbmateriais.descricao as material,  ")
        varSql.Append("        tborcamentosexames.dataprevistaentreda, tborcamentosexames.valorreal, tborcamentosexames.qtdch, tborcamentosexames.valoracobrar, tborcamentosexames.percentualpagoconvenio, tborcamentosexames.valoradicionalacobrar ")
        varSql.Append("  FROM  jalnenex.tborcamentosexames tborcamentosexames ")
        ' The material join is an inner join, so a line whose idmaterial has no tbmateriais row
        ' does not appear.
        varSql.Append("        INNER JOIN jalnenex.tbmateriais tbmateriais ON tborcamentosexames.idmaterial=tbmateriais.idmaterial ")
        varSql.Append("        INNER JOIN jalnenex.tbexames tbexames ON tborcamentosexames.idexame=tbexames.idexame ")
        varSql.Append("        INNER JOIN jalnenex.tborcamentos tborcamentos ON tborcamentosexames.idorcamento=tborcamentos.idorcamento")
        varSql.Append("        INNER JOIN jalnenex.tbconvenios tbconvenios ON tborcamentos.idconvenio=tbconvenios.idconvenio")
        ' The two price joins require a tbexamepreco entry in the price table of the budget's
        ' convenio, plus a tbconveioexamepreco entry for that same convenio. A line lacking either
        ' is omitted, and a line matching several price rows appears once per match.
        varSql.Append("        INNER JOIN jalnenex.tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        varSql.Append("                 AND tborcamentosexames.idexame = tbexamepreco.idexame")
        varSql.Append("        INNER JOIN jalnenex.tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        varSql.Append("                 AND tbconveioexamepreco.idconvenio = tborcamentos.idconvenio")
        ' The filter text is appended after the joins exactly as given, just as in the other
        ' Pesquisar methods.
        varSql.Append(" WHERE " & Campo & " ")
        varSql.Append(Parametro & " ")
        varSql.Append(Valor)
        Dim varString As String = varSql.ToString
        Dim varDataSet As DataSet
        With New clsDados
            varDataSet = .RetornarDataSet(varString)
        End With
        Return varDataSet

    End Function
    ''' <summary>
    ''' Updates only the totals and qtdexames of the row keyed by midorcamento. Client, dates,
    ''' convenio, plan and delivery columns keep their stored values, so the other properties need
    ''' not be loaded before calling it.
    ''' </summary>
    Public Sub EditarValores()

        Dim varSql As New System.Text.StringBuilder

        varSql.Append("Update jalnenex.tborcamentos ")
        varSql.Append("set ")
        ' Each total uses the same ToString and FormatoDecimalSql step as Gravar and Editar, so
        ' all three methods store numbers in one format.
        Dim varFormat1 As String = mtotalchs.ToString()
        varFormat1 = FormatoDecimalSql(varFormat1)
        varSql.Append("totalchs=")
        varSql.Append(("" & varFormat1 & ""))
        varSql.Append(", ")
        Dim varFormat2 As String = mtotalreal.ToString()
        varFormat2 = FormatoDecimalSql(varFormat2)
        varSql.Append("totalreal=")
        varSql.Append(("" & varFormat2 & ""))
        varSql.Append(", ")
        varSql.Append("qtdexames=")
        varSql.Append(("" & mqtdexames & ""))
        varSql.Append(", ")
        Dim varFormat3 As String = mtotaladicional.ToString()
        varFormat3 = FormatoDecimalSql(varFormat3)
        varSql.Append("totaladicional=")
        varSql.Append(("" & varFormat3 & ""))
        varSql.Append(", ")
        Dim varFormat4 As String = mtotaldesconto.ToString()
        varFormat4 = FormatoDecimalSql(varFormat4)
        varSql.Append("totaldesconto=")
        varSql.Append(("" & varFormat4 & ""))
        varSql.Append(", ")
        Dim varFormat5 As String = mtotalconvenio.ToString()
        varFormat5 = FormatoDecimalSql(varFormat5)
        varSql.Append("totalconvenio=")
        varSql.Append(("" & varFormat5 & ""))
        varSql.Append(", ")
        Dim varFormat6 As String = mtotalcliente.ToString()
        varFormat6 = FormatoDecimalSql(varFormat6)
        varSql.Append("totalcliente=")
        varSql.Append(("" & varFormat6 & ""))
        ' As in Editar, a midorcamento that matches no row makes the update change nothing.
        varSql.Append(" where idorcamento=")
        varSql.Append("" & midorcamento & ";")

        With New clsDados
            .ExecutarComando(varSql.ToString)
        End With

    End Sub

End Class
