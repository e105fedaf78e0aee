''' <summary>
''' Maps rows of the tbinstituicoes table to in-memory fields and moves them to and from the
''' database through clsDados. Buscar and Buscar2 run a SELECT scoped by company id, set
''' NumRegistros to the row count and copy the first row's non-null columns into the properties.
''' Gravar inserts the current field values and returns the new id. Editar and Excluir find their
''' row by idinstituicao plus idempresa, so both must be set first, for example by a prior Buscar.
''' Pesquisar and PesquisarLinhas hand back the raw DataSet for a caller-built condition and leave
''' the fields untouched.
''' </summary>
Public Class clnInstituicoesLM

#Region "[ATRIBUTOS"

    Private midinstituicao As Integer
    Private mrazaosocial As String
    Private mcnpj As String
    Private mcnes As String
    Private mconselho As String
    Private mnumeroconselho As String
    Private mufconselho As String
    Private memail As String
    Private msenhaweb As String
    Private midempresa As Integer
    ''' <summary>
    ''' Row count from the last Buscar or Buscar2, which callers can test to see whether the load
    ''' matched anything; only whole counts are ever stored despite the Double type.
    ''' </summary>
    Private mNumRegistros As Double

#End Region

#Region "[PROPRIEDADES]"


    Public Property idinstituicao() As Integer
        Get
            Return midinstituicao
        End Get
        Set(ByVal value As Integer)
            midinstituicao = Value
        End Set
    End Property

    Public Property razaosocial() As String
        Get
            Return mrazaosocial
        End Get
        Set(ByVal value As String)
            mrazaosocial = Value
        End Set
    End Property

    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(ByVal value As String)
            mcnpj = Value
        End Set
    End Property

    Public Property cnes() As String
        Get
            Return mcnes
        End Get
        Set(ByVal value As String)
            mcnes = Value
        End Set
    End Property

    Public Property conselho() As String
        Get
            Return mconselho
        End Get
        Set(ByVal value As String)
            mconselho = Value
        End Set
    End Property

    Public Property numeroconselho() As String
        Get
            Return mnumeroconselho
        End Get
        Set(ByVal value As String)
            mnumeroconselho = Value
        End Set
    End Property

    Public Property ufconselho() As String
        Get
            Return mufconselho
        End Get
        Set(ByVal value As String)
            mufconselho = Value
        End Set
    End Property

    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = Value
        End Set
    End Property

    Public Property senhaweb() As String
        Get
            Return msenhaweb
        End Get
        Set(ByVal value As String)
            msenhaweb = Value
        End Set
    End Property

    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = Value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = Value
        End Set
    End Property


#End Region

#Region "[FUNÇÕES]"

    ''' <summary>
    ''' Sorts ids in descending order and takes one row, so the result is the highest existing id,
    ''' not the next free one; with ids 1, 2 and 7 it returns 7.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim mSql As String
        Dim mCod As Integer
        mSql = "Select idinstituicao From jalnenexmonitor.tbinstituicoes order by idinstituicao desc limit 1"
        Dim dl As New clsDados
        mCod = dl.RetornarIdNumerico(mSql)
        ' A lookup result of 0 is turned into 1, so this function never returns 0.
        If mCod = 0 Then
            mCod = 1
        End If
        Return mCod
    End Function

    ''' <summary>
    ''' Campo goes into the SQL verbatim as a column name. Only the first returned row is read.
    ''' Columns that come back null, and every property when no row matches, keep their earlier
    ''' values, so reusing an instance can mix data from separate loads. Passing Nothing as
    ''' ValorAProcurar fails at GetType.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal Idempresa As Integer)
        Dim mSql As String
        Dim Tipo As Type = ValorAProcurar.GetType
        ' The type is compared by its full name: String and Char values go through the @valor
        ' parameter, while any other type is concatenated as text, so the Integer 5 with Campo
        ' "idinstituicao" gives "Where idinstituicao=5".
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            mSql = "Select * From jalnenexmonitor.tbinstituicoes Where " & Campo & "=@valor"
        Else
            mSql = "Select * From jalnenexmonitor.tbinstituicoes Where " & Campo & "=" & ValorAProcurar & ""
        End If
        ' VB names are case-insensitive, so IdEmpresa here resolves to the method parameter, not
        ' the idempresa property.
        mSql = mSql & " And idempresa = " & IdEmpresa.ToString & ";"
        Dim dl As New clsDados
        ' The @valor parameter is supplied in both branches, even though the numeric branch's SQL
        ' text contains no @valor.
        Dim dt As DataSet = dl.RetornarDataSet(mSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' NumRegistros is set before the check, so a zero-row search still updates it to 0 while
        ' every other property stays as it was.
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is tested for DBNull before CInt or CStr, because those conversions
            ' throw on DBNull.
            If Not IsDBNull(dt.Tables(0).Rows(0)("idinstituicao")) Then
                idinstituicao = CInt(dt.Tables(0).Rows(0)("idinstituicao"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("razaosocial")) Then
                razaosocial = CStr(dt.Tables(0).Rows(0)("razaosocial"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("cnpj")) Then
                cnpj = CStr(dt.Tables(0).Rows(0)("cnpj"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("cnes")) Then
                cnes = CStr(dt.Tables(0).Rows(0)("cnes"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("conselho")) Then
                conselho = CStr(dt.Tables(0).Rows(0)("conselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("numeroconselho")) Then
                numeroconselho = CStr(dt.Tables(0).Rows(0)("numeroconselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("ufconselho")) Then
                ufconselho = CStr(dt.Tables(0).Rows(0)("ufconselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("email")) Then
                email = CStr(dt.Tables(0).Rows(0)("email"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("senhaweb")) Then
                senhaweb = CStr(dt.Tables(0).Rows(0)("senhaweb"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("idempresa")) Then
                ' Me. is needed because the parameter Idempresa hides the property of the same
                ' name; without it, the assignment would go to the parameter.
                Me.idempresa = CInt(dt.Tables(0).Rows(0)("idempresa"))
            End If

        End If
    End Sub

    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String,
    ByVal Idempresa As Integer)
        Dim mSql As String
        Dim Tipo As Type = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            mSql = "Select * From jalnenexmonitor.tbinstituicoes Where " & Campo & "=@valor and idinstituicao = @pk "
        Else
            mSql = "Select * From jalnenexmonitor.tbinstituicoes Where " & Campo & "=" & ValorAProcurar & "  and idinstituicao = @pk "

        End If
        ' As in Buscar, IdEmpresa resolves to the parameter here.
        mSql = mSql & " And idempresa = " & IdEmpresa.ToString & ";"
        Dim dl As New clsDados
        Dim dt As DataSet = dl.RetornarDataSet(mSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString), New MySql.Data.MySqlClient.MySqlParameter("@pk", pIdPk))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dt.Tables(0).Rows(0)("idinstituicao")) Then
                idinstituicao = CInt(dt.Tables(0).Rows(0)("idinstituicao"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("razaosocial")) Then
                razaosocial = CStr(dt.Tables(0).Rows(0)("razaosocial"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("cnpj")) Then
                cnpj = CStr(dt.Tables(0).Rows(0)("cnpj"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("cnes")) Then
                cnes = CStr(dt.Tables(0).Rows(0)("cnes"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("conselho")) Then
                conselho = CStr(dt.Tables(0).Rows(0)("conselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("numeroconselho")) Then
                numeroconselho = CStr(dt.Tables(0).Rows(0)("numeroconselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("ufconselho")) Then
                ufconselho = CStr(dt.Tables(0).Rows(0)("ufconselho"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("email")) Then
                email = CStr(dt.Tables(0).Rows(0)("email"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("senhaweb")) Then
                senhaweb = CStr(dt.Tables(0).Rows(0)("senhaweb"))
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0)("idempresa")) Then
                ' Me. again points past the Idempresa parameter to the property.
                Me.idempresa = CInt(dt.Tables(0).Rows(0)("idempresa"))
            End If

        End If
    End Sub

    ''' <summary>
    ''' idinstituicao is left out of the column list, so the database supplies the new id. Each text
    ''' value is wrapped in single quotes after backslashes are doubled and single quotes are
    ''' removed; a'b\c, for example, becomes 'ab\\c'. idempresa is written unquoted.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim mSql As New Text.StringBuilder
        Dim ID As DataSet
        mSql.Append("insert into jalnenexmonitor.tbinstituicoes ")
        mSql.Append(" (")
        mSql.Append("razaosocial")
        mSql.Append(", ")
        mSql.Append("cnpj")
        mSql.Append(", ")
        mSql.Append("cnes")
        mSql.Append(", ")
        mSql.Append("conselho")
        mSql.Append(", ")
        mSql.Append("numeroconselho")
        mSql.Append(", ")
        mSql.Append("ufconselho")
        mSql.Append(", ")
        mSql.Append("email")
        mSql.Append(", ")
        mSql.Append("senhaweb")
        mSql.Append(", ")
        mSql.Append("idempresa")
        mSql.Append(") ")
        mSql.Append(" VALUES (")
        mSql.Append("'" & Replace(Replace(mrazaosocial, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcnes, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mnumeroconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mufconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("" & midempresa & "")
        mSql.Append(");")
        Dim dl As New clsDados
        ' The insert and the last_insert_id() query run between START TRANSACTION and COMMIT.
        ' MySQL keeps last_insert_id() per connection, so the id read back depends on these
        ' statements sharing one connection inside clsDados.
        dl.ExecutarComando("START TRANSACTION;")
        dl.ExecutarComando(mSql.ToString)
        ID = dl.RetornarDataSet("Select last_insert_id()")
        dl.ExecutarComando("COMMIT;")
        ' The first column of the first row holds the generated id, converted to Integer as the
        ' return value.
        Gravar = CInt(ID.Tables(0).Rows(0).Item(0))
        ID = Nothing
    End Function

    ''' <summary>
    ''' Overwrites every text column with the current field values, using the same quoting as
    ''' Gravar. idempresa is only part of the WHERE clause, never updated, and if no row matches
    ''' both ids nothing changes.
    ''' </summary>
    Public Sub Editar()
        Dim mSql As New Text.StringBuilder
        mSql.Append("Update jalnenexmonitor.tbinstituicoes ")
        mSql.Append("set ")
        mSql.Append("razaosocial=")
        mSql.Append("'" & Replace(Replace(mrazaosocial, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("cnpj=")
        mSql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("cnes=")
        mSql.Append("'" & Replace(Replace(mcnes, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("conselho=")
        mSql.Append("'" & Replace(Replace(mconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("numeroconselho=")
        mSql.Append("'" & Replace(Replace(mnumeroconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("ufconselho=")
        mSql.Append("'" & Replace(Replace(mufconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("email=")
        mSql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("senhaweb=")
        mSql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        mSql.Append(" where idinstituicao=")
        ' Both ids are concatenated unquoted, giving for example "where idinstituicao=4 and
        ' idempresa=2".
        mSql.Append("" & midinstituicao & " and ")
        mSql.Append("idempresa=")
        mSql.Append("" & midempresa & "")
        Dim dl As New clsDados
        dl.ExecutarComando(mSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes only the row matching both midinstituicao and midempresa, so these must be loaded
    ''' before the call. The fields themselves are left as they were.
    ''' </summary>
    Public Sub Excluir()
        Dim mSql As New Text.StringBuilder
        mSql.Append("Delete From jalnenexmonitor.tbinstituicoes ")
        mSql.Append(" where idinstituicao=")
        mSql.Append("" & midinstituicao & " and ")
        mSql.Append("idempresa=")
        mSql.Append("" & midempresa & "")
        Dim dl As New clsDados
        dl.ExecutarComando(mSql.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined as raw SQL, so the caller supplies the operator and
    ''' any quoting. For example, "razaosocial", "like", "'%abc%'" and company 3 give "where
    ''' razaosocial like '%abc%' and idempresa = 3". NumRegistros and the fields are not touched.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String,
    ByVal Valor As String, ByVal Idempresa As Integer) As DataSet
        Dim sql As New Text.StringBuilder
        sql.Append("Select * From jalnenexmonitor.tbinstituicoes ")
        sql.Append("where " & Campo & " ")
        sql.Append(Parametro & " ")
        sql.Append(Valor)
        sql.Append(" and idempresa = " & Idempresa & " ")
        Dim mSql As String = sql.ToString
        Dim dl As New clsDados
        Dim dt As DataSet = dl.RetornarDataSet(mSql)
        Pesquisar = dt
    End Function

    ''' <summary>
    ''' Same condition as Pesquisar plus "limit pLinhas", so 10 gives "limit 10". With no ORDER BY,
    ''' the database decides which matching rows come back.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String,
    ByVal Valor As String, ByVal pLinhas As Integer, ByVal Idempresa As Integer) As DataSet
        Dim sql As New Text.StringBuilder
        sql.Append("Select * From jalnenexmonitor.tbinstituicoes ")
        sql.Append("where " & Campo & " ")
        sql.Append(Parametro & " ")
        sql.Append(Valor)
        sql.Append(" and idempresa = " & Idempresa & " ")
        sql.Append(" limit " & pLinhas & " ")

        Dim mSql As String = sql.ToString
        Dim dl As New clsDados
        Dim dt As DataSet = dl.RetornarDataSet(mSql)
        PesquisarLinhas = dt
    End Function

#End Region

End Class
