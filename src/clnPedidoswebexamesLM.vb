''' <summary>
''' Maps rows of the jalnenexmonitor.tbpedidoswebexames table to and from one in-memory object whose
''' properties mirror the table's columns. Buscar and Buscar2 run a SELECT and copy the first
''' matching row into those properties, setting NumRegistros to the match count. Gravar and Editar
''' build INSERT and UPDATE text from the same properties, and Excluir deletes by idpedidowebexame.
''' Each method creates its own clsDados instance, so the object holds no connection between calls.
''' Gravar returns the new id without storing it, so a caller must assign idpedidowebexame before
''' Editar or Excluir can target that row.
''' </summary>
Public Class clnPedidoswebexamesLM

    ''' <summary>
    ''' Primary key. Editar and Excluir select the row by this value alone, while Gravar leaves it
    ''' out of the INSERT so the database supplies it.
    ''' </summary>
    Private midpedidowebexame As Integer
    Public Property idpedidowebexame() As Integer
        Get
            Return Me.midpedidowebexame
        End Get
        Set(ByVal Value As Integer)
            midpedidowebexame = Value
        End Set
    End Property

    Private midpedidoweb As Integer
    Public Property idpedidoweb() As Integer
        Get
            Return Me.midpedidoweb
        End Get
        Set(ByVal Value As Integer)
            midpedidoweb = Value
        End Set
    End Property

    Private midexame As Integer
    Public Property idexame() As Integer
        Get
            Return Me.midexame
        End Get
        Set(ByVal Value As Integer)
            midexame = Value
        End Set
    End Property

    Private midmaterial As Integer
    Public Property idmaterial() As Integer
        Get
            Return Me.midmaterial
        End Get
        Set(ByVal Value As Integer)
            midmaterial = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by Buscar only when the column text passes IsDate; otherwise it keeps its prior value,
    ''' which is #1/1/0001# on a fresh object.
    ''' </summary>
    Private mdatacoleta As Date
    Public Property datacoleta() As Date
        Get
            Return Me.mdatacoleta
        End Get
        Set(ByVal Value As Date)
            mdatacoleta = Value
        End Set
    End Property

    Private mhorariocoleta As String
    Public Property horariocoleta() As String
        Get
            Return Me.mhorariocoleta
        End Get
        Set(ByVal Value As String)
            mhorariocoleta = Value
        End Set
    End Property

    Private mresponsavelcoleta As String
    Public Property responsavelcoleta() As String
        Get
            Return Me.mresponsavelcoleta
        End Get
        Set(ByVal Value As String)
            mresponsavelcoleta = Value
        End Set
    End Property

    Private mareacoleta As String
    Public Property areacoleta() As String
        Get
            Return Me.mareacoleta
        End Get
        Set(ByVal Value As String)
            mareacoleta = Value
        End Set
    End Property

    Private mmaterialpendente As Boolean
    Public Property materialpendente() As Boolean
        Get
            Return Me.mmaterialpendente
        End Get
        Set(ByVal Value As Boolean)
            mmaterialpendente = Value
        End Set
    End Property

    Private mpriorizar As Boolean
    Public Property priorizar() As Boolean
        Get
            Return Me.mpriorizar
        End Get
        Set(ByVal Value As Boolean)
            mpriorizar = Value
        End Set
    End Property

    Private midempresa As Integer
    Public Property idempresa() As Integer
        Get
            Return Me.midempresa
        End Get
        Set(ByVal Value As Integer)
            midempresa = Value
        End Set
    End Property

    Private mdataprevistaentreda As Date
    Public Property dataprevistaentreda() As Date
        Get
            Return Me.mdataprevistaentreda
        End Get
        Set(ByVal Value As Date)
            mdataprevistaentreda = Value
        End Set
    End Property

    ''' <summary>
    ''' Count of rows matched by the last Buscar or Buscar2 call. A value of 0 means that call left
    ''' every other property unchanged.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the highest idpedidowebexame currently in the table by sorting descending with limit
    ''' 1. It returns that existing id, not the next one: a table whose top id is 57 yields 57.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Comando = "Select idpedidowebexame From jalnenexmonitor.tbpedidoswebexames order by idpedidowebexame desc limit 1"
        Dim Id As Integer
        Dim Dados As New clsDados
        Id = Dados.RetornarIdNumerico(Comando)
        ' A lookup result of 0 is reported as 1, so callers never receive 0 from this method.
        If Id = 0 Then Id = 1
        Return Id
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into this object. Campo is inserted
    ''' into the SQL as a raw column name. Rows beyond the first are counted in NumRegistros but
    ''' otherwise ignored.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Tipo As Type = ValorAProcurar.GetType
        Dim Comando As String
        ' String and Char values are sent through the @valor parameter. Any other type is
        ' converted to text and written straight into the SQL. For example, 12 gives "...Where
        ' idexame=12".
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Comando = "Select * From jalnenexmonitor.tbpedidoswebexames Where " & Campo & "=@valor"
        Else
            Comando = "Select * From jalnenexmonitor.tbpedidoswebexames Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim dt As DataSet
        Dim Dados As New clsDados
        ' The @valor parameter is attached in both branches, even when the command text does not
        ' reference it.
        dt = Dados.RetornarDataSet(Comando, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A null column therefore leaves
            ' whatever value the property already held, including values from an earlier Buscar on
            ' the same instance.
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idpedidowebexame")) Then idpedidowebexame = dt.Tables(0).Rows(0).Item("idpedidowebexame")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idpedidoweb")) Then idpedidoweb = dt.Tables(0).Rows(0).Item("idpedidoweb")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idexame")) Then idexame = dt.Tables(0).Rows(0).Item("idexame")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idmaterial")) Then idmaterial = dt.Tables(0).Rows(0).Item("idmaterial")
            ' The date is turned into text, tested with IsDate, and then assigned as text, relying
            ' on implicit conversion back to Date. Unparseable text leaves the property unchanged.
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("datacoleta")) Then If IsDate(dt.Tables(0).Rows(0).Item("datacoleta").ToString()) Then datacoleta = dt.Tables(0).Rows(0).Item("datacoleta").ToString()
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("horariocoleta")) Then horariocoleta = dt.Tables(0).Rows(0).Item("horariocoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("responsavelcoleta")) Then responsavelcoleta = dt.Tables(0).Rows(0).Item("responsavelcoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("areacoleta")) Then areacoleta = dt.Tables(0).Rows(0).Item("areacoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("materialpendente")) Then materialpendente = dt.Tables(0).Rows(0).Item("materialpendente")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("priorizar")) Then priorizar = dt.Tables(0).Rows(0).Item("priorizar")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idempresa")) Then idempresa = dt.Tables(0).Rows(0).Item("idempresa")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("dataprevistaentreda")) Then If IsDate(dt.Tables(0).Rows(0).Item("dataprevistaentreda").ToString()) Then dataprevistaentreda = dt.Tables(0).Rows(0).Item("dataprevistaentreda").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same as Buscar, but also requires idpedidowebexame to equal pIdPk, which is passed as a
    ''' string parameter. At most one row can match if that column is unique.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim Tipo As Type = ValorAProcurar.GetType
        Dim Comando As String
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Comando = "Select * From jalnenexmonitor.tbpedidoswebexames Where " & Campo & "=@valor and idpedidowebexame = @pk "
        Else
            ' Non-string values are concatenated into the text exactly as in Buscar, while the key
            ' check still uses the @pk parameter.
            Comando = "Select * From jalnenexmonitor.tbpedidoswebexames Where " & Campo & "=" & ValorAProcurar & "  and idpedidowebexame = @pk "
        End If
        Dim dt As DataSet
        Dim Dados As New clsDados
        dt = Dados.RetornarDataSet(Comando, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString), New MySql.Data.MySqlClient.MySqlParameter("@pk", pIdPk))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idpedidowebexame")) Then idpedidowebexame = dt.Tables(0).Rows(0).Item("idpedidowebexame")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idpedidoweb")) Then idpedidoweb = dt.Tables(0).Rows(0).Item("idpedidoweb")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idexame")) Then idexame = dt.Tables(0).Rows(0).Item("idexame")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idmaterial")) Then idmaterial = dt.Tables(0).Rows(0).Item("idmaterial")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("datacoleta")) Then If IsDate(dt.Tables(0).Rows(0).Item("datacoleta").ToString()) Then datacoleta = dt.Tables(0).Rows(0).Item("datacoleta").ToString()
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("horariocoleta")) Then horariocoleta = dt.Tables(0).Rows(0).Item("horariocoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("responsavelcoleta")) Then responsavelcoleta = dt.Tables(0).Rows(0).Item("responsavelcoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("areacoleta")) Then areacoleta = dt.Tables(0).Rows(0).Item("areacoleta")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("materialpendente")) Then materialpendente = dt.Tables(0).Rows(0).Item("materialpendente")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("priorizar")) Then priorizar = dt.Tables(0).Rows(0).Item("priorizar")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idempresa")) Then idempresa = dt.Tables(0).Rows(0).Item("idempresa")
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("dataprevistaentreda")) Then If IsDate(dt.Tables(0).Rows(0).Item("dataprevistaentreda").ToString()) Then dataprevistaentreda = dt.Tables(0).Rows(0).Item("dataprevistaentreda").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current property values and returns the generated
    ''' idpedidowebexame. The returned id is not written back into midpedidowebexame.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into jalnenexmonitor.tbpedidoswebexames ")
        SQL.Append(" (")
        SQL.Append("idpedidoweb")
        SQL.Append(", ")
        SQL.Append("idexame")
        SQL.Append(", ")
        SQL.Append("idmaterial")
        SQL.Append(", ")
        SQL.Append("datacoleta")
        SQL.Append(", ")
        SQL.Append("horariocoleta")
        SQL.Append(", ")
        SQL.Append("responsavelcoleta")
        SQL.Append(", ")
        SQL.Append("areacoleta")
        SQL.Append(", ")
        SQL.Append("materialpendente")
        SQL.Append(", ")
        SQL.Append("priorizar")
        SQL.Append(", ")
        SQL.Append("idempresa")
        SQL.Append(", ")
        SQL.Append("dataprevistaentreda")
        SQL.Append(") ")

        SQL.Append(" VALUES (")
        ' Integer fields are written as bare numbers. Unset fields go in as 0 rather than NULL.
        SQL.Append("" & midpedidoweb & "")
        SQL.Append(", ")
        SQL.Append("" & midexame & "")
        SQL.Append(", ")
        SQL.Append("" & midmaterial & "")
        SQL.Append(", ")
        ' FormatoDataSql output is appended with no added quotes, so whatever delimiters the date
        ' needs must come from that function.
        SQL.Append("" & FormatoDataSql(mdatacoleta) & "")
        SQL.Append(", ")
        ' Backslashes are doubled and single quotes are removed, not escaped, before wrapping in
        ' quotes. For example, d'água becomes 'dágua' in the stored value.
        SQL.Append("'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mresponsavelcoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mareacoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' Booleans concatenate as True or False, which MySQL reads as the literals 1 and 0.
        SQL.Append("" & mmaterialpendente & "")
        SQL.Append(", ")
        SQL.Append("" & mpriorizar & "")
        SQL.Append(", ")
        SQL.Append("" & midempresa & "")
        SQL.Append(", ")
        SQL.Append("" & FormatoDataSql(mdataprevistaentreda) & "")
        SQL.Append(");")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
        ' The new id is read by a second query through the same clsDados instance, immediately
        ' after the insert. The code takes the first column of the first row.
        Dim dt As DataSet = Dados.RetornarDataSet("Select last_insert_id()")
        Dim _lastid As Integer = dt.Tables(0).Rows(0).Item(0)
        dt = Nothing

        Return _lastid
    End Function

    ''' <summary>
    ''' Overwrites every column except the key with the current property values. Fields that were
    ''' never loaded or set are written with their defaults (0, #1/1/0001#, or an empty text value),
    ''' not preserved.
    ''' </summary>
    Public Sub Editar()
        Dim SQL As New System.Text.StringBuilder

        SQL.Append("Update jalnenexmonitor.tbpedidoswebexames ")
        SQL.Append("set ")

        SQL.Append("idpedidoweb=" & midpedidoweb & "")
        SQL.Append(", ")
        SQL.Append("idexame=" & midexame & "")
        SQL.Append(", ")
        SQL.Append("idmaterial=" & midmaterial & "")
        SQL.Append(", ")
        SQL.Append("datacoleta=" & FormatoDataSql(mdatacoleta) & "")
        SQL.Append(", ")
        SQL.Append("horariocoleta=" & "'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("responsavelcoleta=" & "'" & Replace(Replace(mresponsavelcoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("areacoleta=" & "'" & Replace(Replace(mareacoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("materialpendente=" & mmaterialpendente & "")
        SQL.Append(", ")
        SQL.Append("priorizar=" & mpriorizar & "")
        SQL.Append(", ")
        SQL.Append("idempresa=" & midempresa & "")
        SQL.Append(", ")
        SQL.Append("dataprevistaentreda=" & FormatoDataSql(mdataprevistaentreda) & "")

        ' The row is chosen only by midpedidowebexame. It must already hold the target id, for
        ' example from Buscar or from the value Gravar returned.
        SQL.Append(" where idpedidowebexame=" & midpedidowebexame & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the single row whose idpedidowebexame equals the current midpedidowebexame; no other
    ''' property is consulted.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Delete From jalnenexmonitor.tbpedidoswebexames ")
        SQL.Append(" where idpedidowebexame=" & midpedidowebexame & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns matching rows joined with exam and material descriptions and their codsistemaorigem
    ''' values, rather than filling this object. Campo, Parametro and Valor are joined with spaces
    ''' as raw SQL. For example, ("pwe.idpedidoweb", "=", "12") gives "WHERE pwe.idpedidoweb = 12".
    ''' Text values must carry their own quotes.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, Optional tipo As String = "") As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.AppendLine("SELECT ")
        SQL.AppendLine("    pwe.*, ")
        SQL.AppendLine("    e.descricao AS nomeexame, e.codsistemaorigem AS codsistemaorigemexame, ")
        SQL.AppendLine("    m.descricao AS nomematerial, m.codsistemaorigem AS codsistemaorigemmaterial ")
        SQL.AppendLine("FROM jalnenexmonitor.tbpedidoswebexames pwe ")
        ' These are inner joins, so a row whose idexame or idmaterial has no match in tbexames or
        ' tbmateriais is dropped from the result. The joined tables are not schema-qualified and
        ' resolve in the connection's default schema.
        SQL.AppendLine("INNER JOIN tbexames e ON pwe.idexame = e.idexame ")
        SQL.AppendLine("INNER JOIN tbmateriais m ON pwe.idmaterial = m.idmaterial ")
        ' Column names shared by the joined tables, such as idexame, should be prefixed with pwe.,
        ' e. or m. in Campo so MySQL can resolve them.
        SQL.AppendLine("WHERE " & Campo & " " & Parametro & " " & Valor)
        Dim Comando = SQL.ToString
        Dim dt As DataSet
        Dim Dados As New clsDados
        dt = Dados.RetornarDataSet(Comando)
        Return dt
    End Function

    ''' <summary>
    ''' Builds a plain filtered SELECT on the table without joins and caps the result at pLinhas
    ''' rows. Campo, Parametro and Valor go into the SQL unchanged, exactly as in Pesquisar.
    ''' </summary>
    Public Function PesquisarLinhas(Campo As String, Parametro As String, Valor As String, tipo As String, pLinhas As Integer) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From jalnenexmonitor.tbpedidoswebexames ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        ' No ORDER BY precedes the limit, so the particular rows returned are whatever order MySQL
        ' produces. For example, pLinhas 50 appends " limit 50 ".
        SQL.Append(" limit " & pLinhas & " ")
        Dim Comando As String
        Comando = SQL.ToString
        Dim dt As DataSet
        Dim Dados As New clsDados
        dt = Dados.RetornarDataSet(Comando)
        Return dt
    End Function

End Class
