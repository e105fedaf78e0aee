Imports System.Text

''' <summary>
''' Maps one row of jalnenexmonitor.tbusuarios onto private fields. Buscar and Buscar2 fill the
''' fields from the first matching row, Gravar and Editar write the fields back, and Excluir deletes
''' by them. Pesquisar and PesquisarLinhas only return DataSets and leave the fields unchanged.
''' Every method that queries creates its own clsDados and sends SQL text built by concatenation.
''' </summary>
Public Class clnUsuariosLM

    ''' <summary>
    ''' These fields start at their type defaults (0, Nothing, DateTime.MinValue, False). Gravar and
    ''' Editar write whatever they hold, so a field left unset is stored as that default.
    ''' </summary>
    Private midusuario As Integer 
    Private musuario As String 
    Private mnome As String 
    Private mperfilsistema As Integer 
    ''' <summary>
    ''' A date column that is null or unparseable in Buscar keeps its previous value here, possibly
    ''' DateTime.MinValue. Gravar and Editar then pass that value to FormatoDataSql.
    ''' </summary>
    Private mdataativacao As DateTime 
    Private mdatabloqueio As DateTime 
    Private mmotivobloqueio As String 
    Private msenhausuario As String 
    Private mdataexpiracaosenha As DateTime 
    Private midgrupousuario As Integer 
    Private mtrocarsenha As Boolean 
    Private midinstituicao As Integer 
    Private midempresa As Integer 
    ''' <summary>
    ''' Set only by Buscar and Buscar2 to the row count of their last query. Zero there means the
    ''' other fields were not touched.
    ''' </summary>
    Private mNumRegistros As Double

    ''' <summary>
    ''' Editar and Excluir use this together with idempresa as the row key. It must hold a loaded or
    ''' known id before either is called.
    ''' </summary>
    Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(value As Integer)
            midusuario = value
        End Set
    End Property
 
    Property usuario() As String
        Get
            Return musuario
        End Get
        Set(value As String)
            musuario = value
        End Set
    End Property
 
    Property nome() As String
        Get
            Return mnome
        End Get
        Set(value As String)
            mnome = value
        End Set
    End Property
 
    Property perfilsistema() As Integer
        Get
            Return mperfilsistema
        End Get
        Set(value As Integer)
            mperfilsistema = value
        End Set
    End Property
 
    Property dataativacao() As DateTime
        Get
            Return mdataativacao
        End Get
        Set(value As DateTime)
            mdataativacao = value
        End Set
    End Property
 
    Property databloqueio() As DateTime
        Get
            Return mdatabloqueio
        End Get
        Set(value As DateTime)
            mdatabloqueio = value
        End Set
    End Property
 
    Property motivobloqueio() As String
        Get
            Return mmotivobloqueio
        End Get
        Set(value As String)
            mmotivobloqueio = value
        End Set
    End Property
 
    Property senhausuario() As String
        Get
            Return msenhausuario
        End Get
        Set(value As String)
            msenhausuario = value
        End Set
    End Property
 
    Property dataexpiracaosenha() As DateTime
        Get
            Return mdataexpiracaosenha
        End Get
        Set(value As DateTime)
            mdataexpiracaosenha = value
        End Set
    End Property
 
    Property idgrupousuario() As Integer
        Get
            Return midgrupousuario
        End Get
        Set(value As Integer)
            midgrupousuario = value
        End Set
    End Property
 
    Property trocarsenha() As Boolean
        Get
            Return mtrocarsenha
        End Get
        Set(value As Boolean)
            mtrocarsenha = value
        End Set
    End Property
 
    Property idinstituicao() As Integer
        Get
            Return midinstituicao
        End Get
        Set(value As Integer)
            midinstituicao = value
        End Set
    End Property
 
    ''' <summary>
    ''' Part of the row key in Editar and Excluir. Editar never writes this column, so it cannot
    ''' move a user to another idempresa.
    ''' </summary>
    Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(value As Integer)
            midempresa = value
        End Set
    End Property
 
    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Turns any text into a single-quoted SQL string literal. Buscar and Buscar2 use it for text
    ''' search values and for pIdPk.
    ''' </summary>
    Private Shared Function LiteralTexto(ByVal pValor As String) As String
        ' Nothing becomes empty text, so the result is then the two-character literal ''.
        Dim sValor As String = If(pValor, "")
        ' One pair of surrounding quotes is removed so that a caller's pre-quoted value is not
        ' quoted twice. For example, 'abc' yields 'abc' rather than '\'abc\''. A lone ' has length
        ' 1 and is kept.
        If sValor.Length >= 2 AndAlso sValor.StartsWith("'") AndAlso sValor.EndsWith("'") Then
            sValor = sValor.Substring(1, sValor.Length - 2)
        End If
        ' Backslashes are doubled before quotes are escaped. Otherwise the backslash added for
        ' each quote would itself be doubled. For example, O'Neil yields 'O\'Neil' and a\b yields
        ' 'a\\b'.
        Return "'" & sValor.Replace("\", "\\").Replace("'", "\'") & "'"
    End Function

    ''' <summary>
    ''' Returns the largest idusuario currently in the table, not the next free one. It is not
    ''' filtered by idempresa. When RetornarIdNumerico gives 0, it returns 1 instead.
    ''' </summary>
    Public Function BuscarCod() As Integer

        Dim sSql As String
        Dim mId As Integer
        Dim db As New clsDados

        ' The descending order with limit 1 picks the single highest id.
        sSql = "Select idusuario From jalnenexmonitor.tbusuarios order by idusuario desc limit 1"

        mId = db.RetornarIdNumerico(sSql)

        ' Zero is replaced so callers never receive 0 from this method.
        If mId = 0 Then
            mId = 1
        End If

        Return mId

    End Function

    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar within the given Idempresa into
    ''' this object's fields. NumRegistros records how many rows matched.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal Idempresa As Integer)

        Dim SSQL As String

        ' The runtime type decides quoting. Passing Nothing makes GetType raise
        ' NullReferenceException before any query is built.
        Dim vTipo As Type = ValorAProcurar.GetType()

        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then

            ' String and Char values go through LiteralTexto. For example, Campo "usuario" with
            ' value ana gives Where usuario='ana'. Campo itself is inserted unquoted as the column
            ' name.
            SSQL = "Select * From jalnenexmonitor.tbusuarios Where " & Campo & "=" & LiteralTexto(CStr(ValorAProcurar))
        Else

            ' Other types are concatenated using their default string conversion without quotes.
            ' An Integer 7 therefore gives Where idusuario=7.
            SSQL = "Select * From jalnenexmonitor.tbusuarios Where " & Campo & "=" & ValorAProcurar & ""
        End If

        ' Every Buscar query is additionally restricted to one idempresa.
        SSQL = SSQL + " And idempresa = " + Idempresa.ToString + ";"

        Dim dsDados As DataSet
        Dim db As New clsDados

        dsDados = db.RetornarDataSet(SSQL)

        ' Counts every matching row, but only row 0 is copied below.
        NumRegistros = dsDados.Tables(0).Rows.Count

        ' With no rows, all fields keep whatever values they had before the call.
        If NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A null column leaves the matching
            ' field at its earlier value rather than clearing it.
            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idusuario")) Then
                Me.idusuario = CInt(dsDados.Tables(0).Rows(0).Item("idusuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("usuario")) Then
                Me.usuario = CStr(dsDados.Tables(0).Rows(0).Item("usuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("nome")) Then
                Me.nome = CStr(dsDados.Tables(0).Rows(0).Item("nome"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("perfilsistema")) Then
                Me.perfilsistema = CInt(dsDados.Tables(0).Rows(0).Item("perfilsistema"))
            End If

            ' Dates are converted through their string form. Text that IsDate rejects is skipped
            ' just like a null.
            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("dataativacao")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("dataativacao").ToString()) Then
                    Me.dataativacao = CDate(dsDados.Tables(0).Rows(0).Item("dataativacao").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("databloqueio")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("databloqueio").ToString()) Then
                    Me.databloqueio = CDate(dsDados.Tables(0).Rows(0).Item("databloqueio").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("motivobloqueio")) Then
                Me.motivobloqueio = CStr(dsDados.Tables(0).Rows(0).Item("motivobloqueio"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("senhausuario")) Then
                Me.senhausuario = CStr(dsDados.Tables(0).Rows(0).Item("senhausuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha").ToString()) Then
                    Me.dataexpiracaosenha = CDate(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idgrupousuario")) Then
                Me.idgrupousuario = CInt(dsDados.Tables(0).Rows(0).Item("idgrupousuario"))
            End If

            ' CBool accepts the numeric column values that MySQL returns for boolean columns,
            ' treating nonzero as True.
            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("trocarsenha")) Then
                Me.trocarsenha = CBool(dsDados.Tables(0).Rows(0).Item("trocarsenha"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idinstituicao")) Then
                Me.idinstituicao = CInt(dsDados.Tables(0).Rows(0).Item("idinstituicao"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = CInt(dsDados.Tables(0).Rows(0).Item("idempresa"))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same loading as Buscar, with an additional equality on idusuario. The row must match Campo,
    ''' the given id and Idempresa at once.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String, ByVal Idempresa As Integer)

        Dim SSQL As String

        Dim vTipo As Type = ValorAProcurar.GetType()

        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then

            ' pIdPk is always passed through LiteralTexto, so the id is compared as a quoted
            ' literal. For example, 15 becomes idusuario = '15'.
            SSQL = "Select * From jalnenexmonitor.tbusuarios Where " & Campo & "=" & LiteralTexto(CStr(ValorAProcurar)) & " and idusuario = " & LiteralTexto(pIdPk) & " "
        Else

            ' Only ValorAProcurar is left unquoted on this branch. The id is quoted exactly as in
            ' the text branch.
            SSQL = "Select * From jalnenexmonitor.tbusuarios Where " & Campo & "=" & ValorAProcurar & "  and idusuario = " & LiteralTexto(pIdPk) & " "
        End If

        SSQL = SSQL + " And idempresa = " + Idempresa.ToString + ";"

        Dim dsDados As DataSet
        Dim db As New clsDados

        dsDados = db.RetornarDataSet(SSQL)

        NumRegistros = dsDados.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idusuario")) Then
                Me.idusuario = CInt(dsDados.Tables(0).Rows(0).Item("idusuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("usuario")) Then
                Me.usuario = CStr(dsDados.Tables(0).Rows(0).Item("usuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("nome")) Then
                Me.nome = CStr(dsDados.Tables(0).Rows(0).Item("nome"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("perfilsistema")) Then
                Me.perfilsistema = CInt(dsDados.Tables(0).Rows(0).Item("perfilsistema"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("dataativacao")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("dataativacao").ToString()) Then
                    Me.dataativacao = CDate(dsDados.Tables(0).Rows(0).Item("dataativacao").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("databloqueio")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("databloqueio").ToString()) Then
                    Me.databloqueio = CDate(dsDados.Tables(0).Rows(0).Item("databloqueio").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("motivobloqueio")) Then
                Me.motivobloqueio = CStr(dsDados.Tables(0).Rows(0).Item("motivobloqueio"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("senhausuario")) Then
                Me.senhausuario = CStr(dsDados.Tables(0).Rows(0).Item("senhausuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha")) Then
                If IsDate(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha").ToString()) Then
                    Me.dataexpiracaosenha = CDate(dsDados.Tables(0).Rows(0).Item("dataexpiracaosenha").ToString())
                End If
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idgrupousuario")) Then
                Me.idgrupousuario = CInt(dsDados.Tables(0).Rows(0).Item("idgrupousuario"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("trocarsenha")) Then
                Me.trocarsenha = CBool(dsDados.Tables(0).Rows(0).Item("trocarsenha"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idinstituicao")) Then
                Me.idinstituicao = CInt(dsDados.Tables(0).Rows(0).Item("idinstituicao"))
            End If

            If Not IsDBNull(dsDados.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = CInt(dsDados.Tables(0).Rows(0).Item("idempresa"))
            End If

        End If

    End Sub


    ''' <summary>
    ''' Inserts a new row from the current fields and returns the id the database generated for it.
    ''' idusuario is not in the column list, so the current value of that field is ignored.
    ''' </summary>
    Public Function Gravar() As Integer

        Dim SSql As StringBuilder
        Dim db As clsDados

        SSql = New StringBuilder
        db = New clsDados

        ' The column order here must stay aligned, one to one, with the VALUES order built below.
        SSql.Append("insert into jalnenexmonitor.tbusuarios ")
        SSql.Append(" (")

        SSql.Append("usuario")
        SSql.Append(", ")
        SSql.Append("nome")
        SSql.Append(", ")
        SSql.Append("perfilsistema")
        SSql.Append(", ")
        SSql.Append("dataativacao")
        SSql.Append(", ")
        SSql.Append("databloqueio")
        SSql.Append(", ")
        SSql.Append("motivobloqueio")
        SSql.Append(", ")
        SSql.Append("senhausuario")
        SSql.Append(", ")
        SSql.Append("dataexpiracaosenha")
        SSql.Append(", ")
        SSql.Append("idgrupousuario")
        SSql.Append(", ")
        SSql.Append("trocarsenha")
        SSql.Append(", ")
        SSql.Append("idinstituicao")
        SSql.Append(", ")
        SSql.Append("idempresa")

        SSql.Append(") ")

        SSql.Append(" VALUES (")
        ' Text fields have single quotes deleted rather than escaped, then backslashes doubled.
        ' For example, D'Avila is stored as DAvila. This differs from LiteralTexto, which keeps
        ' the quote.
        SSql.Append("'" + Replace(Replace(Me.musuario, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("'" + Replace(Replace(Me.mnome, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("" & Me.mperfilsistema)
        SSql.Append(", ")
        ' Date text comes entirely from FormatoDataSql and is inserted exactly as that function
        ' returns it.
        SSql.Append("" & FormatoDataSql(Me.mdataativacao) & "")
        SSql.Append(", ")
        SSql.Append("" & FormatoDataSql(Me.mdatabloqueio) & "")
        SSql.Append(", ")
        SSql.Append("'" + Replace(Replace(Me.mmotivobloqueio, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("'" + Replace(Replace(Me.msenhausuario, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("" & FormatoDataSql(Me.mdataexpiracaosenha) & "")
        SSql.Append(", ")
        SSql.Append("" & Me.midgrupousuario)
        SSql.Append(", ")
        ' A Boolean concatenated to a string gives True or False, which the SQL text receives as a
        ' keyword.
        SSql.Append("" & Me.mtrocarsenha)
        SSql.Append(", ")
        SSql.Append("" & Me.midinstituicao)
        SSql.Append(", ")
        SSql.Append("" & Me.midempresa)

        SSql.Append(");")

        ' The insert and the read of the new id run inside one explicit transaction on the same db
        ' object, before COMMIT.
        db.ExecutarComando("START TRANSACTION;")

        db.ExecutarComando(SSql.ToString())

        Dim ds As DataSet

        ' last_insert_id is read before COMMIT so that it reports the id produced by the insert
        ' above.
        ds = db.RetornarDataSet("Select last_insert_id()")

        db.ExecutarComando("COMMIT;")

        Dim mUltimoRegistro As Integer
        ' The first column of the first row holds the new id. CInt converts it for the Integer
        ' return value.
        mUltimoRegistro = CInt(ds.Tables(0).Rows(0).Item(0))
        ds = Nothing

        Return mUltimoRegistro

    End Function


    ''' <summary>
    ''' Rewrites every column except idusuario and idempresa, which serve as the key. It reports
    ''' nothing back, so a key that matches no row ends silently.
    ''' </summary>
    Public Sub Editar()

        Dim SSql As StringBuilder
        Dim db As clsDados

        SSql = New StringBuilder
        db = New clsDados

        SSql.Append("Update jalnenexmonitor.tbusuarios ")
        SSql.Append("set ")
        SSql.Append("usuario=")
        SSql.Append("'" + Replace(Replace(Me.musuario, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("nome=")
        SSql.Append("'" + Replace(Replace(Me.mnome, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("perfilsistema=")
        SSql.Append("" & Me.mperfilsistema)
        SSql.Append(", ")
        SSql.Append("dataativacao=")
        SSql.Append(FormatoDataSql(Me.mdataativacao))
        SSql.Append(", ")
        SSql.Append("databloqueio=")
        SSql.Append(FormatoDataSql(Me.mdatabloqueio))
        SSql.Append(", ")
        SSql.Append("motivobloqueio=")
        SSql.Append("'" + Replace(Replace(Me.mmotivobloqueio, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("senhausuario=")
        SSql.Append("'" + Replace(Replace(Me.msenhausuario, "'", ""), "\", "\\") + "'")
        SSql.Append(", ")
        SSql.Append("dataexpiracaosenha=")
        SSql.Append(FormatoDataSql(Me.mdataexpiracaosenha))
        SSql.Append(", ")
        SSql.Append("idgrupousuario=")
        SSql.Append("" & Me.midgrupousuario)
        SSql.Append(", ")
        SSql.Append("trocarsenha=")
        SSql.Append("" & Me.mtrocarsenha)
        SSql.Append(", ")
        SSql.Append("idinstituicao=")
        SSql.Append("" & Me.midinstituicao)
        ' The update is limited to the row whose idusuario and idempresa equal the current fields.
        SSql.Append(" where idusuario=")
        SSql.Append(Me.midusuario & " and ")
        SSql.Append("idempresa=")
        SSql.Append("" & Me.midempresa)

        db.ExecutarComando(SSql.ToString())

    End Sub


    ''' <summary>
    ''' Deletes the row identified by the current midusuario and midempresa. Both must be set, for
    ''' example by Buscar, before calling.
    ''' </summary>
    Public Sub Excluir()

        Dim SSql As StringBuilder
        Dim db As clsDados

        SSql = New StringBuilder
        db = New clsDados

        SSql.Append("Delete From jalnenexmonitor.tbusuarios ")
        SSql.Append(" where idusuario=")
        SSql.Append(Me.midusuario & " and ")
        SSql.Append("idempresa=")
        SSql.Append("" & Me.midempresa)

        db.ExecutarComando(SSql.ToString())


    End Sub


    ''' <summary>
    ''' Returns all columns of the rows matching Campo, Parametro and Valor within Idempresa. It
    ''' does not touch this object's fields.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal Idempresa As Integer) As DataSet

        Dim SSql As StringBuilder
        SSql = New StringBuilder

        Dim sTexto As String

        SSql.Append("Select * From jalnenexmonitor.tbusuarios ")
        ' Campo, Parametro and Valor are inserted verbatim, so the caller supplies the operator
        ' and any quotes. For example, nome, like, '%ana%' with Idempresa 3 yields where nome like
        ' '%ana%' and idempresa = 3.
        SSql.Append("where " & Campo & " ")
        SSql.Append(Parametro & " ")
        SSql.Append(Valor)
        SSql.Append(" and idempresa = " & Idempresa & " ")

        sTexto = SSql.ToString()

        Dim db As clsDados
        Dim dsComando As DataSet

        db = New clsDados

        dsComando = db.RetornarDataSet(sTexto)

        Return dsComando

    End Function

    ''' <summary>
    ''' Same as Pesquisar, but caps the number of rows returned at pLinhas.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal Idempresa As Integer) As DataSet

        Dim SSql As StringBuilder
        SSql = New StringBuilder

        Dim sTexto As String

        SSql.Append("Select * From jalnenexmonitor.tbusuarios ")
        SSql.Append("where " & Campo & " ")
        SSql.Append(Parametro & " ")
        SSql.Append(Valor)
        SSql.Append(" and idempresa = " & Idempresa & " ")
        ' The cap is applied after the idempresa filter. For example, pLinhas 10 appends limit 10,
        ' so at most ten matching rows come back.
        SSql.Append(" limit " & pLinhas & " ")

        sTexto = SSql.ToString()

        Dim db As clsDados
        Dim dsComando As DataSet

        db = New clsDados

        dsComando = db.RetornarDataSet(sTexto)

        Return dsComando

    End Function

End Class
