''' <summary>
''' Holds one municipality row from tbmunicipio and moves it between the database and its fields,
''' using clsDados for every query. The lookup methods (buscarMunicipio, BuscarMun, Buscar,
''' BuscarCodUF) run a select and store the row count in NumRegistros, and copy the first row into
''' the fields only when at least one row comes back. On zero rows the fields keep whatever they
''' held before, so callers must check NumRegistros rather than the fields. Gravar, Editar and
''' Excluir build SQL text from the fields and send it through ExecutarComando, and Editar and
''' Excluir target the row whose idmunicipio equals midmunicipio. Pesquisar and
''' PesquisarImpressaoTabela return the DataSet itself instead of filling fields.
''' </summary>
Public Class clnMunicipio
#Region "Atributos"

    Private mcodmunibge As Integer
    Private midmunicipio As Integer
    Private mdescricao As String
    Private mcoduf As String
    Private mnomeuf As String
    Private msiglauf As String
    ''' <summary>
    ''' Row count of the most recent lookup; it is reset by each lookup except buscarMunicipio with
    ''' an empty sigla.
    ''' </summary>
    Dim mNumRegistros As Double

#End Region
#Region "Propriedades"
    Public Property idmunicipio() As Integer
        Get
            Return midmunicipio
        End Get
        Set(ByVal value As Integer)
            midmunicipio = value
        End Set
    End Property
    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property
    Public Property coduf() As String
        Get
            Return mcoduf
        End Get
        Set(ByVal value As String)
            mcoduf = value
        End Set
    End Property
    Public Property nomeuf() As String
        Get
            Return mnomeuf
        End Get
        Set(ByVal value As String)
            mnomeuf = value
        End Set
    End Property
    Public Property siglauf() As String
        Get
            Return msiglauf
        End Get
        Set(ByVal value As String)
            msiglauf = value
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
#End Region
#Region "Funções"
    ''' <summary>
    ''' Reads the largest idmunicipio through a descending order with limit 1 and returns it
    ''' unchanged, not incremented; for ids 3, 7 and 12 it returns 12. A result of 0 from
    ''' RetornarIdNumerico is turned into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSQL As String
        Dim rtn As Integer
        xSQL = "select idmunicipio from tbmunicipio order by idmunicipio desc limit 1"
        Dim voClassesDados As New clsDados
        rtn = voClassesDados.RetornarIdNumerico(xSQL)
        If rtn = 0 Then
            rtn = 1
        End If
        Return rtn
    End Function

    Public Sub buscarMunicipio(ByVal pcampo As String, ByVal pvalor As String, psiglauf As String)
        ' An empty sigla returns at once, leaving NumRegistros and all fields as they were.
        If psiglauf = "" Then
            Exit Sub
        End If
        Dim sSQL As String
        Dim dsRetorno As DataSet
        ' pcampo is placed in the text as the column name, while the value and the sigla travel as
        ' the @valor and @uf parameters.
        sSQL = "select * from jalnenex.tbmunicipio where " & pcampo & "=@valor AND siglauf = @uf"
        Dim voClassesDados As New clsDados
        dsRetorno = voClassesDados.RetornarDataSet(sSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", pvalor), New MySql.Data.MySqlClient.MySqlParameter("@uf", psiglauf))
        NumRegistros = dsRetorno.Tables(0).Rows.Count
        If dsRetorno.Tables(0).Rows.Count > 0 Then
            ' Columns are read by position, so this relies on select * returning idmunicipio,
            ' codmunibge, descricao, coduf, nomeuf, siglauf in that order. There is no DBNull
            ' check here, so a NULL in any of them makes the conversion throw.
            idmunicipio = dsRetorno.Tables(0).Rows(0).Item(0)
            codmunibge = dsRetorno.Tables(0).Rows(0).Item(1)
            descricao = dsRetorno.Tables(0).Rows(0).Item(2)
            coduf = dsRetorno.Tables(0).Rows(0).Item(3)
            nomeuf = dsRetorno.Tables(0).Rows(0).Item(4)
            siglauf = dsRetorno.Tables(0).Rows(0).Item(5)
        End If
    End Sub

    ''' <summary>
    ''' pCodUf may be either a numeric UF code or a sigla. A sigla is first resolved to the coduf of
    ''' the first row carrying it. If no row carries it, the sigla text itself is compared against
    ''' coduf.
    ''' </summary>
    Public Sub BuscarMun(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pCodUf As String)
        Dim xSQL As String
        Dim t As Type
        Dim ds As DataSet
        ' A Nothing ValorAProcurar throws here, before any query runs.
        t = ValorAProcurar.GetType
        Dim voClassesDados As New clsDados
        If Not IsNumeric(pCodUf) Then
            xSQL = "select coduf from jalnenex.tbmunicipio where siglauf='" & pCodUf & "' limit 1"
            ds = voClassesDados.RetornarDataSet(xSQL)
            If ds.Tables(0).Rows.Count > 0 Then
                pCodUf = ds.Tables(0).Rows(0).Item("coduf")
            End If
            ds = Nothing
        End If
        ' String and Char values go through the @valor parameter. Any other type is concatenated
        ' as its text, so 42 gives "codmunibge=42". The parameter is still passed in both
        ' branches, although the second text has no @valor placeholder.
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            xSQL = "Select * From jalnenex.tbmunicipio " & _
                    "Where " & Campo & "=@valor and coduf = '" & pCodUf & "'"
        Else
            xSQL = "Select * From jalnenex.tbmunicipio " & _
                    "Where " & Campo & "=" & ValorAProcurar & " and coduf = '" & pCodUf & "'"
        End If

        ds = voClassesDados.RetornarDataSet(xSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count

        ' Each column is copied only when it is not DBNull, so a NULL column leaves the matching
        ' field at its earlier value.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idmunicipio")) Then
                idmunicipio = ds.Tables(0).Rows(0).Item("idmunicipio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codmunibge")) Then
                codmunibge = ds.Tables(0).Rows(0).Item("codmunibge")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("coduf")) Then
                coduf = ds.Tables(0).Rows(0).Item("coduf")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("nomeuf")) Then
                nomeuf = ds.Tables(0).Rows(0).Item("nomeuf")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("siglauf")) Then
                siglauf = ds.Tables(0).Rows(0).Item("siglauf")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as BuscarMun without the UF filter. The query has no ORDER BY, so when several
    ''' rows match, which one fills the fields is up to the database.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSQL As String
        Dim t As Type
        Dim ds As DataSet
        t = ValorAProcurar.GetType
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            xSQL = "Select * From jalnenex.tbmunicipio " & _
                    "Where " & Campo & "=@valor"
        Else
            xSQL = "Select * From jalnenex.tbmunicipio " & _
                    "Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim voClassesDados As New clsDados
        ds = voClassesDados.RetornarDataSet(xSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' Only the idmunicipio read is wrapped, and any exception there is swallowed, leaving
            ' idmunicipio unchanged. A missing or unconvertible value in the later columns still
            ' throws.
            Try
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("idmunicipio")) Then
                    idmunicipio = ds.Tables(0).Rows(0).Item("idmunicipio")
                End If
            Catch ex As Exception

            End Try
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("codmunibge")) Then
                codmunibge = ds.Tables(0).Rows(0).Item("codmunibge")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("coduf")) Then
                coduf = ds.Tables(0).Rows(0).Item("coduf")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("nomeuf")) Then
                nomeuf = ds.Tables(0).Rows(0).Item("nomeuf")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("siglauf")) Then
                siglauf = ds.Tables(0).Rows(0).Item("siglauf")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills only coduf, from the first row whose siglauf matches pUF, and leaves the other fields
    ''' untouched. Because of limit 1, NumRegistros ends as 0 or 1.
    ''' </summary>
    Public Sub BuscarCodUF(ByVal pUF As Object)
        Dim xSQL As String
        xSQL = "Select * From jalnenex.tbmunicipio " & _
                "Where siglauf = '" & pUF & "' limit 1; "

        Dim ds As DataSet
        Dim voClassesDados As New clsDados
        ds = voClassesDados.RetornarDataSet(xSQL)
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("coduf")) Then
                coduf = ds.Tables(0).Rows(0).Item("coduf")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the five data fields. idmunicipio is not in the column list, and midmunicipio is not
    ''' refreshed after the insert.
    ''' </summary>
    Public Sub Gravar()
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        sSQL.Append("insert into jalnenex.tbmunicipio ")
        sSQL.Append(" (")
        sSQL.Append("codmunibge")
        sSQL.Append(", ")
        sSQL.Append("descricao")
        sSQL.Append(", ")
        sSQL.Append("coduf")
        sSQL.Append(", ")
        sSQL.Append("nomeuf")
        sSQL.Append(", ")
        sSQL.Append("siglauf")
        sSQL.Append(") ")
        sSQL.Append(" VALUES (")
        ' The integer is appended as plain text, so the default 0 is inserted when codmunibge was
        ' never set.
        sSQL.Append(mcodmunibge & "")
        sSQL.Append(", ")
        ' Backslashes are doubled so MySQL reads them back as single backslashes, and single
        ' quotes are removed, not escaped: "D'Oeste" is stored as "DOeste". The same treatment is
        ' repeated for every text column here and in Editar.
        sSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & Replace(Replace(mcoduf, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & Replace(Replace(mnomeuf, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("'" & Replace(Replace(msiglauf, "\", "\\"), "'", "") & "'")
        sSQL.Append(");")

        Dim voClassesDados As New clsDados
        voClassesDados.ExecutarComando(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites all five data columns of the row with idmunicipio = midmunicipio. That id must be
    ''' loaded or assigned first, otherwise the default 0 is used in the where clause.
    ''' </summary>
    Public Sub Editar()
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        sSQL.Append("Update jalnenex.tbmunicipio ")
        sSQL.Append("set ")
        sSQL.Append("descricao=")

        sSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("codmunibge=" & mcodmunibge & ", ")
        sSQL.Append("coduf=")

        sSQL.Append("'" & Replace(Replace(mcoduf, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("nomeuf=")

        sSQL.Append("'" & Replace(Replace(mnomeuf, "\", "\\"), "'", "") & "'")
        sSQL.Append(", ")
        sSQL.Append("siglauf=")

        sSQL.Append("'" & Replace(Replace(msiglauf, "\", "\\"), "'", "") & "'")
        sSQL.Append(" where idmunicipio=")
        sSQL.Append(midmunicipio & ";")

        Dim voClassesDados As New clsDados
        voClassesDados.ExecutarComando(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes by midmunicipio, with the same need for idmunicipio to be set beforehand.
    ''' </summary>
    Public Sub Excluir()
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        sSQL.Append("Delete From jalnenex.tbmunicipio ")
        sSQL.Append(" where idmunicipio=")
        sSQL.Append(midmunicipio & ";")
        Dim voClassesDados As New clsDados
        voClassesDados.ExecutarComando(sSQL.ToString)
    End Sub

    ''' <summary>
    ''' The where clause is Campo, Parametro and Valor joined by spaces, so Valor must carry its own
    ''' quotes. Campo "descricao", Parametro "like" and Valor "'São%'" give "where descricao like
    ''' 'São%'". The tipo argument is not read.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim xsql As String
        Dim ds As DataSet
        sSQL.Append("Select * From jalnenex.tbmunicipio ")
        sSQL.Append("where " & Campo & " ")
        sSQL.Append(Parametro & " ")
        sSQL.Append(Valor)

        xsql = sSQL.ToString
        Dim voClassesDados As New clsDados
        ds = voClassesDados.RetornarDataSet(sSQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Builds the same where clause as Pesquisar, then orders rows by siglauf and within each state
    ''' by descricao.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSQL As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim xsql As String
        Dim ds As DataSet

        sSQL.Append("Select * From jalnenex.tbmunicipio ")
        sSQL.Append("where " & Campo & " ")
        sSQL.Append(Parametro & " ")
        sSQL.Append(Valor)
        sSQL.Append(" order by siglauf, descricao; ")
        xsql = sSQL.ToString
        Dim voClassesDados As New clsDados
        ds = voClassesDados.RetornarDataSet(sSQL.ToString)
        Return ds
    End Function


#End Region
End Class
