Imports MySql.Data.MySqlClient
''' <summary>
''' Keeps one row of tbmunicipio, keyed by the municipal code codmunibge, in the schema named by
''' vNomeEsquemaWeb. The lookup methods fill the fields from the first row found. Editar and Excluir
''' then use codmunibge to find the row to change.
''' </summary>
Public Class clnMunicipioWeb
    Private mcodmunibge As Integer
    Private mdescricao As String
    Private mcoduf As String
    Private mnomeuf As String
    Private msiglauf As String
    ''' <summary>
    ''' Set by every lookup to the number of rows matched, and left unchanged when buscarMunicipio
    ''' returns early.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(value As Integer)
            mcodmunibge = value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(value As String)
            mdescricao = value
        End Set
    End Property
    Public Property coduf() As String
        Get
            Return mcoduf
        End Get
        Set(value As String)
            mcoduf = value
        End Set
    End Property
    Public Property nomeuf() As String
        Get
            Return mnomeuf
        End Get
        Set(value As String)
            mnomeuf = value
        End Set
    End Property
    Public Property siglauf() As String
        Get
            Return msiglauf
        End Get
        Set(value As String)
            msiglauf = value
        End Set
    End Property



    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other queries, this one names no schema, so it runs against the connection's
    ''' default schema. It returns the largest codmunibge, for example 3106200 if that is the
    ''' highest code, and turns 0 into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String
        Dim vRetorno As Integer
        vSQL = "select codmunibge from tbmunicipio order by codmunibge desc limit 1"
        Dim data As clsDados
        data = New clsDados
        vRetorno = data.RetornarIdNumerico(vSQL)

        If vRetorno = 0 Then
            vRetorno = 1
        End If
        Return vRetorno
    End Function

    Public Sub buscarMunicipio(ByVal pcampo As String, ByVal pvalor As String, ByVal psiglauf As String)

        'esta função foi criada por causa de um cliente que tem XX em todos os municipios diferente de MG
        'então quem passar parametro sem a psiglaff tem que passar a sigla do estado normalmente
        If psiglauf = "" Then
            ' Returning early here leaves every field and NumRegistros exactly as they were.
            Exit Sub
        End If

        Dim vSQL As String

        vSQL = "select * from " & vNomeEsquemaWeb & ".tbmunicipio where " & pcampo & "=@valor AND siglauf = @uf"
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        ' Both the searched value and the state abbreviation are sent as parameters, so no quoting
        ' is done here.
        dt = data.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", pvalor), New MySql.Data.MySqlClient.MySqlParameter("@uf", psiglauf))
        NumRegistros = dt.Tables(0).Rows.Count
        If dt.Tables(0).Rows.Count > 0 Then
            ' Columns are read by position, so this depends on the table's column order being
            ' codmunibge, descricao, coduf, nomeuf, siglauf. There is no DBNull check, so all five
            ' columns must hold values.
            Me.codmunibge = dt.Tables(0).Rows(0).Item(0)
            Me.descricao = dt.Tables(0).Rows(0).Item(1)
            Me.coduf = dt.Tables(0).Rows(0).Item(2)
            Me.nomeuf = dt.Tables(0).Rows(0).Item(3)
            Me.siglauf = dt.Tables(0).Rows(0).Item(4)

        End If
    End Sub
    ''' <summary>
    ''' pCodUf can be either a numeric state code or a state abbreviation. A non-numeric value is
    ''' first turned into its coduf, and the lookup then filters on that code.
    ''' </summary>
    Public Sub BuscarMun(ByVal Campo As String, ByVal ValorAProcurar As Object, pCodUf As String)
        Dim vSQL As String
        Dim vTipo As System.Type
        vTipo = ValorAProcurar.GetType

        Dim dt As DataSet
        Dim data As clsDados
        data = New clsDados

        ' An abbreviation such as MG is replaced by the coduf of the first municipality with that
        ' siglauf. If no row has it, pCodUf stays MG and the next query compares coduf with MG
        ' itself.
        If Not IsNumeric(pCodUf) Then
            vSQL = "select coduf from " & vNomeEsquemaWeb & ".tbmunicipio where siglauf='" & pCodUf & "' limit 1"
            dt = data.RetornarDataSet(vSQL)
            If dt.Tables(0).Rows.Count > 0 Then
                pCodUf = dt.Tables(0).Rows(0)("coduf")
            End If
            dt = Nothing
        End If

        ' The same type test as Buscar decides whether the value is bound through @valor or
        ' written into the SQL as text. The state code is always quoted.
        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbmunicipio Where " + Campo + "=@valor and coduf = '" & pCodUf & "'"
        Else
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbmunicipio Where " + Campo + "=" & ValorAProcurar & " and coduf = '" & pCodUf & "'"
        End If
        dt = data.RetornarDataSet(vSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            If Not IsDBNull(dt.Tables(0).Rows(0).Item("codmunibge")) Then
                Me.codmunibge = dt.Tables(0).Rows(0).Item("codmunibge")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = dt.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("coduf")) Then
                Me.coduf = dt.Tables(0).Rows(0).Item("coduf")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("nomeuf")) Then
                Me.nomeuf = dt.Tables(0).Rows(0).Item("nomeuf")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("siglauf")) Then
                Me.siglauf = dt.Tables(0).Rows(0).Item("siglauf")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches the whole table with no state filter and copies only the first match. Columns that
    ''' are NULL leave their fields unchanged.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vSQL As String
        Dim vTipo As System.Type
        vTipo = ValorAProcurar.GetType
        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbmunicipio Where " + Campo + "=@valor"
        Else
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbmunicipio Where " + Campo + "=" & ValorAProcurar & ""
        End If

        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(vSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            If Not IsDBNull(dt.Tables(0).Rows(0).Item("codmunibge")) Then
                Me.codmunibge = dt.Tables(0).Rows(0).Item("codmunibge")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = dt.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("coduf")) Then
                Me.coduf = dt.Tables(0).Rows(0).Item("coduf")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("nomeuf")) Then
                Me.nomeuf = dt.Tables(0).Rows(0).Item("nomeuf")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("siglauf")) Then
                Me.siglauf = dt.Tables(0).Rows(0).Item("siglauf")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses any one municipality of the state to find its code. Only coduf is copied, and pUF is
    ''' placed inside quotes as its text.
    ''' </summary>
    Public Sub BuscarCodUF(ByVal pUF As Object)
        Dim vSQL As String
        vSQL = "Select * From " & vNomeEsquemaWeb & ".tbmunicipio Where siglauf = '" & pUF & "' limit 1; "
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(vSQL)
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("coduf")) Then
                Me.coduf = dt.Tables(0).Rows(0).Item("coduf")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The municipal code is written from mcodmunibge rather than generated by the database, and
    ''' nothing is returned.
    ''' </summary>
    Public Sub Gravar()

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("insert into " & vNomeEsquemaWeb & ".tbmunicipio ")
        SQL.Append(" (")
        SQL.Append("codmunibge")
        SQL.Append(", ")
        SQL.Append("descricao")
        SQL.Append(", ")
        SQL.Append("coduf")
        SQL.Append(", ")
        SQL.Append("nomeuf")
        SQL.Append(", ")
        SQL.Append("siglauf")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append(mcodmunibge & "")
        SQL.Append(", ")
        ' Each text value is quoted, with backslashes doubled and single quotes removed, so Pau
        ' D'Arco becomes Pau DArco.
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcoduf, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnomeuf, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(msiglauf, "\", "\\"), "'", "") & "'")
        SQL.Append(");")

        Dim data As clsDados
        data = New clsDados
        data.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites the four text columns from the fields. codmunibge itself is never changed here,
    ''' because it only selects the row.
    ''' </summary>
    Public Sub Editar()

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Update " & vNomeEsquemaWeb & ".tbmunicipio ")
        SQL.Append("set ")
        SQL.Append("descricao=")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("coduf=")
        SQL.Append("'" & Replace(Replace(mcoduf, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("nomeuf=")
        SQL.Append("'" & Replace(Replace(mnomeuf, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("siglauf=")
        SQL.Append("'" & Replace(Replace(msiglauf, "\", "\\"), "'", "") & "'")

        SQL.Append(" where codmunibge=")
        SQL.Append(mcodmunibge & ";")

        Dim data As clsDados
        data = New clsDados
        data.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Deletes only the row whose codmunibge matches the field.
    ''' </summary>
    Public Sub Excluir()

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Delete From " & vNomeEsquemaWeb & ".tbmunicipio ")

        SQL.Append(" where codmunibge=")
        SQL.Append(mcodmunibge & ";")

        Dim data As clsDados
        data = New clsDados
        data.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Builds the condition from the three strings exactly as they are given, so a text Valor needs
    ''' its own quotes.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbmunicipio ")
        SQL.Append("where " + Campo + " ")
        SQL.Append(Parametro + " ")
        SQL.Append(Valor)
        Dim vSQL As String = SQL.ToString
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(SQL.ToString)
        Return dt
    End Function

    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbmunicipio ")
        SQL.Append("where " + Campo + " ")
        SQL.Append(Parametro + " ")
        SQL.Append(Valor)
        ' Orders the rows by state abbreviation and then by municipality name, so all of one
        ' state's municipalities come out together in alphabetical order.
        SQL.Append(" order by siglauf, descricao; ")
        Dim vSQL As String = SQL.ToString
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(SQL.ToString)
        Return dt
    End Function

End Class
