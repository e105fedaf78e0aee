Imports System.Text
''' <summary>
''' Mirrors one row of a tbcep table, keyed by cep, holding a cep with its municipio, descricao, uf,
''' tipologra and bairrosetor, and runs its reads and writes through clsDados. Every statement
''' prefixes the table name with modJalnenex.vNomeEsquema, joined with no separator, so that prefix
''' must end in its own dot when it names a schema. Text values are quoted by doubling apostrophes
''' rather than stripping them as the CBO classes do. buscar loads the row for the current cep, and
''' editar, excluir and gravar act on the row identified by that same cep.
''' </summary>
Public Class clncep
#Region "Atributos"
    Dim mcep As String
    Dim mmunicipio As String
    Dim mdescricao As String
    Dim muf As String
    Dim mtipologra As String
    Dim mbairrosetor As String
#End Region
#Region "Propriedades"
    Public Property cep As String
        Get
            Return mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property
    Public Property municipio As String
        Get
            Return mmunicipio
        End Get
        Set(ByVal value As String)
            mmunicipio = value
        End Set
    End Property
    Public Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property
    Public Property uf As String
        Get
            Return muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property
    Public Property tipologra As String
        Get
            Return mtipologra
        End Get
        Set(ByVal value As String)
            mtipologra = value
        End Set
    End Property
    Public Property bairrosetor As String
        Get
            Return mbairrosetor
        End Get
        Set(ByVal value As String)
            mbairrosetor = value
        End Set
    End Property
#End Region
#Region "Métodos"
    Sub buscar()
        ' The lookup key is the cep property itself; a value such as 01'2 is sent as '01''2'.
        Dim vSql As String = "select * from " & modJalnenex.vNomeEsquema & "tbcep where cep='" & Replace(mcep, "'", "''") & "'"
        Dim ds As DataSet

        Dim c As New clsDados
        ds = c.RetornarDataSet(vSql)

        ' All six columns are read with no DBNull check, so each must hold a value in the matched
        ' row; when nothing matches, the properties keep their previous values.
        If ds.Tables(0).Rows.Count > 0 Then
            cep = ds.Tables(0).Rows(0)("cep")
            municipio = ds.Tables(0).Rows(0)("municipio")
            descricao = ds.Tables(0).Rows(0)("descricao")
            uf = ds.Tables(0).Rows(0)("uf")
            tipologra = ds.Tables(0).Rows(0)("tipologra")
            bairrosetor = ds.Tables(0).Rows(0)("bairrosetor")
        End If

    End Sub

    Function buscarcep() As Integer

        ' cep is sorted in descending order as stored, and the top value goes through
        ' clsDados.RetornarIdNumerico; a 0 result becomes 1.
        Dim vSql As String = "select cep from " & modJalnenex.vNomeEsquema & "tbcep order by cep desc limit 1"
        Dim vResult As Integer

        Dim c As New clsDados
        vResult = c.RetornarIdNumerico(vSql)

        If vResult = 0 Then
            vResult = 1
        End If
        Return vResult

    End Function
    Sub editar()
        Dim Sql As New StringBuilder
        Sql.Append("update " & modJalnenex.vNomeEsquema & "tbcep ")
        Sql.Append("set ")
        ' Both the new cep and the where clause come from mcep, so the cep column is matched and
        ' rewritten to the same value; this method cannot change a row's cep.
        Sql.Append("cep='")
        Sql.Append(Replace(mcep, "'", "''"))
        Sql.Append("', municipio='")
        Sql.Append(Replace(mmunicipio, "'", "''"))
        Sql.Append("', descricao='")
        Sql.Append(Replace(mdescricao, "'", "''"))
        Sql.Append("', uf='")
        Sql.Append(Replace(muf, "'", "''"))
        Sql.Append("', tipologra='")
        Sql.Append(Replace(mtipologra, "'", "''"))
        Sql.Append("', bairrosetor='")
        Sql.Append(Replace(mbairrosetor, "'", "''"))
        Sql.Append("'")
        Sql.Append(" where cep='")
        Sql.Append(Replace(mcep, "'", "''") & "';")
        Dim d As New clsDados
        d.ExecutarComando(Sql.ToString)
    End Sub

    Sub excluir()
        Dim Sql As New StringBuilder
        Sql.Append("delete from " & modJalnenex.vNomeEsquema & "tbcep ")
        Sql.Append("where cep='")
        ' Deletes every row whose cep equals mcep.
        Sql.Append(Replace(mcep, "'", "''") & "';")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub

    Sub gravar()
        Dim Sql As New StringBuilder
        Sql.Append("insert into " & modJalnenex.vNomeEsquema & "tbcep ")
        Sql.Append(" (")
        Sql.Append("cep,")
        Sql.Append("municipio,")
        Sql.Append("descricao,")
        Sql.Append("uf,")
        Sql.Append("tipologra,")
        Sql.Append("bairrosetor")
        Sql.Append(") ")
        Sql.Append(" values (")
        ' Each value is wrapped in quotes with apostrophes doubled; cep is quoted too, so it is
        ' stored as text.
        Sql.Append("'" & Replace(mcep, "'", "''") & "'")
        Sql.Append(", '" & Replace(mmunicipio, "'", "''") & "'")
        Sql.Append(", '" & Replace(mdescricao, "'", "''") & "'")
        Sql.Append(", '" & Replace(muf, "'", "''") & "'")
        Sql.Append(", '" & Replace(mtipologra, "'", "''") & "'")
        Sql.Append(", '" & Replace(mbairrosetor, "'", "''") & "'")
        Sql.Append(");")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' The condition is assembled verbatim from campo, parametro and valor: ("uf", "=", "'SP'", "")
    ''' gives where uf = 'SP' after the prefixed table name.
    ''' </summary>
    Function pesquisar(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("select * from " & modJalnenex.vNomeEsquema & "tbcep ")
        Sql.Append("where " & campo & " ")
        Sql.Append(parametro & " ")
        Sql.Append(valor)
        Dim Sql1 As String = Sql.ToString

        Dim c As New clsDados
        Return c.RetornarDataSet(Sql.ToString)

    End Function
#End Region

End Class
