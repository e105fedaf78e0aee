Imports Jalnenex.ConectDB
Imports Jalnenex.clsDados

''' <summary>
''' One instance mirrors one row of tbmateriais. Buscar and Buscar2 load the first matching row into
''' the private fields. Gravar inserts those fields and returns the new key, Editar and Excluir act
''' on the row named by idmaterial, and the Pesquisar functions return raw DataSets. The table name
''' has no schema prefix, so MySQL resolves it against the connection's current database.
''' </summary>
Public Class clnMateriais

    'objetos da classe
    Private midmaterial As Integer
    Private mdescricao As String
    ''' <summary>
    ''' The three code and description pairs are plain text like descricao, and Gravar and Editar
    ''' escape them the same way.
    ''' </summary>
    Private mcodigoalvaro As String
    Private mdescricaoalvaro As String
    Private mcodigodb As String
    Private mdescricaodb As String
    Private mcodigohpardini As String
    Private mdescricaohpardini As String
    ''' <summary>
    ''' idempresa is written unquoted, as a number, by both Gravar and Editar.
    ''' </summary>
    Private midempresa As Integer

    ''' <summary>
    ''' Rows found by the last Buscar or Buscar2, stored as a Double; when it is 0 the other fields
    ''' keep their previous values.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idmaterial As Integer
        Get
            Return Me.midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property

    Public Property descricao As String
        Get
            Return Me.mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property codigoalvaro As String
        Get
            Return Me.mcodigoalvaro
        End Get
        Set(ByVal value As String)
            mcodigoalvaro = value
        End Set
    End Property

    Public Property descricaoalvaro As String
        Get
            Return Me.mdescricaoalvaro
        End Get
        Set(ByVal value As String)
            mdescricaoalvaro = value
        End Set
    End Property

    Public Property codigodb As String
        Get
            Return Me.mcodigodb
        End Get
        Set(ByVal value As String)
            mcodigodb = value
        End Set
    End Property

    Public Property descricaodb As String
        Get
            Return Me.mdescricaodb
        End Get
        Set(ByVal value As String)
            mdescricaodb = value
        End Set
    End Property

    Public Property codigohpardini As String
        Get
            Return Me.mcodigohpardini
        End Get
        Set(ByVal value As String)
            mcodigohpardini = value
        End Set
    End Property

    Public Property descricaohpardini As String
        Get
            Return Me.mdescricaohpardini
        End Get
        Set(ByVal value As String)
            mdescricaohpardini = value
        End Set
    End Property

    Public Property idempresa As Integer
        Get
            Return Me.midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    Public Function BuscarCod() As Integer
        Dim sSQl As String
        Dim ds As DataSet
        Dim id As Integer
        Dim objDados As New clsDados
        ' The query returns the largest existing idmaterial, so callers get the current highest
        ' key, not the next one, and a result of 0 becomes 1.
        sSQl = "Select idmaterial From tbmateriais order by idmaterial desc limit 1"
        id = objDados.RetornarIdNumerico(sSQl)
        If id = 0 Then id = 1
        Return id
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sSQl As String
        Dim ds As DataSet
        Dim objDados As New clsDados
        ' GetType runs before anything else, so passing Nothing as ValorAProcurar fails before any
        ' query is sent.
        Dim t As System.Type = ValorAProcurar.GetType

        'verifica se vai como parâmetro (texto)
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            ' String and Char values are bound through @valor, so the driver handles their
            ' quoting; Campo is inserted as written and must be a valid column name.
            sSQl = "Select * From tbmateriais Where " & Campo & "=@valor"
        Else
            ' Numbers and other non-text values are placed in the SQL as text: Campo "idempresa"
            ' with 3 gives Where idempresa=3.
            sSQl = "Select * From tbmateriais Where " & Campo & "=" & ValorAProcurar & ""
        End If

        'carrega os dados
        ds = objDados.RetornarDataSet(sSQl, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        'se existirem linhas
        NumRegistros = ds.Tables(0).Rows.Count

        ' Only row 0 is copied into the fields, and a NULL column leaves its property unchanged.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idmaterial")) Then
                idmaterial = ds.Tables(0).Rows(0).Item("idmaterial")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigoalvaro")) Then
                codigoalvaro = ds.Tables(0).Rows(0).Item("codigoalvaro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaoalvaro")) Then
                descricaoalvaro = ds.Tables(0).Rows(0).Item("descricaoalvaro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigodb")) Then
                codigodb = ds.Tables(0).Rows(0).Item("codigodb")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaodb")) Then
                descricaodb = ds.Tables(0).Rows(0).Item("descricaodb")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigohpardini")) Then
                codigohpardini = ds.Tables(0).Rows(0).Item("codigohpardini")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaohpardini")) Then
                descricaohpardini = ds.Tables(0).Rows(0).Item("descricaohpardini")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                idempresa = ds.Tables(0).Rows(0).Item("idempresa")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Buscar2 works like Buscar but also requires idmaterial to equal pIdPk. pIdPk is pasted into
    ''' the SQL unquoted, so it must hold numeric text such as "15".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)
        Dim sSQl As String
        Dim ds As DataSet
        Dim objDados As New clsDados
        Dim t As System.Type = ValorAProcurar.GetType

        'verifica se vai como parâmetro (texto)
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            ' With Campo "descricao", a text value and pIdPk "15", the query is Where
            ' descricao=@valor and idmaterial = 15, which matches at most the row with that key.
            sSQl = "Select * From tbmateriais Where " & Campo & "=@valor and idmaterial = " & pIdPk & " "
        Else
            ' Non-text values are concatenated the same way as in Buscar, followed by the key
            ' condition.
            sSQl = "Select * From tbmateriais Where " & Campo & "=" & ValorAProcurar & "  and idmaterial = " & pIdPk & " "
        End If

        'carrega os dados
        ds = objDados.RetornarDataSet(sSQl, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        'se existirem linhas
        NumRegistros = ds.Tables(0).Rows.Count

        ' Row 0 is copied field by field, and NULL columns are skipped, as in Buscar.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idmaterial")) Then
                idmaterial = ds.Tables(0).Rows(0).Item("idmaterial")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigoalvaro")) Then
                codigoalvaro = ds.Tables(0).Rows(0).Item("codigoalvaro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaoalvaro")) Then
                descricaoalvaro = ds.Tables(0).Rows(0).Item("descricaoalvaro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigodb")) Then
                codigodb = ds.Tables(0).Rows(0).Item("codigodb")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaodb")) Then
                descricaodb = ds.Tables(0).Rows(0).Item("descricaodb")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codigohpardini")) Then
                codigohpardini = ds.Tables(0).Rows(0).Item("codigohpardini")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricaohpardini")) Then
                descricaohpardini = ds.Tables(0).Rows(0).Item("descricaohpardini")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idempresa")) Then
                idempresa = ds.Tables(0).Rows(0).Item("idempresa")
            End If
        End If
    End Sub

    Public Function Gravar() As Integer
        Dim sSQl As New Text.StringBuilder

        ' idmaterial is not in the column list, so the database assigns it, and the key is read
        ' back after the insert.
        sSQl.Append("insert into tbmateriais ")
        sSQl.Append(" (")
        sSQl.Append("descricao")
        sSQl.Append(", ")
        sSQl.Append("codigoalvaro")
        sSQl.Append(", ")
        sSQl.Append("descricaoalvaro")
        sSQl.Append(", ")
        sSQl.Append("codigodb")
        sSQl.Append(", ")
        sSQl.Append("descricaodb")
        sSQl.Append(", ")
        sSQl.Append("codigohpardini")
        sSQl.Append(", ")
        sSQl.Append("descricaohpardini")
        sSQl.Append(", ")
        sSQl.Append("idempresa")
        sSQl.Append(") ")
        sSQl.Append(" VALUES (")

        ' Each text field has its backslashes doubled and its single quotes deleted, then goes
        ' inside single quotes: a descricao of "Tubo 5'" becomes 'Tubo 5'.
        sSQl.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mcodigoalvaro, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mdescricaoalvaro, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mcodigodb, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mdescricaodb, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mcodigohpardini, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mdescricaohpardini, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        ' idempresa is appended as a bare number; an unset value goes in as 0.
        sSQl.Append(midempresa & "")

        sSQl.Append(");")

        Dim objDados As New clsDados
        ' The insert must run before the key is read, because last_insert_id only reports a key
        ' after an insert.
        objDados.ExecutarComando(sSQl.ToString)

        Dim ds As DataSet
        ' In MySQL, last_insert_id reports the key generated on the connection that runs it. The
        ' value matches this insert only when clsDados runs both statements on the same
        ' connection.
        ds = objDados.RetornarDataSet("Select last_insert_id()")
        ' The value in the first column of the single result row is converted implicitly to
        ' Integer and returned as the new idmaterial.
        Dim CodigoInserido As Integer = ds.Tables(0).Rows(0).Item(0)
        ds = Nothing

        Return CodigoInserido
    End Function

    Public Sub Editar()
        Dim sSQl As New Text.StringBuilder

        sSQl.Append("Update tbmateriais ")
        sSQl.Append("set ")

        ' Every column is written again, each text field escaped as in Gravar, so properties the
        ' caller left untouched overwrite the stored row with the object's current values.
        sSQl.Append("descricao=")
        sSQl.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("codigoalvaro=")
        sSQl.Append("'" & Replace(Replace(mcodigoalvaro, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("descricaoalvaro=")
        sSQl.Append("'" & Replace(Replace(mdescricaoalvaro, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("codigodb=")
        sSQl.Append("'" & Replace(Replace(mcodigodb, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("descricaodb=")
        sSQl.Append("'" & Replace(Replace(mdescricaodb, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("codigohpardini=")
        sSQl.Append("'" & Replace(Replace(mcodigohpardini, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        sSQl.Append("descricaohpardini=")
        sSQl.Append("'" & Replace(Replace(mdescricaohpardini, "\", "\\"), "'", "") & "'")

        sSQl.Append(", ")
        ' idempresa is written unquoted, as in Gravar.
        sSQl.Append("idempresa=")
        sSQl.Append(midempresa & "")

        ' The target row is chosen by idmaterial, which must already be set, for instance by
        ' Buscar or from Gravar's return value; an id with no row leaves the table unchanged.
        sSQl.Append(" where idmaterial=")
        sSQl.Append(idmaterial & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sSQl.ToString)
    End Sub

    Public Sub Excluir()
        Dim sSQl As New Text.StringBuilder

        sSQl.Append("Delete From tbmateriais ")
        ' The delete is keyed only on idmaterial, and the other fields are ignored.
        sSQl.Append(" where idmaterial=")
        sSQl.Append(idmaterial & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sSQl.ToString)
    End Sub

    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSQl As New Text.StringBuilder
        Dim ds As DataSet

        ' Every column of tbmateriais is returned with its own name, unlike the aliased result
        ' from the log search.
        sSQl.Append("Select * From tbmateriais ")
        ' The where clause is built from Campo, Parametro and Valor joined by spaces, with no
        ' quoting added: descricao, like, '%luva%' gives where descricao like '%luva%'.
        sSQl.Append("where " & Campo & " ")
        sSQl.Append(Parametro & " ")
        sSQl.Append(Valor)

        Dim tudo As String
        tudo = sSQl.ToString

        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sSQl.ToString)

        Return ds

    End Function

    Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet
        Dim sSQl As New Text.StringBuilder
        Dim ds As DataSet

        sSQl.Append("Select * From tbmateriais ")
        sSQl.Append("where " & Campo & " ")
        sSQl.Append(Parametro & " ")
        sSQl.Append(Valor)

        ' The row cap follows the caller's condition: pLinhas 50 appends limit 50, and the order
        ' of the returned rows is left to the database.
        sSQl.Append(" limit " & pLinhas & " ")

        Dim tudo As String
        tudo = sSQl.ToString

        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sSQl.ToString)

        Return ds

    End Function

    Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSQl As New Text.StringBuilder
        Dim ds As DataSet

        sSQl.Append("Select * From tbmateriais ")
        sSQl.Append("where " & Campo & " ")
        sSQl.Append(Parametro & " ")
        sSQl.Append(Valor)
        ' Matches are sorted by descricao, and the statement ends with a semicolon, so Valor must
        ' not add its own ordering.
        sSQl.Append(" order by descricao; ")

        Dim tudo As String
        tudo = sSQl.ToString

        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sSQl.ToString)

        Return ds

    End Function

End Class
