''' <summary>
''' Holds one exam record from jalnenexmonitor.tbexames in private fields, exposed through plain
''' properties, and moves it to and from the database through clsDados with hand-built SQL strings.
''' Buscar or Buscar2 loads the first matching row into the properties and sets NumRegistros to the
''' row count. Gravar inserts the current values, and Editar and Excluir act on the row given by the
''' current idexame and idempresa, so one of the loaders normally runs before them. Every query
''' except BuscarCod and Gravar's id read is restricted to one idempresa. Pesquisar and
''' PesquisarLinhas return raw DataSets and leave the properties untouched.
''' </summary>
Public Class clnExamesLM
    Private midexame As Integer
    Private mdescricao As String
    Private mabreviacao As String
    Private mcodsistemaorigem As String
    Private mmaterial As String
    Private mmetodologia As String
    Private mtiporesultadoweb As Integer
    Private mqtdparciais As Integer
    Private midsecao As Integer
    Private mativo As Boolean
    ''' <summary>
    ''' Only the cultura property reads or writes this; none of the SQL methods load or save it.
    ''' </summary>
    Private mcultura As Integer
    Private midempresa As Integer
    ''' <summary>
    ''' Set by Buscar and Buscar2 to the number of rows their query returned; callers test it
    ''' against zero to know whether the properties were filled.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idexame() As Integer
        Get
            Return Me.midexame
        End Get
        Set(ByVal Value As Integer)
            Me.midexame = Value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return Me.mdescricao
        End Get
        Set(ByVal Value As String)
            Me.mdescricao = Value
        End Set
    End Property
    Public Property abreviacao() As String
        Get
            Return Me.mabreviacao
        End Get
        Set(ByVal Value As String)
            Me.mabreviacao = Value
        End Set
    End Property
    Public Property codsistemaorigem() As String
        Get
            Return Me.mcodsistemaorigem
        End Get
        Set(ByVal Value As String)
            Me.mcodsistemaorigem = Value
        End Set
    End Property
    Public Property material() As String
        Get
            Return Me.mmaterial
        End Get
        Set(ByVal Value As String)
            Me.mmaterial = Value
        End Set
    End Property
    Public Property metodologia() As String
        Get
            Return Me.mmetodologia
        End Get
        Set(ByVal Value As String)
            Me.mmetodologia = Value
        End Set
    End Property
    Public Property tiporesultadoweb() As Integer
        Get
            Return Me.mtiporesultadoweb
        End Get
        Set(ByVal Value As Integer)
            Me.mtiporesultadoweb = Value
        End Set
    End Property
    Public Property qtdparciais() As Integer
        Get
            Return Me.mqtdparciais
        End Get
        Set(ByVal Value As Integer)
            Me.mqtdparciais = Value
        End Set
    End Property
    Public Property idsecao() As Integer
        Get
            Return Me.midsecao
        End Get
        Set(ByVal Value As Integer)
            Me.midsecao = Value
        End Set
    End Property
    Public Property ativo() As Boolean
        Get
            Return Me.mativo
        End Get
        Set(ByVal Value As Boolean)
            Me.mativo = Value
        End Set
    End Property
    Public Property idempresa() As Integer
        Get
            Return Me.midempresa
        End Get
        Set(ByVal Value As Integer)
            Me.midempresa = Value
        End Set
    End Property
    Public Property cultura() As Integer
        Get
            Return Me.mcultura
        End Get
        Set(ByVal Value As Integer)
            Me.mcultura = Value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            Me.mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest idexame in the whole table, ignoring idempresa, not a next free value.
    ''' If the highest id is 57, it returns 57. It returns 1 whenever RetornarIdNumerico yields 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim mSQL As String
        Dim mId As Integer
        Dim mBanco As New clsDados

        mSQL = "Select idexame From jalnenexmonitor.tbexames order by idexame desc limit 1"

        mId = mBanco.RetornarIdNumerico(mSQL)
        ' Turns a 0 from the helper into 1, so the caller never receives 0.
        If mId = 0 Then mId = 1

        Return mId
    End Function
    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar within company pIdempresa.
    ''' ValorAProcurar must not be Nothing, because GetType is called on it. Campo is placed in the
    ''' SQL as written.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdempresa As Integer)
        Dim mSQL As String
        Dim tipo As System.Type
        Dim mDataSet As DataSet

        tipo = ValorAProcurar.GetType
        ' Strings and chars are quoted and passed through EscapaTextoSQL. Any other type is
        ' concatenated in its string form, so Buscar("idexame", 12, 3) builds "Where idexame=12
        ' And idempresa = 3;".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            mSQL = "Select * From jalnenexmonitor.tbexames Where " + Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'"
        Else
            mSQL = "Select * From jalnenexmonitor.tbexames Where " + Campo & "=" & ValorAProcurar & ""
        End If
        mSQL = mSQL & " And idempresa = " & pIdempresa.ToString & ";"
        Dim mBanco As New clsDados
        mDataSet = mBanco.RetornarDataSet(mSQL)
        NumRegistros = mDataSet.Tables(0).Rows.Count
        ' With zero rows nothing below runs, so every property keeps whatever value it held before
        ' the call.
        If NumRegistros > 0 Then
            ' Only row 0 is read even if several rows match. A DBNull column is skipped, leaving
            ' that property at its previous value rather than clearing it.
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idexame")) Then idexame = CInt(mDataSet.Tables(0).Rows(0)("idexame"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("descricao")) Then descricao = CStr(mDataSet.Tables(0).Rows(0)("descricao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("abreviacao")) Then abreviacao = CStr(mDataSet.Tables(0).Rows(0)("abreviacao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("codsistemaorigem")) Then codsistemaorigem = CStr(mDataSet.Tables(0).Rows(0)("codsistemaorigem"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("material")) Then material = CStr(mDataSet.Tables(0).Rows(0)("material"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("metodologia")) Then metodologia = CStr(mDataSet.Tables(0).Rows(0)("metodologia"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("tiporesultadoweb")) Then tiporesultadoweb = CInt(mDataSet.Tables(0).Rows(0)("tiporesultadoweb"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("qtdparciais")) Then qtdparciais = CInt(mDataSet.Tables(0).Rows(0)("qtdparciais"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idsecao")) Then idsecao = CInt(mDataSet.Tables(0).Rows(0)("idsecao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("ativo")) Then ativo = CBool(mDataSet.Tables(0).Rows(0)("ativo"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idempresa")) Then Me.idempresa = CInt(mDataSet.Tables(0).Rows(0)("idempresa"))
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as Buscar with an extra idexame = pIdPk condition. pIdPk is a string pasted into
    ''' the SQL unquoted, so it has to be numeric text such as "12".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String, pIdempresa As Integer)
        Dim mSQL As String
        Dim tipo As System.Type
        Dim mDataSet As DataSet

        tipo = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            mSQL = "Select * From jalnenexmonitor.tbexames Where " + Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'" & " and idexame = " & pIdPk & " "
        Else
            mSQL = "Select * From jalnenexmonitor.tbexames Where " + Campo & "=" & ValorAProcurar & "" & "  and idexame = " & pIdPk & " "
        End If
        mSQL = mSQL & " And idempresa = " & pIdempresa.ToString & ";"
        Dim mBanco As New clsDados
        mDataSet = mBanco.RetornarDataSet(mSQL)
        NumRegistros = mDataSet.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idexame")) Then idexame = CInt(mDataSet.Tables(0).Rows(0)("idexame"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("descricao")) Then descricao = CStr(mDataSet.Tables(0).Rows(0)("descricao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("abreviacao")) Then abreviacao = CStr(mDataSet.Tables(0).Rows(0)("abreviacao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("codsistemaorigem")) Then codsistemaorigem = CStr(mDataSet.Tables(0).Rows(0)("codsistemaorigem"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("material")) Then material = CStr(mDataSet.Tables(0).Rows(0)("material"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("metodologia")) Then metodologia = CStr(mDataSet.Tables(0).Rows(0)("metodologia"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("tiporesultadoweb")) Then tiporesultadoweb = CInt(mDataSet.Tables(0).Rows(0)("tiporesultadoweb"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("qtdparciais")) Then qtdparciais = CInt(mDataSet.Tables(0).Rows(0)("qtdparciais"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idsecao")) Then idsecao = CInt(mDataSet.Tables(0).Rows(0)("idsecao"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("ativo")) Then ativo = CBool(mDataSet.Tables(0).Rows(0)("ativo"))
            If Not IsDBNull(mDataSet.Tables(0).Rows(0)("idempresa")) Then Me.idempresa = CInt(mDataSet.Tables(0).Rows(0)("idempresa"))
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current values as a new row and returns the id the database generated for it.
    ''' idexame is left out of the column list, and the midexame field is not updated with the new
    ''' id.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim mSQL As New System.Text.StringBuilder
        Dim IdCod As Integer
        mSQL.Append("insert into jalnenexmonitor.tbexames ")
        mSQL.Append(" (")
        mSQL.Append("descricao")
        mSQL.Append(", ")
        mSQL.Append("abreviacao")
        mSQL.Append(", ")
        mSQL.Append("codsistemaorigem")
        mSQL.Append(", ")
        mSQL.Append("material")
        mSQL.Append(", ")
        mSQL.Append("metodologia")
        mSQL.Append(", ")
        mSQL.Append("tiporesultadoweb")
        mSQL.Append(", ")
        mSQL.Append("qtdparciais")
        mSQL.Append(", ")
        mSQL.Append("idsecao")
        mSQL.Append(", ")
        mSQL.Append("ativo")
        mSQL.Append(", ")
        mSQL.Append("idempresa")
        mSQL.Append(") ")
        mSQL.Append(" VALUES (")
        ' Each text value has backslashes doubled and single quotes removed before quoting, so
        ' "O'Neil" is stored as "ONeil".
        mSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("'" & Replace(Replace(mabreviacao, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("'" & Replace(Replace(mcodsistemaorigem, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("'" & Replace(Replace(mmaterial, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("'" & Replace(Replace(mmetodologia, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append(mtiporesultadoweb & "")
        mSQL.Append(", ")
        mSQL.Append(mqtdparciais & "")
        mSQL.Append(", ")
        mSQL.Append(midsecao & "")
        mSQL.Append(", ")
        ' The Boolean is appended in its string form, True or False, unquoted.
        mSQL.Append(mativo & "")
        mSQL.Append(", ")
        mSQL.Append(midempresa & "")
        mSQL.Append(");")
        Dim mBanco As New clsDados
        ' The insert and the last_insert_id() read run on the same clsDados instance before
        ' COMMIT, so the id read belongs to this insert.
        mBanco.ExecutarComando("START TRANSACTION;")
        mBanco.ExecutarComando(mSQL.ToString)
        Dim myDataSet As DataSet = mBanco.RetornarDataSet("Select last_insert_id()")
        mBanco.ExecutarComando("COMMIT;")

        ' Takes the single value of the last_insert_id() result as the new idexame.
        IdCod = CInt(myDataSet.Tables(0).Rows(0).Item(0))
        myDataSet = Nothing
        Return IdCod
    End Function
    ''' <summary>
    ''' Overwrites every saved column except idexame and idempresa on the row matching both the
    ''' current midexame and midempresa. If no row matches, nothing changes. Text values get the
    ''' same backslash and quote handling as in Gravar.
    ''' </summary>
    Public Sub Editar()
        Dim mSQL As New System.Text.StringBuilder

        mSQL.Append("Update jalnenexmonitor.tbexames ")
        mSQL.Append("set ")
        mSQL.Append("descricao=")
        mSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("abreviacao=")
        mSQL.Append("'" & Replace(Replace(mabreviacao, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("codsistemaorigem=")
        mSQL.Append("'" & Replace(Replace(mcodsistemaorigem, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("material=")
        mSQL.Append("'" & Replace(Replace(mmaterial, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("metodologia=")
        mSQL.Append("'" & Replace(Replace(mmetodologia, "\", "\\"), "'", "") & "'")
        mSQL.Append(", ")
        mSQL.Append("tiporesultadoweb=")
        mSQL.Append(mtiporesultadoweb & "")
        mSQL.Append(", ")
        mSQL.Append("qtdparciais=")
        mSQL.Append(mqtdparciais & "")
        mSQL.Append(", ")
        mSQL.Append("idsecao=")
        mSQL.Append(midsecao & "")
        mSQL.Append(", ")
        mSQL.Append("ativo=")
        ' Unlike Gravar, ativo here goes through formatoBoleano before being appended.
        mSQL.Append(formatoBoleano(mativo) & "")
        mSQL.Append(" where idexame = ")
        mSQL.Append(midexame & " and ")
        mSQL.Append(" idempresa = ")
        mSQL.Append(midempresa & ";")
        Dim mBanco As New clsDados
        mBanco.ExecutarComando(mSQL.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row identified by the current midexame and midempresa. With a fresh instance
    ''' both are 0, so only a row with those values would match.
    ''' </summary>
    Public Sub Excluir()
        Dim mSQL As New System.Text.StringBuilder

        mSQL.Append("Delete From jalnenexmonitor.tbexames ")
        mSQL.Append(" where idexame=")
        mSQL.Append(midexame & " and ")
        mSQL.Append(" idempresa = ")
        mSQL.Append(midempresa & ";")
        Dim mBanco As New clsDados
        mBanco.ExecutarComando(mSQL.ToString)
    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the three raw strings plus the company filter, and
    ''' returns the query result without touching the properties. Valor must carry its own quotes.
    ''' For example, Pesquisar("descricao", "like", "'%GLI%'", 3) builds "...where descricao like
    ''' '%GLI%' and Idempresa = 3".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pIdempresa As Integer) As DataSet
        Dim mSQL As New System.Text.StringBuilder
        mSQL.Append("Select * From jalnenexmonitor.tbexames ")
        mSQL.Append("where " & Campo & " ")
        mSQL.Append(Parametro & " ")
        mSQL.Append(Valor)
        ' The company filter is ANDed after Valor. A Valor containing OR would bind before it,
        ' following SQL operator precedence.
        mSQL.Append(" and Idempresa = " & pIdempresa & " ")
        Dim mDataSet As DataSet
        Dim mBanco As New clsDados
        mDataSet = mBanco.RetornarDataSet(mSQL.ToString)
        Return (mDataSet)
    End Function
    ''' <summary>
    ''' Same query as Pesquisar with a LIMIT of pLinhas rows appended. No ORDER BY is given, so
    ''' which rows come back is left to the database.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal pIdempresa As Integer) As DataSet
        Dim mSQL As New System.Text.StringBuilder
        mSQL.Append("Select * From jalnenexmonitor.tbexames ")
        mSQL.Append("where " & Campo & " ")
        mSQL.Append(Parametro & " ")
        mSQL.Append(Valor)
        mSQL.Append(" and Idempresa = " & pIdempresa & " ")
        ' The limit goes after the company filter, which is the order MySQL requires for WHERE and
        ' LIMIT.
        mSQL.Append(" limit " & pLinhas & " ")
        Dim mDataSet As DataSet
        Dim mBanco As New clsDados
        mDataSet = mBanco.RetornarDataSet(mSQL.ToString)
        Return (mDataSet)
    End Function

End Class
