''' <summary>
''' Keeps one row of jalnenexmonitor.tbmicrorganismos in four fields and reads or writes it through
''' a new clsDados instance that each method creates. Buscar and Buscar2 copy the first matching row
''' into the fields and store the match count in NumRegistros. Gravar inserts a row from the fields
''' and returns the key the database assigned. Editar and Excluir act on the row whose key equals
''' idmicrorganismo, so that field has to be loaded or set before they are called. Pesquisar and
''' PesquisarLinhas return a DataSet and leave the fields untouched.
''' </summary>
Public Class clnMicrorganismosWeb
    Private midmicrorganismo As Integer
    Private mdescricao As String
    Private mativo As Boolean
    Private midempresa As Integer


#Region "Propriedades"

    Public Property idmicrorganismo() As Integer
        Get
            Return midmicrorganismo
        End Get
        Set(ByVal value As Integer)
            midmicrorganismo = value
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
    Public Property ativo() As Boolean
        Get
            Return mativo
        End Get
        Set(ByVal value As Boolean)
            mativo = value
        End Set
    End Property
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property

    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Sorts the keys in descending order and keeps the first, so it returns the largest existing
    ''' idmicrorganismo, not the next free one. With keys 3 and 7 it returns 7. A result of 0 from
    ''' RetornarIdNumerico is turned into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String
        Dim vRetorno As Integer
        Dim data As clsDados
        vSQL = "Select idmicrorganismo From jalnenexmonitor.tbmicrorganismos order by idmicrorganismo desc limit 1"
        data = New clsDados
        vRetorno = data.RetornarIdNumerico(vSQL)

        If vRetorno = 0 Then
            vRetorno = 1
        End If
        Return vRetorno
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdempresa As Integer)
        Dim vSQL As String
        Dim vTipo As System.Type
        vTipo = ValorAProcurar.GetType
        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then
            vSQL = "Select * From jalnenexmonitor.tbmicrorganismos Where " + Campo + "=@valor"
        Else
            vSQL = "Select * From jalnenexmonitor.tbmicrorganismos Where " + Campo + "=" & ValorAProcurar & ""
        End If
        vSQL += " and idempresa = " & pIdempresa.ToString() & "; "
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        ' The @valor parameter is passed on both branches, but only the string branch has a
        ' placeholder for it.
        dt = data.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' When nothing matches, the fields keep their earlier values, so callers must check
        ' NumRegistros. When several rows match, only the first is copied. A NULL column leaves
        ' its field unchanged.
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idmicrorganismo")) Then
                Me.idmicrorganismo = dt.Tables(0).Rows(0).Item("idmicrorganismo")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = dt.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("ativo")) Then
                Me.ativo = dt.Tables(0).Rows(0).Item("ativo")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = dt.Tables(0).Rows(0).Item("idempresa")
            End If

        End If


    End Sub

    ''' <summary>
    ''' Works the same way as Buscar, but the second condition is the primary key instead of the
    ''' company. pIdPk is inserted unquoted, so "12" becomes "idmicrorganismo = 12".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim vSQL As String
        Dim vTipo As System.Type
        vTipo = ValorAProcurar.GetType
        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then
            vSQL = "Select * From jalnenexmonitor.tbmicrorganismos Where " + Campo + "=@valor and idmicrorganismo = " & pIdPk & " "
        Else
            vSQL = "Select * From jalnenexmonitor.tbmicrorganismos Where " + Campo + "=" & ValorAProcurar & "  and idmicrorganismo = " & pIdPk & " "
        End If

        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dt.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idmicrorganismo")) Then
                Me.idmicrorganismo = dt.Tables(0).Rows(0).Item("idmicrorganismo")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = dt.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("ativo")) Then
                Me.ativo = dt.Tables(0).Rows(0).Item("ativo")
            End If
            If Not IsDBNull(dt.Tables(0).Rows(0).Item("idempresa")) Then
                Me.idempresa = dt.Tables(0).Rows(0).Item("idempresa")
            End If

        End If


    End Sub
    ''' <summary>
    ''' The key is left out of the column list, so the database generates it, and the new value is
    ''' returned. Backslashes in descricao are doubled and single quotes are removed, so O'Neil\A is
    ''' stored as ONeil\A. A Boolean concatenated with "" becomes True or False, which MySQL reads
    ''' as 1 or 0.
    ''' </summary>
    Public Function Gravar() As Integer

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("insert into jalnenexmonitor.tbmicrorganismos ")
        SQL.Append(" (")
        SQL.Append("descricao")
        SQL.Append(", ")
        SQL.Append("ativo")
        SQL.Append(", ")
        SQL.Append("idempresa")


        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append(mativo & "")
        SQL.Append(", ")
        SQL.Append(midempresa & "")
        SQL.Append(");")

        Dim data As clsDados
        data = New clsDados
        ' The insert, the last_insert_id() read and the COMMIT run in this order on the same
        ' clsDados object, so the id is read before the transaction closes.
        data.ExecutarComando("START TRANSACTION;")
        data.ExecutarComando(SQL.ToString)

        Dim dt As DataSet

        dt = data.RetornarDataSet("Select last_insert_id()")

        data.ExecutarComando("COMMIT;")

        ' Takes the single value returned by last_insert_id() and converts it to the Integer
        ' result.
        Gravar = dt.Tables(0).Rows(0).Item(0)
        dt = Nothing
    End Function
    ''' <summary>
    ''' Rewrites descricao, ativo and idempresa from the fields, using the same escaping as Gravar.
    ''' Only the row whose key equals idmicrorganismo is affected, and an object that was never
    ''' loaded still has 0 there.
    ''' </summary>
    Public Sub Editar()

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Update jalnenexmonitor.tbmicrorganismos ")
        SQL.Append("set ")
        SQL.Append("descricao=")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")

        SQL.Append(", ")
        SQL.Append("ativo=")
        SQL.Append(mativo & "")

        SQL.Append(", ")
        SQL.Append("idempresa=")
        SQL.Append(midempresa & "")

        SQL.Append(" where idmicrorganismo=")
        SQL.Append(midmicrorganismo & ";")

        Dim data As clsDados
        data = New clsDados
        data.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Deletes by idmicrorganismo alone and ignores the company.
    ''' </summary>
    Public Sub Excluir()

        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Delete From jalnenexmonitor.tbmicrorganismos ")

        SQL.Append(" where idmicrorganismo=")
        SQL.Append(midmicrorganismo & ";")

        Dim data As clsDados
        data = New clsDados
        data.ExecutarComando(SQL.ToString)

    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces, so Valor has to carry its own quotes. For
    ''' example, ("descricao", "like", "'%coli%'") gives "where descricao like '%coli%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Select * From jalnenexmonitor.tbmicrorganismos ")
        SQL.Append("where " + Campo + " ")
        SQL.Append(Parametro + " ")
        SQL.Append(Valor)
        Dim vSQL As String = SQL.ToString
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(vSQL)
        Return dt
    End Function

    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet
        Dim SQL As Text.StringBuilder = New Text.StringBuilder
        SQL.Append("Select * From jalnenexmonitor.tbmicrorganismos ")
        SQL.Append("where " + Campo + " ")
        SQL.Append(Parametro + " ")
        SQL.Append(Valor)
        ' Adds a row cap after the caller's condition, so 10 appends " limit 10 ".
        SQL.Append(" limit " & pLinhas & " ")
        Dim vSQL As String = SQL.ToString
        Dim data As clsDados
        Dim dt As DataSet
        data = New clsDados
        dt = data.RetornarDataSet(vSQL)
        Return dt
    End Function


End Class
