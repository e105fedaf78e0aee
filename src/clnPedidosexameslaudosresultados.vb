Imports System.Text

''' <summary>
''' Holds one row of tbpedidosexameslaudosresultados in memory. Buscar or Buscar2 fill the fields
''' from the database, and Gravar, Editar, EditarTextoValidacao, EditarImagem and Excluir write them
''' back as SQL text run through clsDados. The Pesquisar functions return DataSets and leave the
''' fields alone.
''' </summary>
Public Class clnPedidosexameslaudosresultados
    Private midpedidoexamelaudoresultado As Integer
    Private midpedidoexamelaudo As Integer
    Private midexamelaudopropriedade As Integer
    Private mresultadonumerico As Decimal
    Private mresultadotextopequeno As String
    Private mresultadotextogrande As String
    ''' <summary>
    ''' Holds the RTF text in its normal form, with real backslashes and quotes. Gravar and Editar
    ''' encode it before storing, and Buscar and Buscar2 decode it when reading.
    ''' </summary>
    Private mresultadotextograndertf As String
    Private mtextovalidacao As String
    Private mresultadodata As Date
    Private mresultadoformula As Decimal
    Private midimagem As Integer
    Private mdatadigitacao As Date
    ''' <summary>
    ''' Row count from the last Buscar or Buscar2, kept as a Double and compared with 0 to decide
    ''' whether any fields were loaded.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idpedidoexamelaudoresultado() As Integer
        Get
            Return midpedidoexamelaudoresultado
        End Get
        Set(ByVal value As Integer)
            midpedidoexamelaudoresultado = value
        End Set
    End Property
    Public Property idpedidoexamelaudo() As Integer
        Get
            Return midpedidoexamelaudo
        End Get
        Set(ByVal value As Integer)
            midpedidoexamelaudo = value
        End Set
    End Property   
    Public Property idexamelaudopropriedade() As Integer
        Get
            Return midexamelaudopropriedade
        End Get
        Set(ByVal value As Integer)
            midexamelaudopropriedade = value
        End Set
    End Property
    
    Public Property resultadonumerico() As Decimal
        Get
            Return mresultadonumerico
        End Get
        Set(ByVal value As Decimal)
            mresultadonumerico = value
        End Set
    End Property
    Public Property resultadotextopequeno() As String
        Get
            Return mresultadotextopequeno
        End Get
        Set(ByVal value As String)
            mresultadotextopequeno = value
        End Set
    End Property
    Public Property resultadotextogrande() As String
        Get
            Return mresultadotextogrande
        End Get
        Set(ByVal value As String)
            mresultadotextogrande = value
        End Set
    End Property   
    Public Property resultadotextograndertf() As String
        Get
            Return mresultadotextograndertf
        End Get
        Set(ByVal value As String)
            mresultadotextograndertf = value
        End Set
    End Property
    Public Property textovalidacao() As String
        Get
            Return mtextovalidacao
        End Get
        Set(ByVal value As String)
            mtextovalidacao = value
        End Set
    End Property
    Public Property resultadodata() As Date
        Get
            Return mresultadodata
        End Get
        Set(ByVal value As Date)
            mresultadodata = value
        End Set
    End Property
    Public Property resultadoformula() As Decimal
        Get
            Return mresultadoformula
        End Get
        Set(ByVal value As Decimal)
            mresultadoformula = value
        End Set
    End Property
    Public Property idimagem() As Integer
        Get
            Return midimagem
        End Get
        Set(ByVal value As Integer)
            midimagem = value
        End Set
    End Property
    Public Property datadigitacao() As Date
        Get
            Return mdatadigitacao
        End Get
        Set(ByVal value As Date)
            mdatadigitacao = value
        End Set
    End Property
    
    ''' <summary>
    ''' A value of 0 after a search means no row matched and no property was touched, so the other
    ''' properties still hold whatever they had before the call.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Runs a query that sorts the ids in descending order and keeps one, so it returns the current
    ''' highest idpedidoexamelaudoresultado. With rows 3, 7 and 12 it returns 12, not the next free
    ''' id.
    ''' </summary>
    Function BuscarCod() As Integer
        Dim xSQL As String
        xSQL = "select idpedidoexamelaudoresultado from tbpedidosexameslaudosresultados " &
        "order by idpedidoexamelaudoresultado desc limit 1"
        Dim objAcessoDados As New clsDados
        Dim xRetorno As Integer = objAcessoDados.RetornarIdNumerico(xSQL)
        ' When the lookup yields 0 the method returns 1 instead, so callers never receive 0 from
        ' it.
        If xRetorno = 0 Then xRetorno = 1
        Return xRetorno
    End Function
    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar into this object's properties.
    ''' Campo is placed into the SQL text exactly as given, so it must be a real column name of the
    ''' table.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim xSQL As String
        Dim xTipo As Type
        ' ValorAProcurar must not be Nothing, because GetType on a null reference throws before
        ' any query is built.
        xTipo = ValorAProcurar.GetType
        ' Only String and Char values are matched through the @valor placeholder. Any other type
        ' is joined into the SQL text in its string form, for example an Integer 42 gives
        ' "...Where idpedidoexamelaudo=42".
        If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
            xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=@valor"
        Else
            xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim objAcessoDados As New clsDados
        Dim ds As DataSet
        ' The @valor parameter is always supplied, even when the numeric branch left no
        ' placeholder in the SQL, so the same call serves both branches.
        ds = objAcessoDados.RetornarDataSet(xSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only row 0 is read, even if several rows match. A column that is NULL in the database
        ' skips its assignment and leaves that property at its earlier value.
        If NumRegistros > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0)("idpedidoexamelaudoresultado")) = False Then
                Me.idpedidoexamelaudoresultado = ds.Tables(0).Rows(0)("idpedidoexamelaudoresultado")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("idpedidoexamelaudo")) = False Then
                Me.idpedidoexamelaudo = ds.Tables(0).Rows(0)("idpedidoexamelaudo")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = ds.Tables(0).Rows(0)("idexamelaudopropriedade")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadonumerico")) = False Then
                Me.resultadonumerico = ds.Tables(0).Rows(0)("resultadonumerico")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextopequeno")) = False Then
                Me.resultadotextopequeno = ds.Tables(0).Rows(0)("resultadotextopequeno")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextogrande")) = False Then
                Me.resultadotextogrande = ds.Tables(0).Rows(0)("resultadotextogrande")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextograndertf")) = False Then
                ' Reverses the storage encoding used by Gravar and Editar: every "£" becomes a
                ' backslash and every "¥" becomes a single quote, which restores the RTF control
                ' words and apostrophes.
                Me.resultadotextograndertf = Replace(Replace(ds.Tables(0).Rows(0)("resultadotextograndertf"), "£", "\"), "¥", "'")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadodata")) = False Then
                Me.resultadodata = ds.Tables(0).Rows(0)("resultadodata")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("textovalidacao")) = False Then
                Me.textovalidacao = ds.Tables(0).Rows(0)("textovalidacao")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadoformula")) = False Then
                Me.resultadoformula = ds.Tables(0).Rows(0)("resultadoformula")
            End If

            If IsDBNull(ds.Tables(0).Rows(0)("idimagem")) = False Then
                Me.idimagem = ds.Tables(0).Rows(0)("idimagem")
            End If

            If IsDBNull(ds.Tables(0).Rows(0)("datadigitacao")) = False Then
                Me.datadigitacao = ds.Tables(0).Rows(0)("datadigitacao")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like Buscar but requires both column conditions to match, joined with AND. Both values
    ''' must be non-null, because GetType is called on each.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal Campo2 As String, ValorAProcurar2 As Object)

        Dim xSQL As String

        Dim xTipo As Type
        xTipo = ValorAProcurar.GetType
        ' Each value is checked separately, which gives four SQL shapes. A String or Char goes
        ' through @valor or @valor2, and any other type is written straight into the text.
        If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
            xTipo = ValorAProcurar2.GetType
            If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
                xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=@valor and " & Campo2 & "=@valor2"
            Else
                xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=@valor and " & Campo2 & "=" & ValorAProcurar2 & ""
            End If
        Else
            xTipo = ValorAProcurar2.GetType
            If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
                xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=" & ValorAProcurar & " and " & Campo2 & "=@valor2"
            Else
                ' Example with both values numeric: Buscar2("idpedidoexamelaudo", 5,
                ' "idexamelaudopropriedade", 9) builds "...Where idpedidoexamelaudo=5 and
                ' idexamelaudopropriedade=9".
                xSQL = "Select * From jalnenex.tbpedidosexameslaudosresultados Where " & Campo & "=" & ValorAProcurar & " and " & Campo2 & "=" & ValorAProcurar2 & ""
            End If
        End If
        Dim objAcessoDados As New clsDados
        Dim ds As DataSet
        ' Both parameters are always passed, whichever placeholders the chosen SQL shape actually
        ' contains.
        ds = objAcessoDados.RetornarDataSet(xSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString), New MySql.Data.MySqlClient.MySqlParameter("@valor2", ValorAProcurar2.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' The same first-row-only, skip-on-NULL loading as in Buscar, so the counts and rules
        ' there apply here too.
        If NumRegistros > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0)("idpedidoexamelaudoresultado")) = False Then
                Me.idpedidoexamelaudoresultado = ds.Tables(0).Rows(0)("idpedidoexamelaudoresultado")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("idpedidoexamelaudo")) = False Then
                Me.idpedidoexamelaudo = ds.Tables(0).Rows(0)("idpedidoexamelaudo")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("idexamelaudopropriedade")) = False Then
                Me.idexamelaudopropriedade = ds.Tables(0).Rows(0)("idexamelaudopropriedade")
            End If

            If IsDBNull(ds.Tables(0).Rows(0)("resultadonumerico")) = False Then
                Me.resultadonumerico = ds.Tables(0).Rows(0)("resultadonumerico")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextopequeno")) = False Then
                Me.resultadotextopequeno = ds.Tables(0).Rows(0)("resultadotextopequeno")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextogrande")) = False Then
                Me.resultadotextogrande = ds.Tables(0).Rows(0)("resultadotextogrande")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadotextograndertf")) = False Then
                Me.resultadotextograndertf = Replace(Replace(ds.Tables(0).Rows(0)("resultadotextograndertf"), "£", "\"), "¥", "'")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("textovalidacao")) = False Then
                Me.textovalidacao = ds.Tables(0).Rows(0)("textovalidacao")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadodata")) = False Then
                Me.resultadodata = ds.Tables(0).Rows(0)("resultadodata")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("resultadoformula")) = False Then
                Me.resultadoformula = ds.Tables(0).Rows(0)("resultadoformula")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("idimagem")) = False Then
                Me.idimagem = ds.Tables(0).Rows(0)("idimagem")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("datadigitacao")) = False Then
                Me.datadigitacao = ds.Tables(0).Rows(0)("datadigitacao")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current field values as a new row. The key column idpedidoexamelaudoresultado
    ''' and idimagem are not part of the statement; idimagem is written only by EditarImagem.
    ''' </summary>
    Public Sub Gravar()
        Dim xSQL As New StringBuilder

        'Incluir
        xSQL.Append("insert into jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append(" (")
        ' This column order must stay in step with the order of the VALUES appended below, because
        ' the columns and values are matched by position.
        xSQL.Append("idpedidoexamelaudo")
        xSQL.Append(", ")
        xSQL.Append("idexamelaudopropriedade")
        xSQL.Append(", ")
        xSQL.Append("resultadonumerico")
        xSQL.Append(", ")
        xSQL.Append("resultadotextopequeno")
        xSQL.Append(", ")
        xSQL.Append("resultadotextogrande")
        xSQL.Append(", ")
        xSQL.Append("resultadotextograndertf")
        xSQL.Append(", ")
        xSQL.Append("textovalidacao")
        xSQL.Append(", ")
        xSQL.Append("resultadodata")
        xSQL.Append(", ")
        xSQL.Append("resultadoformula")
        xSQL.Append(", ")
        xSQL.Append("datadigitacao")
        xSQL.Append(") ")

        xSQL.Append(" VALUES (")
        'idpedidoexamelaudo
        xSQL.Append("" & midpedidoexamelaudo & "")
        xSQL.Append(", ")
        'idexamelaudopropriedade
        xSQL.Append("" & midexamelaudopropriedade & "")
        xSQL.Append(", ")
        'resultadonumerico
        Dim xValorAuxiliar As String
        xValorAuxiliar = mresultadonumerico.ToString
        ' Decimal fields are turned into SQL text through FormatoDecimalSql before being appended,
        ' and the same happens for resultadoformula further down.
        xValorAuxiliar = FormatoDecimalSql(xValorAuxiliar)
        xSQL.Append("" & xValorAuxiliar & "")
        xSQL.Append(", ")
        'resultadotextopequeno
        xSQL.Append("'" & Replace(Replace(mresultadotextopequeno, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadotextogrande
        xSQL.Append("'" & Replace(Replace(mresultadotextogrande, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadotextograndertf
        xSQL.Append("'" & Replace(Replace(Replace(mresultadotextograndertf, "\", "£"), "'", "¥"), "'", "") & "'")
        xSQL.Append(", ")
        'textovalidacao
        xSQL.Append("'" & Replace(Replace(mtextovalidacao, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadodata
        xSQL.Append("" & "" & FormatoDataSql(mresultadodata) & "")
        xSQL.Append(", ")
        'resultadoformula
        xValorAuxiliar = mresultadoformula.ToString
        xValorAuxiliar = FormatoDecimalSql(xValorAuxiliar)
        xSQL.Append("" & xValorAuxiliar & "")
        xSQL.Append(", ")
        'datadigitacao
        xSQL.Append("" & "" & FormatoDataSql(mdatadigitacao) & "")
        xSQL.Append(");")

        Dim objAcessoDados As New clsDados
        ' The statement runs as one command through clsDados. This method does not read back the
        ' new row's id.
        objAcessoDados.ExecutarComando(xSQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every column that Gravar writes, in the row whose idpedidoexamelaudoresultado
    ''' equals the current field. Load the row with Buscar or set the id first, otherwise the
    ''' default 0 is used as the key.
    ''' </summary>
    Public Sub Editar()
        Dim xSQL As New StringBuilder

        xSQL.Append("Update jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append("set ")
        'idpedidoexamelaudo
        xSQL.Append("idpedidoexamelaudo=" & midpedidoexamelaudo & "")
        xSQL.Append(", ")
        'idexamelaudopropriedade
        xSQL.Append("idexamelaudopropriedade=" & midexamelaudopropriedade & "")
        xSQL.Append(", ")
        'resultadonumerico
        Dim xValorAuxiliar As String
        xValorAuxiliar = mresultadonumerico.ToString
        xValorAuxiliar = FormatoDecimalSql(xValorAuxiliar)
        xSQL.Append("resultadonumerico=" & xValorAuxiliar & "")
        xSQL.Append(", ")
        'resultadotextopequeno
        xSQL.Append("resultadotextopequeno=")
        xSQL.Append("'" & Replace(Replace(mresultadotextopequeno, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadotextogrande
        xSQL.Append("resultadotextogrande=")
        xSQL.Append("'" & Replace(Replace(mresultadotextogrande, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadotextograndertf
        xSQL.Append("resultadotextograndertf=")
        ' Uses the same "£" and "¥" encoding as Gravar, so a row saved by either method can be
        ' decoded by Buscar.
        xSQL.Append("'" & Replace(Replace(Replace(mresultadotextograndertf, "\", "£"), "'", "¥"), "'", "") & "'")
        xSQL.Append(", ")
        'resultadodata
        xSQL.Append("resultadodata=" & FormatoDataSql(mresultadodata) & "")
        xSQL.Append(", ")
        'resultadoformula
        xValorAuxiliar = mresultadoformula.ToString
        xValorAuxiliar = FormatoDecimalSql(xValorAuxiliar)
        xSQL.Append("resultadoformula=" & xValorAuxiliar & "")
        xSQL.Append(", ")
        'datadigitacao
        xSQL.Append("datadigitacao=" & FormatoDataSql(mdatadigitacao) & "")
        ' Only the key field selects the row, so the WHERE clause changes at most the rows that
        ' carry that id.
        xSQL.Append(" where idpedidoexamelaudoresultado=")
        xSQL.Append(midpedidoexamelaudoresultado & ";")

        Dim objAcessoDados As New clsDados
        objAcessoDados.ExecutarComando(xSQL.ToString)
    End Sub

    ''' <summary>
    ''' Updates only textovalidacao, using the current field with the same escaping as Gravar. The
    ''' target id comes from the string argument rather than from the loaded key, and is appended to
    ''' the SQL text unchanged.
    ''' </summary>
    Public Sub EditarTextoValidacao(pidpedidoexamelaudoresultado As String)
        Dim xSQL As New StringBuilder
        xSQL.Append("Update jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append("set ")
        xSQL.Append("textovalidacao=")
        xSQL.Append("'" & Replace(Replace(mtextovalidacao, "\", "\\"), "'", "") & "'")
        xSQL.Append(" where idpedidoexamelaudoresultado=")
        xSQL.Append(pidpedidoexamelaudoresultado & ";")

        Dim objAcessoDados As New clsDados
        objAcessoDados.ExecutarComando(xSQL.ToString)
    End Sub

    ''' <summary>
    ''' Writes only idimagem for the row identified by the current key field, leaving every other
    ''' column untouched.
    ''' </summary>
    Public Sub EditarImagem()
        Dim xSQL As New StringBuilder

        xSQL.Append("Update jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append("set ")
        'idimagem
        xSQL.Append("idimagem=" & midimagem & "")
        xSQL.Append(" where idpedidoexamelaudoresultado=")
        xSQL.Append(midpedidoexamelaudoresultado & ";")

        Dim objAcessoDados As New clsDados
        objAcessoDados.ExecutarComando(xSQL.ToString)
    End Sub
    ''' <summary>
    ''' Removes the row whose id equals the current key field. With the default 0 it removes a row
    ''' only if one has id 0.
    ''' </summary>
    Public Sub Excluir()
        Dim xSQL As New StringBuilder

        xSQL.Append("Delete From jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append(" where idpedidoexamelaudoresultado=")
        xSQL.Append(midpedidoexamelaudoresultado & ";")

        Dim objAcessoDados As New clsDados
        objAcessoDados.ExecutarComando(xSQL.ToString)
    End Sub


    ''' <summary>
    ''' Returns every column of the rows matching a condition assembled from three pieces of text,
    ''' with spaces between them. For example, ("idpedidoexamelaudo", "=", "5", "") gives "where
    ''' idpedidoexamelaudo = 5". Valor must already carry any quotes the SQL needs.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim xSQL As New StringBuilder

        xSQL.Append("Select * From jalnenex.tbpedidosexameslaudosresultados ")
        xSQL.Append("where " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)
        Dim xComando As String = xSQL.ToString

        Dim ds As DataSet
        Dim objAcessoDados As New clsDados

        ' The DataSet comes straight from clsDados and no fields of this object are filled.
        ds = objAcessoDados.RetornarDataSet(xSQL.ToString)
        Return ds

    End Function
    ''' <summary>
    ''' Returns the result rows together with the settings of their laudo properties, the unit, and
    ''' the exam's qtdparciais and cultura, to feed a result grid. The condition is built from
    ''' Campo, Parametro and Valor in the same way as in Pesquisar.
    ''' </summary>
    Public Function PesquisarGridResultados(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim xSQL As New StringBuilder

        ' Callers read these columns by name, so renaming or removing one here affects whatever
        ' code consumes the DataSet.
        xSQL.Append("SELECT  ")
        xSQL.Append("   tbpedidosexameslaudosresultados.idpedidoexamelaudoresultado, ")
        xSQL.Append("   tbpedidosexameslaudos.idpedidoexamelaudo,")
        xSQL.Append("   tbexameslaudospropriedades.idexamelaudopropriedade,")
        xSQL.Append("	tbexameslaudospropriedades.descricao,")
        xSQL.Append("	tbexameslaudospropriedades.tipo,")
        xSQL.Append("	tbexameslaudospropriedades.tipodado,")
        xSQL.Append("	tbexameslaudospropriedades.dadopadrao,")
        xSQL.Append("	tbexameslaudospropriedades.usaformula,")
        xSQL.Append("	tbexameslaudospropriedades.formula,")
        xSQL.Append("	tbexameslaudospropriedades.mostraredicao,")
        xSQL.Append("	tbexameslaudospropriedades.rotuloedicao,")
        xSQL.Append("	tbexameslaudospropriedades.idunidaderesultformula,")
        xSQL.Append("	tbexameslaudospropriedades.msgerrodadoembranco,")
        xSQL.Append("	tbexameslaudospropriedades.msgerroformatoerrado,")
        xSQL.Append("	tbexameslaudospropriedades.tamanho,")
        xSQL.Append("	tbexameslaudospropriedades.permitetextocodificado,")
        xSQL.Append("	tbexameslaudospropriedades.msgerrodadoembranco,")
        xSQL.Append("	tbexameslaudospropriedades.msgerroformatoerrado,")
        xSQL.Append("	tbexameslaudospropriedades.dadopadrao,")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadonumerico, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextopequeno, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadodata, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadoformula,")
        xSQL.Append("	tbpedidosexameslaudosresultados.idimagem,")
        xSQL.Append("	tbunidades.sigla, ")
        xSQL.Append("   tbunidades.fracionado, ")
        xSQL.Append("	tbexameslaudospropriedades.imprimir, ")
        xSQL.Append("	tbexameslaudospropriedades.editar, ")
        xSQL.Append("	tbexameslaudospropriedades.obrigatorio,")
        xSQL.Append("	tbexameslaudospropriedades.ordemimpressao, ")
        xSQL.Append("	tbexameslaudospropriedades.coluna, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextogrande, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextograndertf, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.textovalidacao, ")
        xSQL.Append("	tbexames.qtdparciais, ")
        xSQL.Append("	tbexames.cultura ")
        xSQL.Append("FROM ")
        xSQL.Append("   jalnenex.tbpedidosexameslaudosresultados tbpedidosexameslaudosresultados ")
        ' The two INNER JOINs drop any result row whose laudo or property row is missing. The LEFT
        ' JOINs that follow keep the row and return NULL for the unit, laudo and exam columns when
        ' no match is found.
        xSQL.Append("   INNER JOIN jalnenex.tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexameslaudosresultados.idpedidoexamelaudo=tbpedidosexameslaudos.idpedidoexamelaudo ")
        xSQL.Append("	INNER JOIN jalnenex.tbexameslaudospropriedades tbexameslaudospropriedades ON tbpedidosexameslaudosresultados.idexamelaudopropriedade=tbexameslaudospropriedades.idexamelaudopropriedade ")
        xSQL.Append("	LEFT OUTER JOIN jalnenex.tbunidades tbunidades ON tbexameslaudospropriedades.idunidade=tbunidades.idunidade ")
        xSQL.Append("	LEFT JOIN jalnenex.tbexameslaudos tbexameslaudos ON tbexameslaudospropriedades.idexamelaudo=tbexameslaudos.idexamelaudo ")
        xSQL.Append("	LEFT JOIN jalnenex.tbexames tbexames ON tbexameslaudos.idexame=tbexames.idexame ")
        ' Campo must be table-qualified when the column exists in more than one joined table, for
        ' example tbpedidosexameslaudosresultados.idpedidoexamelaudo, or the database rejects it
        ' as ambiguous.
        xSQL.Append("WHERE " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)
        ' Rows come back in print order, and by coluna within the same ordemimpressao, which sets
        ' the sequence the grid displays.
        xSQL.Append(" ORDER BY tbexameslaudospropriedades.ordemimpressao, tbexameslaudospropriedades.coluna ")
        Dim xComando As String = xSQL.ToString

        Dim ds As DataSet
        Dim objAcessoDados As New clsDados

        ds = objAcessoDados.RetornarDataSet(xSQL.ToString)
        Return ds

    End Function

    ''' <summary>
    ''' Finds, for one order, the result rows whose exam has the support code pCodigoApoio at lab
    ''' pIdlaboratorioapoio and whose support parameter description equals
    ''' pCodigoOuDescricaoParametroApoio. It also returns the parameter's conversion and reference
    ''' flags.
    ''' </summary>
    Public Function PesquisarPedidoResultadoApoio(pIdpedido As Integer, pCodigoApoio As String, pCodigoOuDescricaoParametroApoio As String, pIdlaboratorioapoio As Integer) As DataSet
        Dim xSQL As New StringBuilder

        xSQL.Append("SELECT  ")
        xSQL.Append("   tbpedidos.idpedido, ")
        xSQL.Append("   tbpedidosexameslaudosresultados.idpedidoexamelaudoresultado, ")
        xSQL.Append("   tbpedidosexameslaudos.idpedidoexamelaudo,")
        xSQL.Append("   tbexameslaudospropriedades.idexamelaudopropriedade,")
        xSQL.Append("	tbexameslaudospropriedades.descricao,")
        xSQL.Append("	tbexameslaudospropriedades.tipo,")
        xSQL.Append("	tbexameslaudospropriedades.tipodado,")
        xSQL.Append("	tbexameslaudospropriedades.dadopadrao,")
        xSQL.Append("	tbexameslaudospropriedades.usaformula,")
        xSQL.Append("	tbexameslaudospropriedades.formula,")
        xSQL.Append("	tbexameslaudospropriedades.mostraredicao,")
        xSQL.Append("	tbexameslaudospropriedades.rotuloedicao,")
        xSQL.Append("	tbexameslaudospropriedades.idunidaderesultformula,")
        xSQL.Append("	tbexameslaudospropriedades.msgerrodadoembranco,")
        xSQL.Append("	tbexameslaudospropriedades.msgerroformatoerrado,")
        xSQL.Append("	tbexameslaudospropriedades.tamanho,")
        xSQL.Append("	tbexameslaudospropriedades.permitetextocodificado,")
        xSQL.Append("	tbexameslaudospropriedades.msgerrodadoembranco,")
        xSQL.Append("	tbexameslaudospropriedades.msgerroformatoerrado,")
        xSQL.Append("	tbexameslaudospropriedades.dadopadrao,")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadonumerico, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextopequeno, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadodata, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadoformula,")
        xSQL.Append("	tbpedidosexameslaudosresultados.idimagem,")
        xSQL.Append("	tbunidades.sigla, ")
        xSQL.Append("   tbunidades.fracionado, ")
        xSQL.Append("	tbexameslaudospropriedades.imprimir, ")
        xSQL.Append("	tbexameslaudospropriedades.editar, ")
        xSQL.Append("	tbexameslaudospropriedades.obrigatorio,")
        xSQL.Append("	tbexameslaudospropriedades.ordemimpressao, ")
        xSQL.Append("	tbexameslaudospropriedades.coluna, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextogrande, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.resultadotextograndertf, ")
        xSQL.Append("	tbpedidosexameslaudosresultados.textovalidacao, ")
        xSQL.Append("	tbexames.qtdparciais, ")
        xSQL.Append("	tbexames.cultura, ")
        xSQL.Append("	tbexamesapoioparam.descricao as DescricaoParametrosDB, ")
        xSQL.Append("	tbexamesapoioparam.usarvlrrefdoapoio, ")
        xSQL.Append("	tbexamesapoioparam.usarunidadeapoio, ")
        xSQL.Append("	tbexamesapoioparam.converterparanumerico, ")
        xSQL.Append("	tbexamesapoioparam.converterparastring ")
        xSQL.Append("FROM ")
        ' These table names carry no schema prefix, unlike the rest of the class, so they are
        ' resolved against the connection's default database.
        xSQL.Append("   tbpedidosexameslaudosresultados tbpedidosexameslaudosresultados ")
        xSQL.Append("   INNER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexameslaudosresultados.idpedidoexamelaudo=tbpedidosexameslaudos.idpedidoexamelaudo ")
        xSQL.Append("	INNER JOIN tbexameslaudospropriedades tbexameslaudospropriedades ON tbpedidosexameslaudosresultados.idexamelaudopropriedade=tbexameslaudospropriedades.idexamelaudopropriedade ")
        xSQL.Append("   LEFT JOIN tbpedidosexames tbpedidosexames ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        xSQL.Append("   LEFT JOIN tbpedidos tbpedidos ON tbpedidos.idpedido=tbpedidosexames.idpedido ")
        xSQL.Append("	LEFT OUTER JOIN tbunidades tbunidades ON tbexameslaudospropriedades.idunidade=tbunidades.idunidade ")
        xSQL.Append("	LEFT JOIN tbexameslaudos tbexameslaudos ON tbexameslaudospropriedades.idexamelaudo=tbexameslaudos.idexamelaudo ")
        xSQL.Append("	LEFT JOIN tbexames tbexames ON tbexameslaudos.idexame=tbexames.idexame ")
        ' The lab id is checked inside the ON clause, so only support entries for that lab can
        ' join. The integer is written straight into the SQL text.
        xSQL.Append("	LEFT JOIN tbexamesapoio tbexamesapoio ON (tbexamesapoio.idexame = tbexames.idexame and tbexamesapoio.idlaboratorioapoio = " & pIdlaboratorioapoio & ") ")
        xSQL.Append("	LEFT JOIN tbexamesapoioparam tbexamesapoioparam ON (tbexamesapoioparam.idexamesapoio=tbexamesapoio.idexamesapoio and tbexamesapoioparam.idexamelaudopropriedade=tbexameslaudospropriedades.idexamelaudopropriedade) ")
        ' Because these WHERE tests read columns from tbpedidos, tbexamesapoio and
        ' tbexamesapoioparam, rows with no match in those LEFT JOINs are excluded, and the joins
        ' behave as inner joins. The two text values go through modJalnenex.EscapaTextoSQL before
        ' being quoted.
        xSQL.Append("WHERE tbpedidos.idpedido = " & pIdpedido & " AND tbexamesapoio.codigoapoio = '" & modJalnenex.EscapaTextoSQL(pCodigoApoio) & "' AND tbexamesapoioparam.descricao = '" & modJalnenex.EscapaTextoSQL(pCodigoOuDescricaoParametroApoio) & "' ")
        ' Uses the same print ordering as PesquisarGridResultados, so callers that take the first
        ' row get the lowest ordemimpressao, then the lowest coluna.
        xSQL.Append(" ORDER BY tbexameslaudospropriedades.ordemimpressao, tbexameslaudospropriedades.coluna ")
        Dim xComando As String = xSQL.ToString

        Dim ds As DataSet
        Dim objAcessoDados As New clsDados

        ds = objAcessoDados.RetornarDataSet(xSQL.ToString)
        Return ds

    End Function

End Class
