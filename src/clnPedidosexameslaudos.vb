Imports System.Text

Public Class clnPedidosexameslaudos
    ''' <summary>
    ''' Primary key of the row. Gravar and GravarBasico leave it out of their INSERT, so the table
    ''' assigns it and this field is not updated afterwards. Editar, EditarBasico and Excluir use it
    ''' as their only WHERE condition, so it must hold the target row's key, for example after
    ''' Buscar, before any of them runs.
    ''' </summary>
    Private midpedidoexamelaudo As Integer
    ' object com o valor de identit definido no campo de auto-incremento
    ' do banco de dados
    Private midpedidoexamelaudopdf As Integer
    ''' <summary>
    ''' Links the laudo to one exam line of an order. RetornaStatusPedidoExame looks laudos up by
    ''' this value, and MarcarTodosLiberadosSelecao reaches the order through it by joining
    ''' tbpedidosexames.
    ''' </summary>
    Private midpedidoexame As Integer
    ''' <summary>
    ''' Layout of the result. Every search query joins tbexameslaudos on this id to get the layout
    ''' description, its material, modelo and tipoleiaute.
    ''' </summary>
    Private mIdexamelaudo As Integer
    ''' <summary>
    ''' Every DateTime field starts as DateTime.MinValue (year 1) and is written that way through
    ''' FormatoDataSql when never set. The queries and RetornaStatusPedidoExame treat a year of 1900
    ''' or below as "this step has not happened", so year 1 reads as pending.
    ''' </summary>
    Private mdatadigitacao As DateTime
    ''' <summary>
    ''' Holds the column named idpostodecoleta_entrega (with "de"). Buscar, Buscar2, Gravar and
    ''' Editar all map it under that column name, so a rename must change both spellings.
    ''' </summary>
    Private midpostocoleta_entrega As Integer
    Private musuariodigitacao As Integer
    Private mdataultimadigitacao As DateTime
    Private musuarioultimadigitacao As Integer
    Private mdataliberacao As DateTime
    Private musuarioliberacao As Integer
    Private mdataimpressao As DateTime
    Private musuarioimpressao As Integer
    Private mdataultimaimpressao As DateTime
    Private mdataenviointernet As DateTime
    ''' <summary>
    ''' AtualizaStatus sets this to 1 or 2 on a "W" send, to the caller's pStatusEnvio when the
    ''' storage method is neither PastaWeb nor BaseWeb, and writes 3 straight to the column on "WF"
    ''' without touching this field.
    ''' </summary>
    Private mstatusenviointernet As Integer
    Private musuarioultimaimpressao As Integer
    Private mdataentrega As DateTime
    ''' <summary>
    ''' Times are kept as free text, separate from the matching DateTime. Like every string field,
    ''' the text is written in quotes after backslashes are doubled and single quotes are removed.
    ''' </summary>
    Private mhorarioentrega As String
    Private mentreguepara As String
    Private mdataenvioapoio As DateTime
    Private mhorarioenvioapoio As String
    ''' <summary>
    ''' The external-lab fields (arquivoapoio, labapoio, responsavelapoio, numeroapoio and the
    ''' return date and time) are written by Gravar and Editar. AtualizaStatus writes them only
    ''' under "D" when pDadosLabApoio is True.
    ''' </summary>
    Private marquivoapoio As String
    Private mlabapoio As String
    Private mresponsavelapoio As String
    Private mnumeroapoio As String
    Private mdataretornoapoio As DateTime
    Private mhorarioretornoapoio As String
    Private mtipodoc As Integer
    ''' <summary>
    ''' gravaIdCaixa writes the idcaixamovimento column straight from its argument and leaves this
    ''' field as it was. The field reaches the table only through Gravar, Editar and AtualizaStatus
    ''' "E".
    ''' </summary>
    Private midcaixamovimento As Integer
    Private mnumdoc As String
    ''' <summary>
    ''' Stored and written as a plain number. Only Gravar, Editar and AtualizaStatus "E" send it to
    ''' the table.
    ''' </summary>
    Private mpagonaretirada As Integer
    ''' <summary>
    ''' Written as its numeric value. MarcarSelecao and MarcarTodosLiberadosSelecao copy this one
    ''' value to many rows, so set it before calling them. Several queries test selecionado = true,
    ''' which MySQL evaluates as = 1, so a row holding another nonzero number does not match.
    ''' </summary>
    Private mselecionado As Integer
    ''' <summary>
    ''' Sent through ToString and FormatoDecimalSql in Gravar, Editar and AtualizaStatus "E"; the
    ''' result is appended unquoted.
    ''' </summary>
    Private mvalorpago As Decimal
    Private mhorarioliberacao As String
    ''' <summary>
    ''' Set to a row count by Buscar, Buscar2, Pesquisar and PesquisarLiberados only. Every other
    ''' query leaves it as it was, so after those calls it can still hold a count from an earlier
    ''' search.
    ''' </summary>
    Private mNumRegistros As Double

    ''' <summary>
    ''' All fields keep their type defaults: 0 for numbers, DateTime.MinValue for dates and Nothing
    ''' for strings. Gravar on a fresh instance writes exactly those defaults, with strings becoming
    ''' ''.
    ''' </summary>
    Public Sub New()
        ' construtor sem parmetros para
        ' inicializar um objeto.
    End Sub

    ''' <summary>
    ''' Setting this and then calling Editar, EditarBasico or Excluir targets that row.
    ''' AtualizaStatus ignores it and takes the key as a parameter.
    ''' </summary>
    Public Property idpedidoexamelaudo() As Integer
        Get
            Return midpedidoexamelaudo
        End Get
        Set(ByVal valor As Integer)
            midpedidoexamelaudo = valor
        End Set
    End Property
    Public Property idpedidoexame() As Integer
        Get
            Return midpedidoexame
        End Get
        Set(ByVal valor As Integer)
            midpedidoexame = valor
        End Set
    End Property
    Public Property Idexamelaudo() As Integer
        Get
            Return mIdexamelaudo
        End Get
        Set(ByVal valor As Integer)
            mIdexamelaudo = valor
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the field behind the idpostodecoleta_entrega column.
    ''' </summary>
    Public Property idpostocoleta_entrega() As Integer
        Get
            Return midpostocoleta_entrega
        End Get
        Set(ByVal valor As Integer)
            midpostocoleta_entrega = valor
        End Set
    End Property
    Public Property datadigitacao() As DateTime
        Get
            Return mdatadigitacao
        End Get
        Set(ByVal valor As DateTime)
            mdatadigitacao = valor
        End Set
    End Property
    Public Property usuariodigitacao() As Integer
        Get
            Return musuariodigitacao
        End Get
        Set(ByVal valor As Integer)
            musuariodigitacao = valor
        End Set
    End Property
    Public Property dataultimadigitacao() As DateTime
        Get
            Return mdataultimadigitacao
        End Get
        Set(ByVal valor As DateTime)
            mdataultimadigitacao = valor
        End Set
    End Property
    Public Property usuarioultimadigitacao() As Integer
        Get
            Return musuarioultimadigitacao
        End Get
        Set(ByVal valor As Integer)
            musuarioultimadigitacao = valor
        End Set
    End Property
    Public Property dataliberacao() As DateTime
        Get
            Return mdataliberacao
        End Get
        Set(ByVal valor As DateTime)
            mdataliberacao = valor
        End Set
    End Property
    Public Property usuarioliberacao() As Integer
        Get
            Return musuarioliberacao
        End Get
        Set(ByVal valor As Integer)
            musuarioliberacao = valor
        End Set
    End Property
    Public Property dataimpressao() As DateTime
        Get
            Return mdataimpressao
        End Get
        Set(ByVal valor As DateTime)
            mdataimpressao = valor
        End Set
    End Property
    Public Property usuarioimpressao() As Integer
        Get
            Return musuarioimpressao
        End Get
        Set(ByVal valor As Integer)
            musuarioimpressao = valor
        End Set
    End Property
    Public Property dataultimaimpressao() As DateTime
        Get
            Return mdataultimaimpressao
        End Get
        Set(ByVal valor As DateTime)
            mdataultimaimpressao = valor
        End Set
    End Property
    Public Property dataenviointernet() As DateTime
        Get
            Return mdataenviointernet
        End Get
        Set(ByVal valor As DateTime)
            mdataenviointernet = valor
        End Set
    End Property
    ''' <summary>
    ''' Status code of the internet send. AtualizaStatus assigns 1, 2 or the caller's value under
    ''' "W"; the status query treats any dataenviointernet year above 1900 as published, whatever
    ''' this code holds.
    ''' </summary>
    Public Property statusenviointernet() As Integer
        Get
            Return mstatusenviointernet
        End Get
        Set(ByVal valor As Integer)
            mstatusenviointernet = valor
        End Set
    End Property
    Public Property usuarioultimaimpressao() As Integer
        Get
            Return musuarioultimaimpressao
        End Get
        Set(ByVal valor As Integer)
            musuarioultimaimpressao = valor
        End Set
    End Property
    Public Property dataentrega() As DateTime
        Get
            Return mdataentrega
        End Get
        Set(ByVal valor As DateTime)
            mdataentrega = valor
        End Set
    End Property
    Public Property horarioentrega() As String
        Get
            Return mhorarioentrega
        End Get
        Set(ByVal valor As String)
            mhorarioentrega = valor
        End Set
    End Property
    Public Property entreguepara() As String
        Get
            Return mentreguepara
        End Get
        Set(ByVal valor As String)
            mentreguepara = valor
        End Set
    End Property
    Public Property dataenvioapoio() As DateTime
        Get
            Return mdataenvioapoio
        End Get
        Set(ByVal valor As DateTime)
            mdataenvioapoio = valor
        End Set
    End Property
    Public Property horarioenvioapoio() As String
        Get
            Return mhorarioenvioapoio
        End Get
        Set(ByVal valor As String)
            mhorarioenvioapoio = valor
        End Set
    End Property
    Public Property arquivoapoio() As String
        Get
            Return marquivoapoio
        End Get
        Set(ByVal valor As String)
            marquivoapoio = valor
        End Set
    End Property
    Public Property labapoio() As String
        Get
            Return mlabapoio
        End Get
        Set(ByVal valor As String)
            mlabapoio = valor
        End Set
    End Property
    Public Property responsavelapoio() As String
        Get
            Return mresponsavelapoio
        End Get
        Set(ByVal valor As String)
            mresponsavelapoio = valor
        End Set
    End Property
    Public Property numeroapoio() As String
        Get
            Return mnumeroapoio
        End Get
        Set(ByVal valor As String)
            mnumeroapoio = valor
        End Set
    End Property
    Public Property dataretornoapoio() As DateTime
        Get
            Return mdataretornoapoio
        End Get
        Set(ByVal valor As DateTime)
            mdataretornoapoio = valor
        End Set
    End Property
    Public Property horarioretornoapoio() As String
        Get
            Return mhorarioretornoapoio
        End Get
        Set(ByVal valor As String)
            mhorarioretornoapoio = valor
        End Set
    End Property
    Public Property tipodoc() As Integer
        Get
            Return mtipodoc
        End Get
        Set(ByVal valor As Integer)
            mtipodoc = valor
        End Set
    End Property
    Public Property idcaixamovimento() As Integer
        Get
            Return midcaixamovimento
        End Get
        Set(ByVal valor As Integer)
            midcaixamovimento = valor
        End Set
    End Property
    Public Property numdoc() As String
        Get
            Return mnumdoc
        End Get
        Set(ByVal valor As String)
            mnumdoc = valor
        End Set
    End Property
    Public Property pagonaretirada() As Integer
        Get
            Return mpagonaretirada
        End Get
        Set(ByVal valor As Integer)
            mpagonaretirada = valor
        End Set
    End Property
    ''' <summary>
    ''' Value that MarcarSelecao, MarcarTodosLiberadosSelecao, AtualizaStatus "L" and "E", Gravar
    ''' and Editar write into selecionado.
    ''' </summary>
    Public Property selecionado() As Integer
        Get
            Return mselecionado
        End Get
        Set(ByVal valor As Integer)
            mselecionado = valor
        End Set
    End Property
    Public Property valorpago() As Decimal
        Get
            Return mvalorpago
        End Get
        Set(ByVal valor As Decimal)
            mvalorpago = valor
        End Set
    End Property
    Public Property horarioliberacao() As String
        Get
            Return mhorarioliberacao
        End Get
        Set(ByVal valor As String)
            mhorarioliberacao = valor
        End Set
    End Property
    ''' <summary>
    ''' Gravar and Editar write this field. AtualizaStatus "W" writes the column directly, with 0
    ''' for PastaWeb or the id parsed from pnomeArquivoPDF for BaseWeb, and does not update this
    ''' field.
    ''' </summary>
    Public Property idpedidoexamelaudopdf() As Integer
        Get
            Return midpedidoexamelaudopdf
        End Get
        Set(ByVal valor As Integer)
            midpedidoexamelaudopdf = valor
        End Set
    End Property

    ''' <summary>
    ''' Double is used even though counts are whole numbers. Buscar and Buscar2 compare it with 0,
    ''' and RetornaStatusPedidoExame requires it to equal 1.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal valor As Double)
            mNumRegistros = valor
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idpedidoexamelaudo now in the table, not a value above it. With keys 5,
    ''' 9 and 12 present it returns 12. When RetornarIdNumerico yields 0 the result becomes 1, so
    ''' callers never receive 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        ' declarao de uma varivel objeto
        Dim strSQL As String
        Dim lngNovoCodigo As Integer
        ' monta a string de busca
        strSQL = "select idpedidoexamelaudo from tbpedidosexameslaudos order by idpedidoexamelaudo desc limit 1"
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        lngNovoCodigo = objDados.RetornarIdNumerico(strSQL)
        ' A 0 from RetornarIdNumerico is turned into 1.
        If lngNovoCodigo = 0 Then lngNovoCodigo = 1
        Return lngNovoCodigo
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into this instance's properties and
    ''' stores the number of matching rows in NumRegistros. Campo is placed into the SQL as written,
    ''' so it must be an exact column name of tbpedidosexameslaudos.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        ' declarao de uma varivel objeto
        Dim dsDataSet As DataSet
        Dim strSQL As String
        ' ValorAProcurar must not be Nothing. GetType on Nothing throws NullReferenceException
        ' before any SQL is built.
        Dim meuTipo As Type = ValorAProcurar.GetType()
        ' monta a string de busca
        If meuTipo.ToString = "System.String" Or meuTipo.ToString = "System.Char" Then
            strSQL = "Select * From tbpedidosexameslaudos Where " & Campo & "=@valor;"
        Else
            ' Any other type is concatenated through its string form without quotes, which suits
            ' numbers. For example, Buscar("idpedidoexame", 42) builds "Select * From
            ' tbpedidosexameslaudos Where idpedidoexame=42;".
            strSQL = "Select * From tbpedidosexameslaudos Where " & Campo & "=" & ValorAProcurar & ";"
        End If
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        dsDataSet = objDados.RetornarDataSet(strSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Counts every matching row, although only the first row is copied below. A count of 3
        ' still loads just one laudo.
        NumRegistros = dsDataSet.Tables(0).Rows.Count
        ' copia as informaes do dataset para as propriedades da classe
        If NumRegistros > 0 Then
            ' Each column is tested for DBNull first. A NULL column leaves the property as it was,
            ' so on a reused instance a value from the previous row survives. CType throws
            ' InvalidCastException if a non-NULL value cannot convert to the property type.
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudo")) Then Me.idpedidoexamelaudo = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudo"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexame")) Then Me.idpedidoexame = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexame"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = CType(dsDataSet.Tables(0).Rows(0).Item("Idexamelaudo"), Integer)
            ' The column name here contains "de" while the property does not; the same mapping
            ' appears in Buscar2, Gravar and Editar.
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpostodecoleta_entrega")) Then Me.idpostocoleta_entrega = CType(dsDataSet.Tables(0).Rows(0).Item("idpostodecoleta_entrega"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("datadigitacao")) Then Me.datadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("datadigitacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuariodigitacao")) Then Me.usuariodigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuariodigitacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataultimadigitacao")) Then Me.dataultimadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("dataultimadigitacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioultimadigitacao")) Then Me.usuarioultimadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioultimadigitacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataliberacao")) Then Me.dataliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("dataliberacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioliberacao")) Then Me.usuarioliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioliberacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataimpressao")) Then Me.dataimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("dataimpressao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioimpressao")) Then Me.usuarioimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioimpressao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataultimaimpressao")) Then Me.dataultimaimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("dataultimaimpressao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataenviointernet")) Then Me.dataenviointernet = CType(dsDataSet.Tables(0).Rows(0).Item("dataenviointernet"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("statusenviointernet")) Then Me.statusenviointernet = CType(dsDataSet.Tables(0).Rows(0).Item("statusenviointernet"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioultimaimpressao")) Then Me.usuarioultimaimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioultimaimpressao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataentrega")) Then Me.dataentrega = CType(dsDataSet.Tables(0).Rows(0).Item("dataentrega"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioentrega")) Then Me.horarioentrega = CType(dsDataSet.Tables(0).Rows(0).Item("horarioentrega"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("entreguepara")) Then Me.entreguepara = CType(dsDataSet.Tables(0).Rows(0).Item("entreguepara"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataenvioapoio")) Then Me.dataenvioapoio = CType(dsDataSet.Tables(0).Rows(0).Item("dataenvioapoio"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioenvioapoio")) Then Me.horarioenvioapoio = CType(dsDataSet.Tables(0).Rows(0).Item("horarioenvioapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("arquivoapoio")) Then Me.arquivoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("arquivoapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("labapoio")) Then Me.labapoio = CType(dsDataSet.Tables(0).Rows(0).Item("labapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("responsavelapoio")) Then Me.responsavelapoio = CType(dsDataSet.Tables(0).Rows(0).Item("responsavelapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("numeroapoio")) Then Me.numeroapoio = CType(dsDataSet.Tables(0).Rows(0).Item("numeroapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataretornoapoio")) Then Me.dataretornoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("dataretornoapoio"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioretornoapoio")) Then Me.horarioretornoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("horarioretornoapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("tipodoc")) Then Me.tipodoc = CType(dsDataSet.Tables(0).Rows(0).Item("tipodoc"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idcaixamovimento")) Then Me.idcaixamovimento = CType(dsDataSet.Tables(0).Rows(0).Item("idcaixamovimento"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("numdoc")) Then Me.numdoc = CType(dsDataSet.Tables(0).Rows(0).Item("numdoc"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("pagonaretirada")) Then Me.pagonaretirada = CType(dsDataSet.Tables(0).Rows(0).Item("pagonaretirada"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("selecionado")) Then Me.selecionado = CType(dsDataSet.Tables(0).Rows(0).Item("selecionado"), Integer)
            ' valorpago is read as Decimal, so the column's exact value is kept without
            ' floating-point rounding.
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("valorpago")) Then Me.valorpago = CType(dsDataSet.Tables(0).Rows(0).Item("valorpago"), Decimal)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioliberacao")) Then Me.horarioliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("horarioliberacao"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")) Then Me.idpedidoexamelaudopdf = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudopdf"), Integer)
        End If
    End Sub
    ''' <summary>
    ''' Loads the first row matching two equality conditions joined by AND, with the same copy rules
    ''' as Buscar. Unlike Buscar, both values go into the SQL text itself rather than through
    ''' parameters, and both Campo names are inserted as written.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, Campo2 As String, ValorAProcurar2 As Object)
        ' declarao de uma varivel objeto
        Dim dsDataSet As DataSet
        Dim strSQL As String
        Dim meuTipo As Type = ValorAProcurar.GetType()
        ' monta a string de busca
        If meuTipo.ToString = "System.String" Or meuTipo.ToString = "System.Char" Then
            ' String and Char values are escaped by EscapaTextoSQL and wrapped in single quotes.
            ' ValorAProcurar is replaced by the quoted text so the single concatenation below
            ' works for both kinds of value.
            ValorAProcurar = "'" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'"
        End If
        ' The second value gets the same treatment. Nothing here also throws at GetType, so both
        ' values must be supplied.
        meuTipo = ValorAProcurar2.GetType()
        If meuTipo.ToString = "System.String" Or meuTipo.ToString = "System.Char" Then
            ValorAProcurar2 = "'" & EscapaTextoSQL(CStr(ValorAProcurar2)) & "'"
        End If
        ' For example, Buscar2("idpedidoexame", 7, "Idexamelaudo", 3) builds "Select * From
        ' tbpedidosexameslaudos Where idpedidoexame=7 and Idexamelaudo=3". A text value appears as
        ' 'ABC' after escaping.
        strSQL = "Select * From tbpedidosexameslaudos Where " & Campo & "=" & ValorAProcurar & " and " & Campo2 & "=" & ValorAProcurar2 & ""
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        dsDataSet = objDados.RetornarDataSet(strSQL)
        ' The count covers every row that satisfies both conditions, not only the row copied
        ' below.
        NumRegistros = dsDataSet.Tables(0).Rows.Count
        ' copia as informaes do dataset para as propriedades da classe
        If NumRegistros > 0 Then
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudo")) Then Me.idpedidoexamelaudo = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudo"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexame")) Then Me.idpedidoexame = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexame"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = CType(dsDataSet.Tables(0).Rows(0).Item("Idexamelaudo"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpostodecoleta_entrega")) Then Me.idpostocoleta_entrega = CType(dsDataSet.Tables(0).Rows(0).Item("idpostodecoleta_entrega"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("datadigitacao")) Then Me.datadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("datadigitacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuariodigitacao")) Then Me.usuariodigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuariodigitacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataultimadigitacao")) Then Me.dataultimadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("dataultimadigitacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioultimadigitacao")) Then Me.usuarioultimadigitacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioultimadigitacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataliberacao")) Then Me.dataliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("dataliberacao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioliberacao")) Then Me.usuarioliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioliberacao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataimpressao")) Then Me.dataimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("dataimpressao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioimpressao")) Then Me.usuarioimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioimpressao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataultimaimpressao")) Then Me.dataultimaimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("dataultimaimpressao"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataenviointernet")) Then Me.dataenviointernet = CType(dsDataSet.Tables(0).Rows(0).Item("dataenviointernet"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("statusenviointernet")) Then Me.statusenviointernet = CType(dsDataSet.Tables(0).Rows(0).Item("statusenviointernet"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("usuarioultimaimpressao")) Then Me.usuarioultimaimpressao = CType(dsDataSet.Tables(0).Rows(0).Item("usuarioultimaimpressao"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataentrega")) Then Me.dataentrega = CType(dsDataSet.Tables(0).Rows(0).Item("dataentrega"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioentrega")) Then Me.horarioentrega = CType(dsDataSet.Tables(0).Rows(0).Item("horarioentrega"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("entreguepara")) Then Me.entreguepara = CType(dsDataSet.Tables(0).Rows(0).Item("entreguepara"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataenvioapoio")) Then Me.dataenvioapoio = CType(dsDataSet.Tables(0).Rows(0).Item("dataenvioapoio"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioenvioapoio")) Then Me.horarioenvioapoio = CType(dsDataSet.Tables(0).Rows(0).Item("horarioenvioapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("arquivoapoio")) Then Me.arquivoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("arquivoapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("labapoio")) Then Me.labapoio = CType(dsDataSet.Tables(0).Rows(0).Item("labapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("responsavelapoio")) Then Me.responsavelapoio = CType(dsDataSet.Tables(0).Rows(0).Item("responsavelapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("numeroapoio")) Then Me.numeroapoio = CType(dsDataSet.Tables(0).Rows(0).Item("numeroapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("dataretornoapoio")) Then Me.dataretornoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("dataretornoapoio"), Date)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioretornoapoio")) Then Me.horarioretornoapoio = CType(dsDataSet.Tables(0).Rows(0).Item("horarioretornoapoio"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("tipodoc")) Then Me.tipodoc = CType(dsDataSet.Tables(0).Rows(0).Item("tipodoc"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idcaixamovimento")) Then Me.idcaixamovimento = CType(dsDataSet.Tables(0).Rows(0).Item("idcaixamovimento"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("numdoc")) Then Me.numdoc = CType(dsDataSet.Tables(0).Rows(0).Item("numdoc"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("pagonaretirada")) Then Me.pagonaretirada = CType(dsDataSet.Tables(0).Rows(0).Item("pagonaretirada"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("valorpago")) Then Me.valorpago = CType(dsDataSet.Tables(0).Rows(0).Item("valorpago"), Decimal)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("selecionado")) Then Me.selecionado = CType(dsDataSet.Tables(0).Rows(0).Item("selecionado"), Integer)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("horarioliberacao")) Then Me.horarioliberacao = CType(dsDataSet.Tables(0).Rows(0).Item("horarioliberacao"), String)
            If Not IsDBNull(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudopdf")) Then Me.idpedidoexamelaudopdf = CType(dsDataSet.Tables(0).Rows(0).Item("idpedidoexamelaudopdf"), Integer)
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new row from every field except the key, which the table assigns. This instance's
    ''' midpedidoexamelaudo is not updated afterwards, so Editar or Excluir on the same object still
    ''' use whatever key it held before.
    ''' </summary>
    Public Sub Gravar()
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            ' The column list and the VALUES list below are matched by position. Adding, removing
            ' or reordering a column means making the same change at the same place in both lists.
            .Append("insert into tbpedidosexameslaudos ")
            .Append(" (")
            .Append("idpedidoexame")
            .Append(", ")
            .Append("Idexamelaudo")
            .Append(", ")
            .Append("idpostodecoleta_entrega")
            .Append(", ")
            .Append("datadigitacao")
            .Append(", ")
            .Append("usuariodigitacao")
            .Append(", ")
            .Append("dataultimadigitacao")
            .Append(", ")
            .Append("usuarioultimadigitacao")
            .Append(", ")
            .Append("dataliberacao")
            .Append(", ")
            .Append("usuarioliberacao")
            .Append(", ")
            .Append("dataimpressao")
            .Append(", ")
            .Append("usuarioimpressao")
            .Append(", ")
            .Append("dataultimaimpressao")
            .Append(", ")
            .Append("dataenviointernet")
            .Append(", ")
            .Append("statusenviointernet")
            .Append(", ")
            .Append("usuarioultimaimpressao")
            .Append(", ")
            .Append("dataentrega")
            .Append(", ")
            .Append("horarioentrega")
            .Append(", ")
            .Append("entreguepara")
            .Append(", ")
            .Append("dataenvioapoio")
            .Append(", ")
            .Append("horarioenvioapoio")
            .Append(", ")
            .Append("arquivoapoio")
            .Append(", ")
            .Append("labapoio")
            .Append(", ")
            .Append("responsavelapoio")
            .Append(", ")
            .Append("numeroapoio")
            .Append(", ")
            .Append("dataretornoapoio")
            .Append(", ")
            .Append("horarioretornoapoio")
            .Append(", ")
            .Append("tipodoc")
            .Append(", ")
            .Append("idcaixamovimento")
            .Append(", ")
            .Append("numdoc")
            .Append(", ")
            .Append("pagonaretirada")
            .Append(", ")
            .Append("selecionado")
            .Append(", ")
            .Append("valorpago")
            .Append(", ")
            .Append("horarioliberacao")
            .Append(", ")
            .Append("idpedidoexamelaudopdf")
            .Append(") ")
            .Append(" VALUES (")
            ' Integer fields are appended as bare numbers, in the same order as the column names
            ' above.
            .Append("" & midpedidoexame & "")
            .Append(", ")
            .Append("" & mIdexamelaudo & "")
            .Append(", ")
            .Append("" & midpostocoleta_entrega & "")
            .Append(", ")
            ' FormatoDataSql's output is appended as is, and no quotes are added here, so its
            ' result must already be a complete SQL literal. A date never set goes in as
            ' DateTime.MinValue.
            .Append("" & modJalnenex.FormatoDataSql(mdatadigitacao) & "")
            .Append(", ")
            .Append("" & musuariodigitacao & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataultimadigitacao) & "")
            .Append(", ")
            .Append("" & musuarioultimadigitacao & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataliberacao) & "")
            .Append(", ")
            .Append("" & musuarioliberacao & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataimpressao) & "")
            .Append(", ")
            .Append("" & musuarioimpressao & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataultimaimpressao) & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataenviointernet) & "")
            .Append(", ")
            .Append("" & mstatusenviointernet & "")
            .Append(", ")
            .Append("" & musuarioultimaimpressao & "")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataentrega) & "")
            .Append(", ")
            ' Backslashes are doubled so MySQL does not read them as escape characters. Single
            ' quotes are deleted rather than escaped, so "can't" is stored as "cant". A string
            ' field never set is Nothing, Replace returns Nothing for it, and the column receives
            ' ''.
            .Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("'" & Replace(Replace(mentreguepara, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataenvioapoio) & "")
            .Append(", ")
            .Append("'" & Replace(Replace(mhorarioenvioapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("'" & Replace(Replace(marquivoapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("'" & Replace(Replace(mlabapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("'" & Replace(Replace(mresponsavelapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("'" & Replace(Replace(mnumeroapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("" & modJalnenex.FormatoDataSql(mdataretornoapoio) & "")
            .Append(", ")
            .Append("'" & Replace(Replace(mhorarioretornoapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("" & mtipodoc & "")
            .Append(", ")
            .Append("" & midcaixamovimento & "")
            .Append(", ")
            .Append("'" & Replace(Replace(mnumdoc, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("" & mpagonaretirada & "")
            .Append(", ")
            .Append("" & mselecionado & "")
            .Append(", ")
            ' mvalorpago.ToString follows the current culture, so FormatoDecimalSql receives, for
            ' example, "12,5" for 12.5 under a comma-decimal culture and must turn it into SQL
            ' decimal form.
            Dim novovalory As String
            novovalory = mvalorpago.ToString
            novovalory = FormatoDecimalSql(novovalory)
            .Append("" & novovalory & "")
            .Append(", ")
            .Append("'" & Replace(Replace(mhorarioliberacao, "\", "\\"), "'", "") & "'")
            .Append(", ")
            ' The PDF record id is the last column in both lists, keeping the positions aligned.
            .Append("" & midpedidoexamelaudopdf & "")
            .Append(");")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        ' The statement is built completely before a clsDados is created, so a failure while
        ' building the text sends nothing to the database.
        objDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Inserts only the exam line and layout ids. Every other column takes whatever the table
    ''' supplies for it, and the step dates are not written here.
    ''' </summary>
    Public Sub GravarBasico()
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("insert into tbpedidosexameslaudos ")
            .Append(" (")
            .Append("idpedidoexame")
            .Append(", ")
            .Append("Idexamelaudo")
            .Append(") ")
            .Append(" VALUES (")
            .Append("" & midpedidoexame & "")
            .Append(", ")
            .Append("" & mIdexamelaudo & "")
            .Append(");")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose key is midpedidoexamelaudo with this instance's
    ''' fields. Load the row first, for example with Buscar, or the unset fields overwrite the
    ''' stored data with defaults: year-1 dates, '' strings and zeros.
    ''' </summary>
    Public Sub Editar()
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("Update tbpedidosexameslaudos ")
            .Append("set ")
            ' Even the two linking ids are rewritten, so an instance with idpedidoexame still 0
            ' moves the laudo away from its exam line.
            .Append("idpedidoexame=" & midpedidoexame & "")
            .Append(", ")
            .Append("Idexamelaudo=" & mIdexamelaudo & "")
            .Append(", ")
            .Append("idpostodecoleta_entrega=" & midpostocoleta_entrega & "")
            .Append(", ")
            .Append("datadigitacao=" & modJalnenex.FormatoDataSql(mdatadigitacao) & "")
            .Append(", ")
            .Append("usuariodigitacao=" & musuariodigitacao & "")
            .Append(", ")
            .Append("dataultimadigitacao=" & modJalnenex.FormatoDataSql(mdataultimadigitacao) & "")
            .Append(", ")
            .Append("usuarioultimadigitacao=" & musuarioultimadigitacao & "")
            .Append(", ")
            .Append("dataliberacao=" & modJalnenex.FormatoDataSql(mdataliberacao) & "")
            .Append(", ")
            .Append("usuarioliberacao=" & musuarioliberacao & "")
            .Append(", ")
            .Append("dataimpressao=" & modJalnenex.FormatoDataSql(mdataimpressao) & "")
            .Append(", ")
            .Append("usuarioimpressao=" & musuarioimpressao & "")
            .Append(", ")
            .Append("dataultimaimpressao=" & modJalnenex.FormatoDataSql(mdataultimaimpressao) & "")
            .Append(", ")
            .Append("dataenviointernet=" & modJalnenex.FormatoDataSql(mdataenviointernet) & "")
            .Append(", ")
            .Append("statusenviointernet=" & mstatusenviointernet & "")
            .Append(", ")
            .Append("usuarioultimaimpressao=" & musuarioultimaimpressao & "")
            .Append(", ")
            .Append("dataentrega=" & modJalnenex.FormatoDataSql(mdataentrega) & "")
            .Append(", ")
            ' Strings use the same quoting as Gravar: backslashes doubled, single quotes dropped,
            ' and Nothing stored as ''.
            .Append("horarioentrega=" & "'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("entreguepara=" & "'" & Replace(Replace(mentreguepara, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("dataenvioapoio=" & modJalnenex.FormatoDataSql(mdataenvioapoio) & "")
            .Append(", ")
            .Append("horarioenvioapoio=" & "'" & Replace(Replace(mhorarioenvioapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("arquivoapoio=" & "'" & Replace(Replace(marquivoapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("labapoio=" & "'" & Replace(Replace(mlabapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("responsavelapoio=" & "'" & Replace(Replace(mresponsavelapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("numeroapoio=" & "'" & Replace(Replace(mnumeroapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("dataretornoapoio=" & modJalnenex.FormatoDataSql(mdataretornoapoio) & "")
            .Append(", ")
            .Append("horarioretornoapoio=" & "'" & Replace(Replace(mhorarioretornoapoio, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("tipodoc=" & mtipodoc & "")
            .Append(", ")
            .Append("idcaixamovimento=" & midcaixamovimento & "")
            .Append(", ")
            .Append("numdoc=" & "'" & Replace(Replace(mnumdoc, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("pagonaretirada=" & mpagonaretirada & "")
            .Append(", ")
            .Append("selecionado=" & mselecionado & "")
            .Append(", ")
            ' Same culture-dependent decimal conversion as in Gravar.
            Dim novovalory As String
            novovalory = mvalorpago.ToString
            novovalory = FormatoDecimalSql(novovalory)
            .Append("valorpago=" & novovalory & "")
            .Append(", ")
            .Append("horarioliberacao=" & "'" & Replace(Replace(mhorarioliberacao, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("idpedidoexamelaudopdf=" & midpedidoexamelaudopdf & "")
            ' The key comes from the field, so after Buscar it targets the row that was loaded.
            ' When the field is 0, only a row keyed 0 could match.
            .Append(" where idpedidoexamelaudo=" & midpedidoexamelaudo & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
    End Sub
    ''' <summary>
    ''' Updates only the columns of one workflow step, chosen by pStatus, taking their values from
    ''' this instance's fields. The row is chosen by the pidpedidoexamelaudo parameter, not by the
    ''' key field, so the caller sets the step's fields first and passes the key separately.
    ''' </summary>
    Public Sub AtualizaStatus(ByVal pStatus As String, ByVal pidpedidoexamelaudo As Integer, ByVal pnomeArquivoPDF As String, Optional pTipoLeiaute As String = "", Optional pStatusEnvio As Integer = 0, Optional pDadosLabApoio As Boolean = False)
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("Update tbpedidosexameslaudos ")
            .Append("set ")
            ' Each Case appends a comma-separated list with no trailing comma, so the WHERE clause
            ' below can follow directly. A new Case must keep that form.
            Select Case pStatus
                ' "D" records typing: first and last typing date and user. The first-typing values
                ' are written too, so the caller must keep them loaded or they are overwritten.
                Case "D"
                    .Append("datadigitacao=" & modJalnenex.FormatoDataSql(mdatadigitacao) & "")
                    .Append(", ")
                    .Append("usuariodigitacao=" & musuariodigitacao & "")
                    .Append(", ")
                    .Append("dataultimadigitacao=" & modJalnenex.FormatoDataSql(mdataultimadigitacao) & "")
                    .Append(", ")
                    .Append("usuarioultimadigitacao=" & musuarioultimadigitacao & "")
                    ' With pDadosLabApoio True, the external-lab name, responsible, number, file
                    ' and return date and time are saved as well. The send date and time to the
                    ' lab are never part of this branch.
                    If pDadosLabApoio Then
                        .Append(", ")
                        .Append("labapoio=" & "'" & Replace(Replace(mlabapoio, "\", "\\"), "'", "") & "'")
                        .Append(", ")
                        .Append("responsavelapoio=" & "'" & Replace(Replace(mresponsavelapoio, "\", "\\"), "'", "") & "'")
                        .Append(", ")
                        .Append("numeroapoio=" & "'" & Replace(Replace(mnumeroapoio, "\", "\\"), "'", "") & "'")
                        .Append(", ")
                        .Append("arquivoapoio=" & "'" & Replace(Replace(marquivoapoio, "\", "\\"), "'", "") & "'")
                        .Append(", ")
                        .Append("dataretornoapoio=" & modJalnenex.FormatoDataSql(mdataretornoapoio) & "")
                        .Append(", ")
                        .Append("horarioretornoapoio=" & "'" & Replace(Replace(mhorarioretornoapoio, "\", "\\"), "'", "") & "'")
                    End If
                ' "I" records printing: first and last print date and user, all taken from the
                ' fields.
                Case "I"
                    .Append("dataimpressao=" & modJalnenex.FormatoDataSql(mdataimpressao) & "")
                    .Append(", ")
                    .Append("usuarioimpressao=" & musuarioimpressao & "")
                    .Append(", ")
                    .Append("dataultimaimpressao=" & modJalnenex.FormatoDataSql(mdataultimaimpressao) & "")
                    .Append(", ")
                    .Append("usuarioultimaimpressao=" & musuarioultimaimpressao & "")
                ' "W" marks the result as published online. It also changes mdataenviointernet and
                ' mstatusenviointernet on this instance, so later writes from the same object
                ' carry these values.
                Case "W"
                    ' Today has no time part, so the stored send date is midnight of the current
                    ' day.
                    mdataenviointernet = Today
                    ' 2 when vConfirmacaoftp is True, otherwise 1. IIf returns Object, which is
                    ' converted to Integer on assignment.
                    mstatusenviointernet = IIf(vConfirmacaoftp, 2, 1)
                    Dim strCaminho As String = ""
                    Dim vID As Integer
                    ' vMetodoArmazenamento decides what arquivopdf records and whether
                    ' idpedidoexamelaudopdf is written at all.
                    If vMetodoArmazenamento = EnmMetodosArmazenamento.PastaWeb Then
                        ' Removes the TEMP folder path from the local file path and turns
                        ' backslashes into slashes. With TEMP "C:\T", the path "C:\T\r1.pdf"
                        ' becomes "/r1.pdf".
                        pnomeArquivoPDF = pnomeArquivoPDF.Replace(Environ("TEMP"), "").Replace("\", "/")
                        ' The result is site plus server folder plus "/" plus year plus "/" plus
                        ' the two-digit month plus "/" plus the file part. ToString("00") makes
                        ' March "03". Year and month come from Today, the send day, not from the
                        ' laudo's own dates.
                        strCaminho = vNomeWebSiteResultados & vPastaArquivosServidor & "/" & Year(Today) & "/" & Month(Today).ToString("00") & "/" & pnomeArquivoPDF
                        ' In folder mode no PDF record is linked, so the id is set to 0.
                        .Append("idpedidoexamelaudopdf =" & "0")
                        .Append(", ")
                    ElseIf vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb Then
                        vID = 0
                        ' IsNumeric guards CInt: "57" gives 57, and any non-numeric text leaves
                        ' vID at 0. CInt rounds, so "57.6" would give 58.
                        If IsNumeric(pnomeArquivoPDF) Then vID = CInt(pnomeArquivoPDF)
                        ' arquivopdf receives a layout marker instead of a path; pTipoLeiaute "2"
                        ' gives "tipoleiaute = 2".
                        strCaminho = "tipoleiaute = " & pTipoLeiaute
                        .Append("idpedidoexamelaudopdf =" & vID)
                        .Append(", ")
                    Else
                        strCaminho = "Dispon" & ChrW(237) & "vel no Jalnenex Monitor WEB"
                        mstatusenviointernet = pStatusEnvio
                    End If
                    ' arquivopdf has no field in this class; this branch and "WF" are the only
                    ' code here that write it. strCaminho is wrapped in quotes as it stands.
                    .Append("arquivopdf =" & "'" & strCaminho & "'")
                    .Append(", ")
                    ' In every "W" branch the date and status are written last, after the
                    ' storage-specific columns.
                    .Append("dataenviointernet=" & modJalnenex.FormatoDataSql(mdataenviointernet) & "")
                    .Append(", ")
                    .Append("statusenviointernet=" & mstatusenviointernet & "")
                ' "WF" undoes a publication: it empties arquivopdf, sets the send date to year 1
                ' and the status to 3. The instance's fields are not changed.
                Case "WF"
                    .Append("arquivopdf =" & "''")
                    .Append(", ")
                    ' The literal is the DateTime.MinValue moment. Year 1 fails every "year above
                    ' 1900" test, so RetornaStatusPedidoExame stops reporting the result as
                    ' available online.
                    .Append("dataenviointernet=" & modJalnenex.FormatoDataSql("01/01/0001 00:00:00") & "")
                    .Append(", ")
                    .Append("statusenviointernet=" & "3")
                ' "L" records release: date, user, time and selecionado, so release and selection
                ' are saved together.
                Case "L"
                    .Append("dataliberacao=" & modJalnenex.FormatoDataSql(mdataliberacao) & "")
                    .Append(", ")
                    .Append("usuarioliberacao=" & musuarioliberacao & "")
                    .Append(", ")
                    .Append("horarioliberacao=" & "'" & Replace(Replace(mhorarioliberacao, "\", "\\"), "'", "") & "'")
                    .Append(", ")
                    .Append("selecionado=" & mselecionado & "")
                ' "E" records delivery together with payment data: delivery date, time and
                ' recipient, document type, cash movement, document number, pay-on-pickup flag,
                ' selecionado and the amount paid.
                Case "E"
                    .Append("dataentrega=" & modJalnenex.FormatoDataSql(mdataentrega) & "")
                    .Append(", ")
                    .Append("horarioentrega=" & "'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
                    .Append(", ")
                    .Append("entreguepara=" & "'" & Replace(Replace(mentreguepara, "\", "\\"), "'", "") & "'")
                    .Append(", ")
                    .Append("tipodoc=" & mtipodoc & "")
                    .Append(", ")
                    .Append("idcaixamovimento=" & midcaixamovimento & "")
                    .Append(", ")
                    .Append("numdoc=" & "'" & Replace(Replace(mnumdoc, "\", "\\"), "'", "") & "'")
                    .Append(", ")
                    .Append("pagonaretirada=" & mpagonaretirada & "")
                    .Append(", ")
                    .Append("selecionado=" & mselecionado & "")
                    .Append(", ")
                    Dim novovalory As String
                    novovalory = mvalorpago.ToString
                    novovalory = FormatoDecimalSql(novovalory)
                    .Append("valorpago=" & novovalory & "")
                ' Any other code, including an empty string, leaves the Sub before clsDados is
                ' created, so nothing reaches the database.
                Case Else
                    Exit Sub
            End Select
            ' The key comes from the parameter, so one loaded instance can push its step values to
            ' a different row.
            .Append(" where idpedidoexamelaudo=" & pidpedidoexamelaudo & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Re-points an existing row to another exam line and layout and touches no other column. The
    ''' row is found by the key field.
    ''' </summary>
    Public Sub EditarBasico()
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("Update tbpedidosexameslaudos ")
            .Append("set ")
            .Append("idpedidoexame=" & midpedidoexame & "")
            .Append(", ")
            .Append("Idexamelaudo=" & mIdexamelaudo & "")
            .Append(" where idpedidoexamelaudo=" & midpedidoexamelaudo & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
        ' Releasing the reference only drops this local variable; ExecutarComando has already run.
        objDados = Nothing
    End Sub
    Public Sub MarcarSelecao(ByVal pCampo As String, pid As Integer)
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("Update tbpedidosexameslaudos ")
            .Append("set ")
            .Append("selecionado=" & mselecionado & "")
            .Append(" where " & pCampo & "=" & pid & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
        objDados = Nothing
    End Sub
    ''' <summary>
    ''' Sets selecionado on every released laudo of order pIdpedido in one statement. The order is
    ''' reached by joining tbpedidosexames, because laudo rows hold only the exam line id.
    ''' </summary>
    Public Sub MarcarTodosLiberadosSelecao(pIdpedido As Integer)
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            ' MySQL's multi-table UPDATE with JOIN; only the laudos alias appears in SET, so
            ' tbpedidosexames is read and not changed.
            .Append("Update tbpedidosexameslaudos laudos JOIN tbpedidosexames pedidos ON laudos.idpedidoexame = pedidos.idpedidoexame ")
            .Append("set ")
            .Append("laudos.selecionado = " & mselecionado & "")
            .Append(" where pedidos.idpedido = " & pIdpedido & " and ")
            ' Only laudos released after the year-2000 cutoff are marked. This cutoff is higher
            ' than the 1900 one used by the queries, so a laudo with a release year between those
            ' two counts as released there but is not marked here.
            .Append("laudos.dataliberacao > '2000-01-01';")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
        objDados = Nothing
    End Sub
    ''' <summary>
    ''' Sets idcaixamovimento for a single laudo given by key, without loading it and without
    ''' changing this instance.
    ''' </summary>
    Public Sub gravaIdCaixa(ByVal pIdCaixaMovimento As String, pid As Integer)
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de gravao no banco de dados
        With strSQL
            .Append("Update tbpedidosexameslaudos ")
            .Append("set ")
            ' The value is placed without quotes, so pIdCaixaMovimento must be numeric text such
            ' as "18".
            .Append("idcaixamovimento=" & pIdCaixaMovimento & "")
            .Append(" where idpedidoexamelaudo =" & pid & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a gravao
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
        objDados = Nothing
    End Sub
    ''' <summary>
    ''' Deletes the row whose key is the field midpedidoexamelaudo, so load or set the key first.
    ''' </summary>
    Public Sub Excluir()
        ' declarao de uma varivel objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' monta a string de deleo
        With strSQL
            .Append("Delete From tbpedidosexameslaudos ")
            .Append(" where idpedidoexamelaudo=" & midpedidoexamelaudo & ";")
        End With
        ' passa o objeto de conexo e a string de comando para que
        ' o mtodo executarcomando da classe clsdados execute a deleo
        ' no banco de dados
        Dim objDados As New clsDados
        objDados.ExecutarComando(strSQL.ToString())
        objDados = Nothing
    End Sub

    ''' <summary>
    ''' Generic search on tbpedidosexameslaudos built as "where Campo Parametro Valor". Valor must
    ''' carry its own quotes for text. Pesquisar("idpedidoexame", "=", "15") builds "Select * From
    ''' tbpedidosexameslaudos where idpedidoexame = 15", and Pesquisar("numdoc", "like", "'12%'")
    ''' searches by prefix.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, Optional tipo As String = "") As DataSet
        ' declarao de objetos
        Dim strSQL As StringBuilder
        Dim objDados As clsDados
        ' declarao de varivel
        Dim dsDataSet As DataSet
        Dim strTeste As String
        strSQL = New StringBuilder
        strSQL.Append("Select * From tbpedidosexameslaudos ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strTeste = strSQL.ToString
        objDados = New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' The rows are returned as a DataSet; none of them is copied into the properties, only the
        ' count goes to NumRegistros.
        NumRegistros = dsDataSet.Tables(0).Rows.Count
        objDados = Nothing
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Same as Pesquisar, restricted to laudos whose release date is after 1900, which excludes the
    ''' year-1 default of never-released rows.
    ''' </summary>
    Public Function PesquisarLiberados(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' declarao de objetos
        Dim strSQL As StringBuilder
        Dim objDados As clsDados
        ' declarao de varivel
        Dim dsDataSet As DataSet
        Dim strTeste As String
        strSQL = New StringBuilder
        strSQL.Append("Select * From tbpedidosexameslaudos ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' The extra condition is appended after Valor, so Valor must end in a complete expression.
        strSQL.Append(" and dataliberacao > '1900-01-01'")
        strTeste = strSQL.ToString
        objDados = New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        NumRegistros = dsDataSet.Tables(0).Rows.Count
        objDados = Nothing
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Builds the grid of exam lines with their laudo, patient, order, health plan and price data,
    ''' filtered by a caller condition plus, in the "is" mode, a condition on the previous workflow
    ''' step. pLinhas caps the row count.
    ''' </summary>
    Public Function PesquisarGridExamesLaudos(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer, Optional pDataInicial As String = "", Optional pDataFinal As String = "", Optional pConsiderarJaImpressos As Boolean = False) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        ' Each row is one exam line of an order, carrying laudo step dates, external-lab data,
        ' payment fields and the name of the releasing user.
        strSQL.Append(" SELECT tbclientes.nome, tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar,")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, tbpedidosexameslaudos.dataenviointernet, tbpedidosexameslaudos.statusenviointernet, ")
        strSQL.Append(" 	tbpedidosexameslaudos.arquivoapoio, tbpedidosexameslaudos.labapoio, tbpedidosexameslaudos.responsavelapoio, tbpedidosexameslaudos.numeroapoio, tbpedidosexameslaudos.dataenvioapoio, tbpedidosexameslaudos.horarioenvioapoio, tbpedidosexameslaudos.dataretornoapoio, tbpedidosexameslaudos.horarioretornoapoio, ")
        strSQL.Append("   tbpedidos.numeroguiaautorizacao,")
        strSQL.Append("   tbpedidos.dataemissaoguia,")
        strSQL.Append("   tbconvenios.solicitarautorizacao,")
        ' deveguiageral is true when the plan has solicitarautorizacao = -1 (VB True stored as -1)
        ' and the order's guide number is exactly ''. Values -1 and '' give true, while 0 or any
        ' text gives false. A NULL guide number makes the comparison unknown, so the CASE falls to
        ' false.
        strSQL.Append("    case")
        strSQL.Append("      when (tbconvenios.solicitarautorizacao = -1 and tbpedidos.numeroguiaautorizacao='') then ")
        strSQL.Append("           true")
        strSQL.Append("      else")
        strSQL.Append("           false")
        strSQL.Append("    end")
        strSQL.Append("    as deveguiageral,")
        ' deveguia is the per-exam version: true when the plan's price override has
        ' necessitaautorizacao = -1 and the exam line's authorization code is ''.
        strSQL.Append("    case")
        strSQL.Append("      when (tbconveioexamepreco.necessitaautorizacao = -1 and tbpedidosexames.senhaautorizacaoconvenio='') then ")
        strSQL.Append("           true")
        strSQL.Append("      else")
        strSQL.Append("           false")
        strSQL.Append("    end")
        strSQL.Append("    as deveguia, tbpedidosexames.materialpendente, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbpedidosexameslaudos.usuarioliberacao, tbexames.idmaterial, tbexames.permiteliberacaoeletronica, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.valorpago, tbusuarios.nome as nomeusuarioliberacao, tbpedidos.data, tbpedidos.idcliente, tbpedidos.idrequisitante, tbexames.cultura, tbexames.qtdparciais ")
        strSQL.Append(" FROM ")
        strSQL.Append("  tbpedidosexames tbpedidosexames ")
        ' The query starts from tbpedidosexames and outer-joins the laudo, so the laudo columns
        ' are NULL for exam lines without a laudo row.
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        ' tbmateriais is inner-joined on tbexameslaudos.idmaterial, which is NULL when the outer
        ' joins above find no laudo or layout. Such exam lines therefore do not appear in the
        ' grid.
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append("   INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append(" 	INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("   INNER JOIN tbconvenios tbconvenios ON tbpedidos.idconvenio=tbconvenios.idconvenio")
        ' An exam line appears only if its exam has a price in the plan's price table. The match
        ' needs both the price table id and the exam id, and more than one matching price row
        ' would repeat the line.
        strSQL.Append("   INNER JOIN tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        strSQL.Append("         AND tbpedidosexames.idexame = tbexamepreco.idexame")
        ' The plan-specific price row is optional. When absent, necessitaautorizacao is NULL and
        ' deveguia comes out false.
        strSQL.Append("   LEFT JOIN tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        strSQL.Append("         AND tbconveioexamepreco.idconvenio = tbpedidos.idconvenio ")
        ' Gives nomeusuarioliberacao, which is NULL while the laudo has no releasing user.
        strSQL.Append("   LEFT JOIN tbusuarios tbusuarios ON tbpedidosexameslaudos.usuarioliberacao =  tbusuarios.idusuario ")
        ' With any operator other than "is", the filter is only the caller's condition, and
        ' pDataInicial, pDataFinal and pConsiderarJaImpressos are ignored.
        If Parametro <> "is" Then
            strSQL.Append(" WHERE " & Campo & " ")
            strSQL.Append(Parametro & " ")
            strSQL.Append(Valor)
        Else
            ' In "is" mode the caller's condition is wrapped in parentheses so the AND added below
            ' binds to all of it. With pConsiderarJaImpressos it is replaced by idpedido > 0,
            ' which every order with a positive id meets, leaving the step condition as the real
            ' filter.
            If Not pConsiderarJaImpressos Then
                strSQL.Append(" WHERE (" & Campo & " ")
                strSQL.Append(Parametro & " ")
                strSQL.Append(Valor & ") ")
            Else
                strSQL.Append(" WHERE (tbpedidos.idpedido > 0) ")
            End If
            ' The added condition checks the step before the one in Campo: delivery needs
            ' printing, printing needs release, release needs typing, and typing needs collection.
            ' Any other Campo adds nothing.
            Select Case Campo
                Case "tbpedidosexameslaudos.dataentrega"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                    Else
                        ' pDataInicial and pDataFinal are appended without quotes, so they must be
                        ' complete SQL date literals. pDataFinal is used only when pDataInicial is
                        ' not empty.
                        strSQL.Append(" and ((tbpedidosexameslaudos.dataimpressao >= " & pDataInicial & " and tbpedidosexameslaudos.dataimpressao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.dataimpressao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexameslaudos.dataliberacao >= " & pDataInicial & " and tbpedidosexameslaudos.dataliberacao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.dataliberacao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexameslaudos.datadigitacao >= " & pDataInicial & " and tbpedidosexameslaudos.datadigitacao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.datadigitacao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexames.datacoleta >= " & pDataInicial & " and tbpedidosexames.datacoleta <= " & pDataFinal & ")) ")
                    End If
            End Select
        End If
        ' Newest orders come first, and pLinhas caps the row count; MySQL returns no rows at all
        ' for limit 0.
        strSQL.Append(" order by tbpedidos.data desc limit " & pLinhas & "; ")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Variant of the grid for online publication: same joins and filters, but it adds tipoleiaute
    ''' and the order's exam count, omits the external-lab columns, and orders and caps the rows
    ''' differently.
    ''' </summary>
    Public Function PesquisarGridExamesLaudosInternet(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer, Optional pDataInicial As String = "", Optional pDataFinal As String = "", Optional pConsiderarJaImpressos As Boolean = False) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbclientes.nome, tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar,")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, tbpedidosexameslaudos.dataenviointernet, tbpedidosexameslaudos.statusenviointernet, ")
        strSQL.Append("   tbpedidos.numeroguiaautorizacao,")
        strSQL.Append("   tbpedidos.dataemissaoguia,")
        strSQL.Append("   tbconvenios.solicitarautorizacao,")
        strSQL.Append("    case")
        strSQL.Append("      when (tbconvenios.solicitarautorizacao = -1 and tbpedidos.numeroguiaautorizacao='') then ")
        strSQL.Append("           true")
        strSQL.Append("      else")
        strSQL.Append("           false")
        strSQL.Append("    end")
        strSQL.Append("    as deveguiageral,")
        strSQL.Append("    case")
        strSQL.Append("      when (tbconveioexamepreco.necessitaautorizacao = -1 and tbpedidosexames.senhaautorizacaoconvenio='') then ")
        strSQL.Append("           true")
        strSQL.Append("      else")
        strSQL.Append("           false")
        strSQL.Append("    end")
        strSQL.Append("    as deveguia, tbpedidosexames.materialpendente, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbpedidosexameslaudos.usuarioliberacao, tbexames.idmaterial, tbexames.permiteliberacaoeletronica, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.valorpago, tbusuarios.nome as nomeusuarioliberacao, tbpedidos.data, tbpedidos.idcliente, tbpedidos.idrequisitante, ")
        ' qtdexames counts every exam line of the row's order through a subquery, so all rows of
        ' an order with 4 exams show 4.
        strSQL.Append(" 	tbexameslaudos.tipoleiaute, (SELECT COUNT(tbpedidosexames.idexame) FROM tbpedidosexames WHERE tbpedidosexames.idpedido = tbpedidos.idpedido) AS qtdexames ")
        strSQL.Append(" FROM ")
        strSQL.Append("  tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append("   INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append(" 	INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("   INNER JOIN tbconvenios tbconvenios ON tbpedidos.idconvenio=tbconvenios.idconvenio")
        strSQL.Append("   INNER JOIN tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        strSQL.Append("         AND tbpedidosexames.idexame = tbexamepreco.idexame")
        strSQL.Append("   LEFT JOIN tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        strSQL.Append("         AND tbconveioexamepreco.idconvenio = tbpedidos.idconvenio ")
        strSQL.Append("   LEFT JOIN tbusuarios tbusuarios ON tbpedidosexameslaudos.usuarioliberacao =  tbusuarios.idusuario ")
        If Parametro <> "is" Then
            strSQL.Append(" WHERE " & Campo & " ")
            strSQL.Append(Parametro & " ")
            strSQL.Append(Valor)
        Else
            If Not pConsiderarJaImpressos Then
                strSQL.Append(" WHERE (" & Campo & " ")
                strSQL.Append(Parametro & " ")
                strSQL.Append(Valor & ") ")
            Else
                strSQL.Append(" WHERE (tbpedidos.idpedido > 0) ")
            End If
            Select Case Campo
                Case "tbpedidosexameslaudos.dataentrega"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.dataimpressao) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexameslaudos.dataimpressao >= " & pDataInicial & " and tbpedidosexameslaudos.dataimpressao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.dataimpressao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.dataliberacao) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexameslaudos.dataliberacao >= " & pDataInicial & " and tbpedidosexameslaudos.dataliberacao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.dataliberacao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexameslaudos.datadigitacao) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexameslaudos.datadigitacao >= " & pDataInicial & " and tbpedidosexameslaudos.datadigitacao <= " & pDataFinal & ")) ")
                    End If
                Case "tbpedidosexameslaudos.datadigitacao"
                    If pDataInicial = "" Then
                        strSQL.Append(" and (year(tbpedidosexames.datacoleta) > 1900) ")
                    Else
                        strSQL.Append(" and ((tbpedidosexames.datacoleta >= " & pDataInicial & " and tbpedidosexames.datacoleta <= " & pDataFinal & ")) ")
                    End If
            End Select
        End If
        ' Rows are grouped by order and then by layout type, and the cap comes from
        ' vNumMaxExamesExibir.
        strSQL.Append(" order by tbpedidos.idpedido, tbexameslaudos.tipoleiaute limit " & vNumMaxExamesExibir & "; ")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Returns exam lines with their laudo, layout modelo and both payment values for the caller's
    ''' condition. It adds no release filter, so unreleased laudos are included.
    ''' </summary>
    Public Function PesquisarLaudosLiberacao(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbexameslaudos.modelo, ")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.usuarioliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, ")
        ' The exam line's own valorpago is renamed valorpagoexame so it does not clash with the
        ' laudo's valorpago in the same row.
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbexames.idmaterial, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.usuarioimpressao, tbpedidosexameslaudos.usuarioultimaimpressao, tbpedidosexameslaudos.valorpago, tbpedidosexames.valorpago as valorpagoexame  ")
        strSQL.Append("  FROM tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        ' Only the caller's condition filters; Campo should name its table, because columns such
        ' as idpedidoexame exist in more than one joined table.
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Released laudos of exam lines for the caller's condition, with order totals (discount,
    ''' advance, additional) for payment handling.
    ''' </summary>
    Public Function PesquisarLaudosLiberados(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbpedidos.totaldesconto, tbpedidos.totaladiantamento, tbpedidos.totaladicional, ")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.usuarioliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbexames.idmaterial, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.usuarioimpressao, tbpedidosexameslaudos.usuarioultimaimpressao, tbpedidosexameslaudos.valorpago, tbpedidosexames.valorpago as valorpagoexame, tbpedidos.idpedido, tbpedidos.idcliente ")
        strSQL.Append("  FROM tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" 	INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' Keeps only laudos released after 1900, so year-1 defaults are excluded.
        strSQL.Append(" and tbpedidosexameslaudos.dataliberacao > '1900-01-01' ")
        ' When Campo is exactly "tbpedidosexames.idpedido", only laudos marked selecionado are
        ' returned. Any other spelling of the same column skips this filter, and only this branch
        ' ends the statement with ";".
        If Campo = "tbpedidosexames.idpedido" Then strSQL.Append(" and tbpedidosexameslaudos.selecionado=true;")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Same columns and release filter as PesquisarLaudosLiberados, but without the selecionado
    ''' restriction, so every released laudo matching the condition is returned.
    ''' </summary>
    Public Function PesquisarLaudosLiberadosSMS(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbpedidos.totaldesconto, tbpedidos.totaladiantamento, tbpedidos.totaladicional, ")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.usuarioliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbexames.idmaterial, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.usuarioimpressao, tbpedidosexameslaudos.usuarioultimaimpressao, tbpedidosexameslaudos.valorpago, tbpedidosexames.valorpago as valorpagoexame, tbpedidos.idpedido, tbpedidos.idcliente ")
        strSQL.Append("  FROM tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" 	INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" and tbpedidosexameslaudos.dataliberacao > '1900-01-01' ")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Selects the laudos to print for an order. The date filter, selection filter, layout filter
    ''' and the partial-result mode are combined from the flags, and the order of the rows comes
    ''' from ordemImpressaoLaudos.
    ''' </summary>
    Public Function PesquisarLaudosLiberadosImpressao(ByVal Campo As String, ByVal pOperador As String, ByVal Valor As String, ByVal tipo As String, ByVal pTipoLeiaute As Integer, ByVal pIdPedido As Integer, ByVal pConsiderarNaoLiberados As Boolean, Optional pSomenteParciais As Boolean = False) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar,")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.tipoleiaute, tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, tbexameslaudos.modelo, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.usuarioliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbexames.idmaterial, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.usuarioimpressao, tbpedidosexameslaudos.usuarioultimaimpressao, tbpedidosexameslaudos.valorpago,  ")
        strSQL.Append(" 	tbconvenios.nome as convenio, ")
        strSQL.Append(" 	tbexames.cultura , ")
        strSQL.Append(" 	tbexames.qtdparciais ")
        strSQL.Append(" FROM tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        ' The order and plan are left-joined here, so convenio is NULL when the order has no
        ' matching plan instead of the row being dropped.
        strSQL.Append(" 	LEFT JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append(" 	LEFT JOIN tbconvenios tbconvenios ON tbpedidos.idconvenio=tbconvenios.idconvenio ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(pOperador & " ")
        strSQL.Append(Valor)

        ' Date filter, traced: in normal mode, release after 1900 is required unless
        ' pConsiderarNaoLiberados is True, which accepts typed laudos instead. vModoSimplificado
        ' always uses the typing date. pSomenteParciais adds no date filter at all.
        If Not pSomenteParciais Then
            If Not vModoSimplificado Then
                If Not pConsiderarNaoLiberados Then
                    strSQL.Append(" and tbpedidosexameslaudos.dataliberacao > '1900-01-01' ")
                Else
                    strSQL.Append(" and tbpedidosexameslaudos.datadigitacao > '1900-01-01' ")
                End If
            Else
                strSQL.Append(" and tbpedidosexameslaudos.datadigitacao > '1900-01-01' ")
            End If
        End If

        ' A search by order id also requires selecionado = true, except in partial mode. A search
        ' by any other Campo is pinned to the order pIdPedido.
        If Campo = "tbpedidosexames.idpedido" Then
            If Not pSomenteParciais Then
                strSQL.Append(" and tbpedidosexameslaudos.selecionado = true")
            End If
        Else
            strSQL.Append(" and tbpedidosexames.idpedido = " & pIdPedido & "")
        End If
        ' A pTipoLeiaute of 99 means any layout; any other value restricts
        ' tbexameslaudos.tipoleiaute to it.
        If pTipoLeiaute <> 99 Then
            strSQL.Append(" and tbexameslaudos.tipoleiaute = " & pTipoLeiaute & "")
        End If
        If pSomenteParciais Then
            ' Partial mode keeps exams with qtdparciais above zero and a true cultura; the bare
            ' column is true in MySQL for any nonzero value.
            strSQL.Append(" and tbexames.qtdparciais > 0 and tbexames.cultura ")
        End If
        ' ordemImpressaoLaudos picks the sort: 0 section then exam line, 1 section then
        ' description, 2 section then exam id, 3 description, 4 exam line. Any other value leaves
        ' the order to the database.
        Select Case ordemImpressaoLaudos()
            Case 0
                strSQL.Append(" order by tbexames.idsecao, tbpedidosexames.idpedidoexame;")
            Case 1
                strSQL.Append(" order by tbexames.idsecao, tbexames.descricao;")
            Case 2
                strSQL.Append(" order by tbexames.idsecao, tbexames.idexame;")
            Case 3
                strSQL.Append(" order by tbexames.descricao;")
            Case 4
                strSQL.Append(" order by tbpedidosexames.idpedidoexame;")
            Case Else
                strSQL.Append(" ;")
        End Select
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Like the print query, but restricted to one exam through pIdExame, with no selecionado
    ''' filter and no ORDER BY.
    ''' </summary>
    Public Function PesquisarLaudosLiberadosImpressaoHist(ByVal Campo As String, ByVal pOperador As String, ByVal Valor As String, ByVal tipo As String, ByVal pTipoLeiaute As Integer, ByVal pIdPedido As Integer, ByVal pIdExame As Integer) As DataSet
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append(" SELECT tbpedidosexames.idpedidoexame, tbpedidosexames.idpedido, tbpedidosexames.idexame, tbexames.descricao as exame, ")
        strSQL.Append("   tbmateriais.descricao as material, tbpedidosexames.datacoleta, tbpedidosexames.horariocoleta, tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append(" 	tbpedidosexames.dataautorizacao, tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, ")
        strSQL.Append(" 	tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar,")
        strSQL.Append(" 	tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, ")
        strSQL.Append(" 	tbexameslaudos.tipoleiaute, tbexameslaudos.descricao as leiaute, tbpedidosexameslaudos.idpedidoexamelaudo, tbpedidosexameslaudos.datadigitacao, tbpedidosexameslaudos.dataultimadigitacao, tbexameslaudos.modelo, ")
        strSQL.Append(" 	tbpedidosexameslaudos.idexamelaudo, tbpedidosexameslaudos.dataliberacao, tbpedidosexameslaudos.usuarioliberacao, tbpedidosexameslaudos.dataimpressao, tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append(" 	tbpedidosexameslaudos.dataentrega, tbpedidosexameslaudos.horarioentrega, tbpedidosexameslaudos.horarioliberacao, tbexames.idmaterial, tbpedidosexameslaudos.selecionado, tbpedidosexameslaudos.usuarioimpressao, tbpedidosexameslaudos.usuarioultimaimpressao, tbpedidosexameslaudos.valorpago  ")
        strSQL.Append(" FROM tbpedidosexames tbpedidosexames ")
        strSQL.Append("   LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append(" 	INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append(" 	LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo")
        strSQL.Append(" 	INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        ' The exam restriction comes first, and the caller's condition is ANDed after it, so Valor
        ' must be a complete operand.
        strSQL.Append(" WHERE tbexameslaudos.idexame = " & pIdExame & " and " & Campo & " ")
        strSQL.Append(pOperador & " ")
        strSQL.Append(Valor)
        ' Normal mode needs release after 1900; vModoSimplificado accepts typing after 1900
        ' instead.
        If Not vModoSimplificado Then
            strSQL.Append(" and tbpedidosexameslaudos.dataliberacao > '1900-01-01' ")
        Else
            strSQL.Append(" and tbpedidosexameslaudos.datadigitacao > '1900-01-01' ")
        End If
        ' When searching by anything other than the order id, rows are limited to the order
        ' pIdPedido.
        If Campo <> "tbpedidosexames.idpedido" Then
            strSQL.Append(" and tbpedidosexames.idpedido = " & pIdPedido & "")
        End If
        If pTipoLeiaute <> 99 Then
            strSQL.Append(" and tbexameslaudos.tipoleiaute = " & pTipoLeiaute & "")
        End If
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Monitoring list of exam lines with patient, order and step dates for the caller's condition,
    ''' limited to 100 rows.
    ''' </summary>
    Public Function PesquisaMonitoramento(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbexames.descricao as exame, ")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbmateriais.descricao as material, ")
        strSQL.Append("tbpedidosexames.datacoleta, ")
        strSQL.Append("tbpedidosexameslaudos.datadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.horarioliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataentrega, ")
        strSQL.Append("tbpedidosexameslaudos.horarioentrega, ")
        strSQL.Append("tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append("tbpedidosexames.dataautorizacao, ")
        strSQL.Append("tbpedidosexames.dataprevistaentreda, ")
        strSQL.Append("tbpedidosexames.valorreal, ")
        strSQL.Append("tbpedidosexames.qtdch, ")
        strSQL.Append("tbpedidosexames.valoracobrar, ")
        strSQL.Append("tbexameslaudos.descricao as leiaute ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo ")
        ' The inner join on tbmateriais through tbexameslaudos.idmaterial means an exam line
        ' appears only when it has a laudo with a layout.
        strSQL.Append("INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' Newest orders first, then patient name; rows beyond 100 are not returned.
        strSQL.Append(" order by tbpedidos.data desc, tbclientes.nome limit 100;")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Same joins, filter and 100-row cap as PesquisaMonitoramento, with fewer columns (no
    ''' authorization or value fields and no layout).
    ''' </summary>
    Public Function PesquisaMonitoramentoReduzido(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbexames.descricao as exame, ")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbmateriais.descricao as material, ")
        strSQL.Append("tbpedidosexames.datacoleta, ")
        strSQL.Append("tbpedidosexameslaudos.datadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.horarioliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataentrega, ")
        strSQL.Append("tbpedidosexameslaudos.horarioentrega ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo ")
        strSQL.Append("INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by tbpedidos.data desc, tbclientes.nome limit 100;")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Paged version of the monitoring list: pPagina counts from 1, and each page holds
    ''' pRegistrosPorPagina rows.
    ''' </summary>
    Public Function PesquisaMonitoramentoPg(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        Dim lngInicio As Integer = 0
        Dim lngProxPag As Integer = 0
        If pPagina = 1 Then lngProxPag = 0
        lngProxPag = pPagina - 1
        ' The offset is (page - 1) × page size. Page 3 with 20 rows per page gives 40.
        lngInicio = lngProxPag * pRegistrosPorPagina
        ' Page 0 or a negative page would give a negative offset, so it is clamped to the first
        ' page.
        If lngInicio < 0 Then lngInicio = 0
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbexames.descricao as exame, ")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbmateriais.descricao as material, ")
        strSQL.Append("tbpedidosexames.datacoleta, ")
        strSQL.Append("tbpedidosexameslaudos.datadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimadigitacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.horarioliberacao, ")
        strSQL.Append("tbpedidosexameslaudos.dataimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataultimaimpressao, ")
        strSQL.Append("tbpedidosexameslaudos.dataentrega, ")
        strSQL.Append("tbpedidosexameslaudos.horarioentrega, ")
        strSQL.Append("tbpedidosexames.senhaautorizacaoconvenio, ")
        strSQL.Append("tbpedidosexames.dataautorizacao, ")
        strSQL.Append("tbpedidosexames.dataprevistaentreda, ")
        strSQL.Append("tbpedidosexames.valorreal, ")
        strSQL.Append("tbpedidosexames.qtdch, ")
        strSQL.Append("tbpedidosexames.valoracobrar, ")
        strSQL.Append("tbexameslaudos.descricao as leiaute ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT  JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("LEFT  JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo ")
        strSQL.Append("INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by tbpedidos.data desc, tbclientes.nome ")
        ' MySQL's "limit offset, count"; page 3 of 20 gives "limit 40, 20", meaning rows 41 to 60.
        strSQL.Append(" limit  " & lngInicio & ", " & pRegistrosPorPagina & "; ")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Counts the rows the paged monitoring query can return, using the same joins and caller
    ''' condition; the paging arguments do not enter the count.
    ''' </summary>
    Public Function PesquisaMonitoramentoPgNumRegistros(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As Integer
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        Dim lngRetorno As Integer = 0
        strSQL.Append("SELECT ")
        ' count(idpedido) counts joined exam-line rows, not distinct orders, which matches the
        ' rows PesquisaMonitoramentoPg pages through.
        strSQL.Append("count(tbpedidos.idpedido) as qtdregistros ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("LEFT OUTER JOIN tbexameslaudos tbexameslaudos ON tbpedidosexameslaudos.Idexamelaudo=tbexameslaudos.Idexamelaudo ")
        strSQL.Append("INNER JOIN tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' Returns 0 if the result has no row. The count arrives as an object and is converted with
        ' CType.
        If dsDataSet.Tables(0).Rows.Count > 0 Then lngRetorno = CType(dsDataSet.Tables(0).Rows(0).Item(0), Integer)
        Return lngRetorno
    End Function

    ''' <summary>
    ''' Exam lines of orders in a date range whose exams are mapped to the external lab pIdLabApoio,
    ''' optionally for one collection post.
    ''' </summary>
    Public Function PesquisarPedidosPeriodoExportarApoio(ByVal pIdLabApoio As Integer, ByVal pIdpostodecoleta As Integer, ByVal pDataInicial As String, ByVal pDataFinal As String, ByVal pIgnorarJaExportados As Boolean) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbexames.descricao as exame, ")
        strSQL.Append("tbpedidosexameslaudos.idpedidoexame, ")
        strSQL.Append("tbpedidos.data, ")
        strSQL.Append("tbmateriais.descricao as material ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        ' The inner join with tbexamesapoio keeps only exams mapped to some external lab; an exam
        ' mapped more than once to the chosen lab would appear once per mapping.
        strSQL.Append("INNER JOIN tbexamesapoio tbexamesapoio ON tbexames.idexame = tbexamesapoio.idexame ")
        ' The material comes from the exam line's own idmaterial here, not from the layout as in
        ' the other queries.
        strSQL.Append("INNER JOIN tbmateriais tbmateriais ON tbpedidosexames.idmaterial = tbmateriais.idmaterial ")
        ' Both dates pass through FormatoDataSql, so callers give ordinary date text and this
        ' method builds the literals.
        strSQL.Append(" WHERE tbpedidos.data >= " & modJalnenex.FormatoDataSql(pDataInicial) & " AND ")
        strSQL.Append(" tbpedidos.data <= " & modJalnenex.FormatoDataSql(pDataFinal) & " ")
        ' Requiring a non-NULL laudo key keeps only exam lines that already have a laudo row,
        ' making the left join behave like an inner one.
        strSQL.Append(" AND NOT tbpedidosexameslaudos.idpedidoexame is null ")
        strSQL.Append(String.Format(" AND tbexamesapoio.idlaboratorioapoio = {0} ", pIdLabApoio))
        ' A collection post of 0 means every post.
        If pIdpostodecoleta <> 0 Then
            strSQL.Append(String.Format(" AND tbpedidos.idpostodecoleta = {0} ", pIdpostodecoleta))
        End If
        strSQL.Append(" order by tbpedidos.data desc, tbclientes.nome;")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Export rows for the chosen exam lines and one external lab, with columns renamed to the
    ''' names the export expects.
    ''' </summary>
    Public Function PesquisarPedidosSelecionadosExportarApoio(ByVal pListaidpedidoexame As String, ByVal pIdLaboratorioApoio As Integer) As DataSet
        ' cria objeto
        Dim strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append(" tbpedidos.idpedido, ")
        strSQL.Append(" tbpedidosexames.idpedidoexame, ")
        strSQL.Append(" tbclientes.idcliente AS 'PacienteCodigo', ")
        strSQL.Append(" tbclientes.nome AS 'PacienteNome',  ")
        strSQL.Append(" tbclientes.datanascimento AS 'PacienteNascimento', ")
        ' Sex code 0 maps to 'M', and every other value, NULL included, maps to 'F'.
        strSQL.Append(" if(tbclientes.sexo=0,'M','F') AS 'PacienteSexo', ")
        strSQL.Append(" tbrequisitantes.nome AS 'Medico', ")
        ' The register number and state are joined with a hyphen: 1234 and "SP" give "1234-SP".
        strSQL.Append(" CONCAT(tbrequisitantes.numeronoconselho, '-', tbrequisitantes.ufconselhodeclasse) AS 'CRM',  ")
        strSQL.Append(" tbexamesapoio.codigoapoio AS 'CodigoExame', ")
        strSQL.Append(" tbexames.descricao AS 'DescricaoExame',  ")
        strSQL.Append(" tbexames.idexame AS 'IdLis',  ")
        strSQL.Append(" tbpedidos.data AS 'DataPedido', ")
        ' Material code and description come from the first matching row of a lookup table keyed
        ' by the exam's code at the lab. With several matches and no ORDER BY, which row is first
        ' is not fixed.
        strSQL.Append(" (select CodigoMaterialPadrao from tbexamesapoioalvaro WHERE tbexamesapoioalvaro.CodigoExame = tbexamesapoio.codigoapoio LIMIT 1) AS 'Material', ")
        strSQL.Append(" (select Material from tbexamesapoioalvaro WHERE tbexamesapoioalvaro.CodigoExame = tbexamesapoio.codigoapoio LIMIT 1) AS 'Descricao', ")
        strSQL.Append(" CONCAT(tbclientes.idcliente,'-', tbpedidosexames.idpedidoexame) AS identificacao, ")
        strSQL.Append(" cast(tbpedidosexames.idpedidoexame as char) as CodigoBarras, ")
        ' Fixed values: empty additional data, and Urgente as the text 'false' rather than a
        ' boolean.
        strSQL.Append(" '' as DadosAdicionais, ")
        strSQL.Append(" 'false' as Urgente, ")
        strSQL.Append(" tbpedidosexames.datacoleta AS 'DataColeta', tbpedidosexames.horariocoleta as 'HorarioColeta' ")
        strSQL.Append("FROM  ")
        strSQL.Append(" tbpedidosexames tbpedidosexames ")
        strSQL.Append("  LEFT JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("  INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("  INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("  INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append("  INNER JOIN tbexamesapoio tbexamesapoio ON tbexames.idexame = tbexamesapoio.idexame ")
        strSQL.Append("  INNER JOIN tbrequisitantes tbrequisitantes ON tbrequisitantes.idrequisitante = tbpedidos.idrequisitante ")
        strSQL.Append(" WHERE  ")
        ' pListaidpedidoexame is placed inside IN ( ) as given, so it must be a comma-separated
        ' list of at least one numeric id, such as "12,15,18".
        strSQL.Append(String.Format("  tbpedidosexames.idpedidoexame IN ({0}) AND tbexamesapoio.idlaboratorioapoio = {1} ", pListaidpedidoexame, pIdLaboratorioApoio))
        strSQL.Append("ORDER BY tbpedidos.idpedido; ")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function

    ''' <summary>
    ''' Short list of order, patient, exam and order date for the caller's condition, with no row
    ''' limit.
    ''' </summary>
    Public Function PesquisaResumida(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbexames.descricao as exame, ")
        strSQL.Append("tbpedidos.data ")
        strSQL.Append("FROM ")
        strSQL.Append("tbpedidosexames tbpedidosexames ")
        strSQL.Append("LEFT OUTER JOIN tbpedidosexameslaudos tbpedidosexameslaudos ON tbpedidosexames.idpedidoexame=tbpedidosexameslaudos.idpedidoexame ")
        strSQL.Append("INNER JOIN tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        strSQL.Append("INNER JOIN tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by tbpedidos.data desc, tbclientes.nome;")
        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Searches orders rather than exam lines, so each order appears once, with patient and guide
    ''' data.
    ''' </summary>
    Public Function PesquisaPedido(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbpedidos.numeroguiaprincipal,")
        strSQL.Append("tbpedidos.senhautorizacao ")
        strSQL.Append("FROM tbpedidos tbpedidos ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        ' Highest order id first, then patient name; no row limit.
        strSQL.Append(" order by tbpedidos.idpedido desc, tbclientes.nome;")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Same order search with extra patient columns (plan membership, mother's name) and the
    ''' protocol, capped at pLinhas rows.
    ''' </summary>
    Public Function PesquisaPedidoLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbclientes.matriculaconvenio,")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomemae, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbpedidos.numeroguiaprincipal,")
        strSQL.Append("tbpedidos.senhautorizacao, ")
        strSQL.Append("tbpedidos.protocolo ")
        strSQL.Append("FROM tbpedidos tbpedidos ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by tbpedidos.idpedido desc, tbclientes.nome ")
        ' The statement has no closing ";", unlike most others in this class.
        strSQL.Append(" limit " & pLinhas & " ")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Paged order search: the offset is (pPagina - 1) × pRegistrosPorPagina, so page 2 with 50
    ''' rows per page gives "limit 50, 50".
    ''' </summary>
    Public Function PesquisaPedidoPg(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As DataSet
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        Dim lngInicio As Integer = 0
        Dim lngProxPag As Integer = 0
        If pPagina = 1 Then lngProxPag = 0
        lngProxPag = pPagina - 1
        lngInicio = lngProxPag * pRegistrosPorPagina
        strSQL.Append("SELECT ")
        strSQL.Append("tbpedidos.idpedido,")
        strSQL.Append("tbclientes.nome,")
        strSQL.Append("tbclientes.numcartaonacional, ")
        strSQL.Append("tbclientes.nomeresponsavel, ")
        strSQL.Append("tbpedidos.data,")
        strSQL.Append("tbpedidos.numeroguiaprincipal,")
        strSQL.Append("tbpedidos.senhautorizacao ")
        strSQL.Append("FROM tbpedidos tbpedidos ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by tbpedidos.idpedido desc, tbclientes.nome ")
        ' A page below 1 gives a negative offset, which is clamped to 0 before the LIMIT is
        ' written.
        If lngInicio < 0 Then lngInicio = 0
        strSQL.Append(" limit  " & lngInicio & ", " & pRegistrosPorPagina & "; ")

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        ' passa o objeto de conexo e a string de busca para que
        ' o mtodo retornardataset da classe clsdados monte a
        ' lista de registros
        Dim dsDataSet As DataSet
        dsDataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' retorna o dataset com os resultados
        Return dsDataSet
    End Function
    ''' <summary>
    ''' Total number of orders matching the condition, for computing the page count of
    ''' PesquisaPedidoPg; the paging arguments are not used in the SQL.
    ''' </summary>
    Public Function PesquisaPedidoPgNumRegistros(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As Integer
        ' cria objeto
        Dim strSQL As StringBuilder
        strSQL = New StringBuilder
        Dim lngRetorno As Integer = 0
        strSQL.Append("SELECT ")
        strSQL.Append("count(tbpedidos.idpedido) as  qtdregistros ")
        strSQL.Append("FROM tbpedidos tbpedidos ")
        strSQL.Append("INNER JOIN tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente ")
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)

        Dim strTeste As String
        strTeste = strSQL.ToString
        Dim objDados As New clsDados
        Dim dsDataSet As DataSet = objDados.RetornarDataSet(strSQL.ToString)
        objDados = Nothing
        ' Returns 0 when the result has no row; otherwise the count is converted to Integer.
        If dsDataSet.Tables(0).Rows.Count > 0 Then lngRetorno = CType(dsDataSet.Tables(0).Rows(0).Item(0), Integer)
        Return lngRetorno
    End Function
    ''' <summary>
    ''' Reports the furthest step an exam line has reached: PENDENTE, DIGITADO, LIBERADO, IMPRESSO,
    ''' ENTREGUE or DISPONÍVEL INTERNET. The steps are checked in that order, so the last one with a
    ''' set date wins.
    ''' </summary>
    Public Function RetornaStatusPedidoExame(ByVal pIdpedidoexame As Integer) As String
        Dim strStatus As String = "PENDENTE"
        ' A separate instance does the lookup, so calling this does not overwrite the properties
        ' of the object it is called on.
        Dim objPel As New clnPedidosexameslaudos
        objPel.Buscar("idpedidoexame", pIdpedidoexame)
        ' Exactly one laudo is required; with none, or with two laudos for the same exam line, the
        ' result stays PENDENTE.
        If objPel.NumRegistros = 1 Then
            If Not IsDBNull(objPel.datadigitacao) Then
                ' The year test is what decides: an unset date is DateTime.MinValue, year 1, and a
                ' "WF" reset also writes year 1, so both fail the test and keep the earlier
                ' status.
                If Year(objPel.datadigitacao) > 1900 Then
                    strStatus = "DIGITADO"
                End If
            End If
            If Not IsDBNull(objPel.dataliberacao) Then
                If Year(objPel.dataliberacao) > 1900 Then
                    strStatus = "LIBERADO"
                End If
            End If
            If Not IsDBNull(objPel.dataimpressao) Then
                If Year(objPel.dataimpressao) > 1900 Then
                    strStatus = "IMPRESSO"
                End If
            End If
            If Not IsDBNull(objPel.dataentrega) Then
                If Year(objPel.dataentrega) > 1900 Then
                    strStatus = "ENTREGUE"
                End If
            End If
            ' Checked last, so a published result reads DISPONÍVEL INTERNET even if delivery,
            ' printing or release dates are also set. A laudo printed but not delivered reads
            ' IMPRESSO.
            If Not IsDBNull(objPel.dataenviointernet) Then
                If Year(objPel.dataenviointernet) > 1900 Then
                    strStatus = "DISPONÍVEL INTERNET"
                End If
            End If
        End If
        ' Always returns one of the six fixed texts, never Nothing.
        Return strStatus
    End Function
End Class
