''' <summary>
''' Maps rows of the jalnenex.tblog activity log onto the fields of one instance; each row holds a
''' user, workstation, date, text time, form and numeric action code. Each method creates its own
''' clsDados and hands it a finished SQL string. Buscar, Buscar1 and BuscarLogOutro copy the first
''' row returned into the properties, and Gravar, Editar and Excluir write the current field values
''' back, so Editar and Excluir need idlog loaded first. Buscar2 and Pesquisar return the whole
''' DataSet to the caller. Every select method except BuscarCod and Pesquisar leaves its row count
''' in NumRegistros, so that property reflects only the latest of those calls.
''' </summary>
Public Class clnLog

    ''' <summary>
    ''' Key of the row; Editar and Excluir use it as their only where condition, so a lookup such as
    ''' Buscar must fill it before either runs, and Gravar never writes it.
    ''' </summary>
    Private midlog As Integer
    Private musuario As String
    Private mnomeusuario As String
    Private mdata As Date
    ''' <summary>
    ''' Time of the event kept as text, apart from the Date in mdata; UltimoCod matches it as a
    ''' quoted string, so its format must equal the stored one exactly.
    ''' </summary>
    Private mhorario As String
    Private mformulario As String
    Private mnomeform As String
    ''' <summary>
    ''' Action code; Buscar2 turns 1 to 6 and 9 into text labels and any other value into an empty
    ''' string.
    ''' </summary>
    Private macao As Integer
    Private mdescoutraacao As String
    Private midusuario As Integer
    Private midregistro As Integer
    Private mestacao As String

    ''' <summary>
    ''' Row count of the last select that sets it, read by callers after the call; a Double although
    ''' it only ever receives Rows.Count.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idlog() As Integer
        Get
            Return Me.midlog
        End Get
        Set(ByVal value As Integer)
            Me.midlog = value
        End Set
    End Property
    Public Property usuario() As String
        Get
            Return Me.musuario
        End Get
        Set(ByVal value As String)
            Me.musuario = value
        End Set
    End Property
    Public Property estacao() As String
        Get
            Return Me.mestacao
        End Get
        Set(ByVal value As String)
            Me.mestacao = value
        End Set
    End Property
    Public Property nomeform() As String
        Get
            Return Me.mnomeform
        End Get
        Set(ByVal value As String)
            Me.mnomeform = value
        End Set
    End Property
    Public Property nomeusuario() As String
        Get
            Return Me.mnomeusuario
        End Get
        Set(ByVal value As String)
            Me.mnomeusuario = value
        End Set
    End Property
    Public Property data() As Date
        Get
            Return Me.mdata
        End Get
        Set(ByVal value As Date)
            Me.mdata = value
        End Set
    End Property
    Public Property horario() As String
        Get
            Return Me.mhorario
        End Get
        Set(ByVal value As String)
            Me.mhorario = value
        End Set
    End Property
    Public Property formulario() As String
        Get
            Return Me.mformulario
        End Get
        Set(ByVal value As String)
            Me.mformulario = value
        End Set
    End Property
    Public Property acao() As Integer
        Get
            Return Me.macao
        End Get
        Set(ByVal value As Integer)
            Me.macao = value
        End Set
    End Property
    Public Property descoutraacao() As String
        Get
            Return Me.mdescoutraacao
        End Get
        Set(ByVal value As String)
            Me.mdescoutraacao = value
        End Set
    End Property
    Public Property idregistro() As Integer
        Get
            Return Me.midregistro
        End Get
        Set(ByVal value As Integer)
            Me.midregistro = value
        End Set
    End Property
    Public Property idusuario() As Integer
        Get
            Return Me.midusuario
        End Get
        Set(ByVal value As Integer)
            Me.midusuario = value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal value As Double)
            Me.mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the latest data value in the log by sorting descending and taking one row, and sets
    ''' NumRegistros to 0 or 1 as a side effect.
    ''' </summary>
    Public Function BuscarUltimaData() As Date
        Dim dr As DataSet
        Dim sqt As String
        Dim nIdLog As Date

        sqt = "Select data From jalnenex.tblog order by data desc limit 1"

        Dim objDados As New clsDados
        dr = objDados.RetornarDataSet(sqt)
        NumRegistros = dr.Tables(0).Rows.Count
        If (NumRegistros > 0) Then
            nIdLog = CDate(dr.Tables(0).Rows(0)("data"))
        Else
            ' An empty log yields today's date rather than an error or a minimum date.
            nIdLog = Date.Today
        End If

        dr.Dispose()
        dr = Nothing

        Return nIdLog
    End Function
    ''' <summary>
    ''' Reads the highest idlog through RetornarIdNumerico; a result of 0 is replaced by 1, so this
    ''' method never returns 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sqt As String
        Dim nIdLog As Integer

        sqt = "Select idlog From jalnenex.tblog order by idlog desc limit 1"

        Dim objDados As New clsDados
        nIdLog = objDados.RetornarIdNumerico(sqt)
        If nIdLog = 0 Then
            nIdLog = 1
        End If
        Return nIdLog
    End Function
    ''' <summary>
    ''' Finds the idlog of a row matching user, date, time, form and action, returning 0 when none
    ''' match and the first match's idlog when several do.
    ''' </summary>
    Public Function UltimoCod(ByVal pUsuario As String, ByVal pData As Date, ByVal pHorario As String, ByVal pFormulario As String, ByVal pAcao As Integer) As Integer
        Dim dr As DataSet
        Dim sqt As String
        Dim nIdLog As Integer

        ' The user is cut to its first 11 characters before escaping, so a longer name compares
        ' only by that prefix; for example ab'c\d becomes abc\\d, while horario and formulario go
        ' in unchanged.
        sqt = "Select * From jalnenex.tblog " &
              "Where usuario ='" & Replace(Replace(Mid(pUsuario, 1, 11), "\", "\\"), "'", "") & "' and data = " & FormatoDataSql(pData) & " and horario = '" & pHorario & "' and formulario = '" & pFormulario & "' and acao = " & pAcao & ""

        Dim objDados As New clsDados
        dr = objDados.RetornarDataSet(sqt)
        NumRegistros = dr.Tables(0).Rows.Count
        nIdLog = 0
        If (NumRegistros > 0) Then
            nIdLog = CInt(dr.Tables(0).Rows(0)("idlog"))
        End If

        dr.Dispose()
        dr = Nothing

        Return nIdLog
    End Function
    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into the properties; ValorAProcurar
    ''' must not be Nothing because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim dr As DataSet
        Dim sqt As String

        Dim tipo As Type = ValorAProcurar.GetType()
        ' The type is compared by its full name, so only String and Char use the @valor
        ' placeholder; numbers, dates and other types are written into the text.
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            sqt = "Select * From jalnenex.tblog Where " & Campo & "=@valor"

        Else
            ' Here the value is joined through its string form with no quotes, so this branch is
            ' meant for numeric values; a Date would appear as bare text.
            sqt = "Select * From jalnenex.tblog Where " & Campo & "=" & ValorAProcurar & ""

        End If


        Dim objDados As New clsDados
        ' The parameter is always supplied, though the text of the non-string branch has no @valor
        ' in it.
        dr = objDados.RetornarDataSet(sqt, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dr.Tables(0).Rows.Count
        ' With no rows the fields keep whatever they held before, and so does any column that is
        ' DBNull; callers must check NumRegistros to tell a hit from stale data.
        If (NumRegistros > 0) Then
            If Not IsDBNull(dr.Tables(0).Rows(0)("idlog")) Then idlog = CInt(dr.Tables(0).Rows(0)("idlog"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("usuario")) Then usuario = CStr(dr.Tables(0).Rows(0)("usuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("estacao")) Then estacao = CStr(dr.Tables(0).Rows(0)("estacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeusuario")) Then nomeusuario = CStr(dr.Tables(0).Rows(0)("nomeusuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("data")) Then data = CDate(dr.Tables(0).Rows(0)("data"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("horario")) Then horario = CStr(dr.Tables(0).Rows(0)("horario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("formulario")) Then formulario = CStr(dr.Tables(0).Rows(0)("formulario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeform")) Then nomeform = CStr(dr.Tables(0).Rows(0)("nomeform"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("acao")) Then acao = CInt(dr.Tables(0).Rows(0)("acao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("descoutraacao")) Then descoutraacao = CStr(dr.Tables(0).Rows(0)("descoutraacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("idregistro")) Then idregistro = CInt(dr.Tables(0).Rows(0)("idregistro"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("idusuario")) Then idusuario = CInt(dr.Tables(0).Rows(0)("idusuario"))

        End If
        dr.Dispose()
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Same as Buscar, but the query itself stops at one row, so NumRegistros ends up as 0 or 1
    ''' instead of the full match count.
    ''' </summary>
    Public Sub Buscar1(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim dr As DataSet
        Dim sqt As String

        Dim tipo As Type = ValorAProcurar.GetType()
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            sqt = "Select * From jalnenex.tblog Where " & Campo & "=@valor limit 1"

        Else
            sqt = "Select * From jalnenex.tblog Where " & Campo & "=" & ValorAProcurar & " limit 1"

        End If


        Dim objDados As New clsDados
        dr = objDados.RetornarDataSet(sqt, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dr.Tables(0).Rows.Count
        If (NumRegistros > 0) Then
            If Not IsDBNull(dr.Tables(0).Rows(0)("idlog")) Then idlog = CInt(dr.Tables(0).Rows(0)("idlog"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("usuario")) Then usuario = CStr(dr.Tables(0).Rows(0)("usuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("estacao")) Then estacao = CStr(dr.Tables(0).Rows(0)("estacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeusuario")) Then nomeusuario = CStr(dr.Tables(0).Rows(0)("nomeusuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("data")) Then data = CDate(dr.Tables(0).Rows(0)("data"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("horario")) Then horario = CStr(dr.Tables(0).Rows(0)("horario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("formulario")) Then formulario = CStr(dr.Tables(0).Rows(0)("formulario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeform")) Then nomeform = CStr(dr.Tables(0).Rows(0)("nomeform"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("acao")) Then acao = CInt(dr.Tables(0).Rows(0)("acao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("descoutraacao")) Then descoutraacao = CStr(dr.Tables(0).Rows(0)("descoutraacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("idregistro")) Then idregistro = CInt(dr.Tables(0).Rows(0)("idregistro"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("idusuario")) Then idusuario = CInt(dr.Tables(0).Rows(0)("idusuario"))

        End If
        dr.Dispose()
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Returns up to pLimite log rows where Campo equals ValorAProcurar, newest idlog first, with
    ''' nomeform shown as formulario, idregistro as codigo and acao as a text label.
    ''' </summary>
    Public Function Buscar2(ByVal pFormulario As String, ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pLimite As Integer) As DataSet
        Dim dr As DataSet
        Dim sqt As String
        Dim pCondicao As String

        ' An empty pFormulario gives no form filter; otherwise it adds an and clause on
        ' formulario, with the name quoted but not escaped.
        pCondicao = IIf(pFormulario <> "", "and formulario = '" & pFormulario & "'", "")

        Dim tipo As Type = ValorAProcurar.GetType()
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            If pFormulario <> "TODOS" Then
                ' The case expression maps 1 to 6 and 9 to labels; for example acao 3 reads
                ' Alterou Registro and acao 7 reads an empty string.
                sqt = "Select idlog, nomeform as formulario, idregistro as codigo, usuario, data, horario, " &
                      "case when acao=1 then 'Acessou a Tela' when acao = 2 then 'Incluiu Registro' when acao = 3 then 'Alterou Registro' " &
                      "when acao = 4 then 'Excluiu registro' when acao = 5 then 'Imprimiu' when acao = 6 then 'Outro' when acao = 9 then 'Erro interno do sistema' else '' end as acao, " &
                      "estacao, idusuario, descoutraacao From jalnenex.tblog " &
                      "Where " & Campo & "=@valor " & pCondicao & " " &
                      "order by idlog desc limit " & pLimite & ""
            Else
                sqt = "Select idlog, nomeform as formulario, idregistro as codigo, usuario, data, horario, " &
                     "case when acao=1 then 'Acessou a Tela' when acao = 2 then 'Incluiu Registro' when acao = 3 then 'Alterou Registro' " &
                     "when acao = 4 then 'Excluiu registro' when acao = 5 then 'Imprimiu' when acao = 6 then 'Outro' when acao = 9 then 'Erro interno do sistema' else '' end as acao, " &
                     "estacao, idusuario, descoutraacao From jalnenex.tblog " &
                     "Where " & Campo & "=@valor " &
                     "order by idlog desc limit " & pLimite & ""
            End If


        Else
            If pFormulario <> "TODOS" Then
                sqt = "Select idlog, nomeform as formulario, idregistro as codigo, usuario, data, horario, " &
                      "case when acao=1 then 'Acessou a Tela' when acao = 2 then 'Incluiu Registro' when acao = 3 then 'Alterou Registro' " &
                      "when acao = 4 then 'Excluiu registro' when acao = 5 then 'Imprimiu' when acao = 6 then 'Outro' when acao = 9 then 'Erro interno do sistema' else '' end as acao, " &
                      "estacao, idusuario, descoutraacao From jalnenex.tblog " &
                      "Where " & Campo & "=" & ValorAProcurar & " " & pCondicao & " " &
                      "order by idlog desc limit " & pLimite & ""
            Else
                sqt = "Select idlog, nomeform as formulario, idregistro as codigo, usuario, data, horario, " &
                     "case when acao=1 then 'Acessou a Tela' when acao = 2 then 'Incluiu Registro' when acao = 3 then 'Alterou Registro' " &
                     "when acao = 4 then 'Excluiu registro' when acao = 5 then 'Imprimiu' when acao = 6 then 'Outro' when acao = 9 then 'Erro interno do sistema' else '' end as acao, " &
                     "estacao, idusuario, descoutraacao From jalnenex.tblog " &
                     "Where " & Campo & "=" & ValorAProcurar & " " &
                     "order by idlog desc limit " & pLimite & ""
            End If

        End If

        Dim objDados As New clsDados
        dr = objDados.RetornarDataSet(sqt, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dr.Tables(0).Rows.Count
        ' The DataSet is returned undisposed, so the caller owns it; NumRegistros already holds
        ' its row count, never more than pLimite.
        Return dr
    End Function
    ''' <summary>
    ''' Inserts a new log row from the current fields; idlog is not in the column list, so midlog
    ''' has no effect here.
    ''' </summary>
    Public Sub Gravar()
        Dim sqt As New System.Text.StringBuilder
        Dim objDados As clsDados

        sqt.Append("insert into jalnenex.tblog ")
        sqt.Append(" (")
        sqt.Append("usuario")
        sqt.Append(", ")
        sqt.Append("nomeusuario")
        sqt.Append(", ")
        sqt.Append("estacao")
        sqt.Append(", ")
        sqt.Append("data")
        sqt.Append(", ")
        sqt.Append("horario")
        sqt.Append(", ")
        sqt.Append("formulario")
        sqt.Append(", ")
        sqt.Append("nomeform")
        sqt.Append(", ")
        sqt.Append("acao")
        sqt.Append(", ")
        sqt.Append("descoutraacao")
        sqt.Append(", ")
        sqt.Append("idregistro")
        sqt.Append(", ")
        sqt.Append("idusuario")
        sqt.Append(") ")
        sqt.Append(" VALUES (")
        ' Each text field has backslashes doubled and apostrophes deleted before quoting, so a
        ' description like it's is stored as its.
        sqt.Append("'" & Replace(Replace(musuario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mnomeusuario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mestacao, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        ' The date comes from FormatoDataSql and is written without added quotes, as are the
        ' numeric codes that follow.
        sqt.Append("" & FormatoDataSql(mdata) & "")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mformulario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("" & macao & "")
        sqt.Append(", ")
        sqt.Append("'" & Replace(Replace(mdescoutraacao, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("" & midregistro & "")
        sqt.Append(", ")
        sqt.Append("" & midusuario & "")
        sqt.Append(");")

        objDados = New clsDados
        Call objDados.ExecutarComando(sqt.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites every column of the row whose idlog equals midlog with the current fields; if no
    ''' row has that key the statement changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim sqt As New System.Text.StringBuilder
        Dim objDados As clsDados

        sqt.Append("Update jalnenex.tblog ")
        sqt.Append("set ")
        sqt.Append("usuario=")
        sqt.Append("'" & Replace(Replace(musuario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("estacao=")
        sqt.Append("'" & Replace(Replace(mestacao, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("nomeusuario=")
        sqt.Append("'" & Replace(Replace(mnomeusuario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("data=")
        sqt.Append(FormatoDataSql(mdata))
        sqt.Append(", ")
        sqt.Append("horario=")
        sqt.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("formulario=")
        sqt.Append("'" & Replace(Replace(mformulario, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("nomeform=")
        sqt.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("acao=")
        sqt.Append("" & macao & "")
        sqt.Append(", ")
        sqt.Append("descoutraacao=")
        sqt.Append("'" & Replace(Replace(mdescoutraacao, "\", "\\"), "'", "") & "'")
        sqt.Append(", ")
        sqt.Append("idregistro=")
        sqt.Append("" & midregistro & "")
        sqt.Append(", ")
        sqt.Append("idusuario=")
        sqt.Append("" & midusuario & "")
        ' Without a prior lookup midlog is still its default 0, which the update then uses as the
        ' key.
        sqt.Append(" where idlog=")
        sqt.Append(midlog & ";")

        objDados = New clsDados
        Call objDados.ExecutarComando(sqt.ToString)

    End Sub
    ''' <summary>
    ''' Deletes only the single row keyed by midlog, using the same rule as Editar.
    ''' </summary>
    Public Sub Excluir()
        Dim sqt As New System.Text.StringBuilder
        Dim objDados As clsDados

        sqt.Append("Delete From jalnenex.tblog ")
        sqt.Append(" where idlog=")
        sqt.Append(midlog & ";")

        objDados = New clsDados
        Call objDados.ExecutarComando(sqt.ToString)
    End Sub
    ''' <summary>
    ''' The idlog &gt; 0 condition matches every row that has a positive key, which clears the log
    ''' of all such rows in one statement.
    ''' </summary>
    Public Sub ExcluirTudo()
        Dim sqt As New System.Text.StringBuilder
        Dim objDados As clsDados

        sqt.Append("Delete From jalnenex.tblog ")
        sqt.Append(" where idlog > 0;")

        objDados = New clsDados
        Call objDados.ExecutarComando(sqt.ToString)
    End Sub
    ''' <summary>
    ''' Builds where Campo Parametro Valor verbatim; for example acao, &gt;= and 2 give Select *
    ''' From jalnenex.tblog where acao &gt;= 2, so any quoting of text values is up to the caller.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sqt As New System.Text.StringBuilder
        Dim msql As String

        sqt.Append("Select * From jalnenex.tblog ")
        sqt.Append("where " & Campo & " ")
        sqt.Append(Parametro & " ")
        sqt.Append(Valor)

        msql = sqt.ToString
        Dim objDados As New clsDados
        Dim dp As DataSet
        ' Unlike the other selects, this one leaves NumRegistros untouched, so count the returned
        ' rows directly.
        dp = objDados.RetornarDataSet(sqt.ToString)

        Return dp
    End Function
    ''' <summary>
    ''' Loads the latest row whose record id, date and description text all match into the
    ''' properties.
    ''' </summary>
    Public Sub BuscarLogOutro(ByVal pTexto As String, ByVal pIdRegistro As String, ByVal pData As String)
        Dim dr As DataSet
        Dim sqt As String

        ' pIdRegistro is written without quotes and must hold a number; pTexto is escaped as in
        ' Gravar, so a stored description that kept an apostrophe can never match.
        sqt = "Select * From jalnenex.tblog " &
              "Where idregistro = " & pIdRegistro & " and data =" & FormatoDataSql(pData) & " and descoutraacao = '" & Replace(Replace(pTexto, "\", "\\"), "'", "") & "' " &
              "order by data desc"

        Dim objDados As New clsDados
        dr = objDados.RetornarDataSet(sqt)
        NumRegistros = dr.Tables(0).Rows.Count
        ' Same copying as Buscar except that idusuario is not read, so it keeps its previous
        ' value.
        If (NumRegistros > 0) Then
            If Not IsDBNull(dr.Tables(0).Rows(0)("idlog")) Then idlog = CInt(dr.Tables(0).Rows(0)("idlog"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("usuario")) Then usuario = CStr(dr.Tables(0).Rows(0)("usuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("estacao")) Then estacao = CStr(dr.Tables(0).Rows(0)("estacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeusuario")) Then nomeusuario = CStr(dr.Tables(0).Rows(0)("nomeusuario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("data")) Then data = CDate(dr.Tables(0).Rows(0)("data"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("horario")) Then horario = CStr(dr.Tables(0).Rows(0)("horario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("formulario")) Then formulario = CStr(dr.Tables(0).Rows(0)("formulario"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("nomeform")) Then nomeform = CStr(dr.Tables(0).Rows(0)("nomeform"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("acao")) Then acao = CInt(dr.Tables(0).Rows(0)("acao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("descoutraacao")) Then descoutraacao = CStr(dr.Tables(0).Rows(0)("descoutraacao"))
            If Not IsDBNull(dr.Tables(0).Rows(0)("idregistro")) Then idregistro = CInt(dr.Tables(0).Rows(0)("idregistro"))
        End If

    End Sub
End Class
