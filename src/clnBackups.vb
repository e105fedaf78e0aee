''' <summary>
''' Maps rows of jalnenex.tbbackups onto properties and writes them back through clsDados, building
''' each SQL statement as a string. Buscar or Buscar2 loads the first matching row into the fields
''' and sets NumRegistros to the row count. Editar and Excluir then target the row whose key is in
''' midbackup, so a load or an explicit idbackup must come before them. Backup paths are stored with
''' forward slashes and turned back into backslashes when read. Pesquisar and PesquisarLinhas return
''' DataSets without touching the properties.
''' </summary>
Public Class clnBackups
#Region "Propriedades"
    Private midbackup As Integer
    Public Property idbackup() As Integer
        Get
            idbackup = midbackup
        End Get
        Set(ByVal Value As Integer)
            midbackup = Value
        End Set
    End Property
    Private mdata As DateTime
    Public Property data() As DateTime
        Get
            data = mdata
        End Get
        Set(ByVal Value As DateTime)
            mdata = Value
        End Set
    End Property
    Private mlocalbackup As String
    Public Property localbackup() As String
        Get
            localbackup = mlocalbackup
        End Get
        Set(ByVal Value As String)
            mlocalbackup = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by Buscar and Buscar2 to the number of rows the last query returned, so 0 tells the
    ''' caller nothing matched.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            NumRegistros = mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

#End Region

#Region "Métodos"
    ''' <summary>
    ''' Returns the largest idbackup already in the table, not a new one; when the lookup yields 0
    ''' the result becomes 1, so callers never get 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim _cod As Integer
        Dim _sql As String
        _sql = "Select idbackup From jalnenex.tbbackups order by idbackup desc limit 1"
        Dim db As clsDados = New clsDados
        _cod = db.RetornarIdNumerico(_sql)
        If _cod = 0 Then
            _cod = 1
        End If

        Return _cod
    End Function
    Public Sub Buscar(ByVal Campo As String, _
                      ByVal ValorAProcurar As Object)
        Dim _sql As String
        Dim _tipo As System.Type
        ' ValorAProcurar must not be Nothing, since calling GetType on it throws a
        ' NullReferenceException.
        _tipo = ValorAProcurar.GetType
        ' Text values are quoted with any single quotes removed, so Buscar("localbackup", "a'b")
        ' searches for 'ab'; other types are joined as their string form, e.g. Buscar("idbackup",
        ' 5) gives Where idbackup=5. Campo is inserted as written.
        If _tipo.ToString = "System.String" Or _tipo.ToString = "System.Char" Then
            _sql = "Select * From jalnenex.tbbackups Where " & Campo & "='" & Replace(ValorAProcurar.ToString, "'", "") & "'"
        Else
            _sql = "Select * From jalnenex.tbbackups Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim _ds As DataSet
        Dim _db As clsDados = New clsDados()
        _ds = _db.RetornarDataSet(_sql)
        Dim _numreg As Double
        _numreg = _ds.Tables(0).Rows.Count
        NumRegistros = _numreg
        'Atribuindo valores do recordset as propriedades
        If _numreg > 0 Then

            ' Only the first row is read, and each field is set only when its column is non-null,
            ' so properties keep earlier values when nothing matches or a column is null.
            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("idbackup")) Then
                idbackup = _ds.Tables(0).Rows(0).Item("idbackup")
            End If
            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("data")) Then
                ' The date is copied only when its text parses as a date; the string is then
                ' converted implicitly to DateTime.
                If IsDate(_ds.Tables(0).Rows(0).Item("data").ToString) Then
                    data = _ds.Tables(0).Rows(0).Item("data").ToString
                End If
            End If
            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("localbackup")) Then
                ' Gravar and Editar store paths with forward slashes, so C:\bk\x.sql saved as
                ' C:/bk/x.sql reads back here as C:\bk\x.sql.
                localbackup = Replace(_ds.Tables(0).Rows(0).Item("localbackup"), "/", "\")
            End If
        End If

    End Sub

    Public Sub Buscar2(ByVal Campo As String, _
                       ByVal ValorAProcurar As Object, _
                       ByVal pIdPk As String)
        Dim _sql As String
        Dim _tipo As System.Type
        _tipo = ValorAProcurar.GetType
        If _tipo.ToString = "System.String" Or _tipo.ToString = "System.Char" Then
            ' Same as Buscar but also requires idbackup to equal pIdPk, which is appended
            ' unquoted, so it has to be numeric text such as "7".
            _sql = "Select * From jalnenex.tbbackups Where " & Campo & "='" & Replace(ValorAProcurar.ToString, "'", "") & "' and idbackup = " & pIdPk & " "
        Else
            _sql = "Select * From jalnenex.tbbackups Where " & Campo & "=" & ValorAProcurar & "  and idbackup = " & pIdPk & " "
        End If
        Dim _ds As DataSet
        Dim _db As clsDados = New clsDados()
        _ds = _db.RetornarDataSet(_sql)
        Dim _numreg As Double
        _numreg = _ds.Tables(0).Rows.Count
        NumRegistros = _numreg
        'Atribuindo valores do recordset as propriedades
        If _numreg > 0 Then

            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("idbackup")) Then
                idbackup = _ds.Tables(0).Rows(0).Item("idbackup")
            End If
            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("data")) Then
                If IsDate(_ds.Tables(0).Rows(0).Item("data").ToString) Then
                    data = _ds.Tables(0).Rows(0).Item("data").ToString
                End If
            End If
            If Not IsDBNull(_ds.Tables(0).Rows(0).Item("localbackup")) Then
                localbackup = Replace(_ds.Tables(0).Rows(0).Item("localbackup"), "/", "\")
            End If
        End If

    End Sub

    Public Sub Gravar()
        Dim _sql As System.Text.StringBuilder
        _sql = New Text.StringBuilder
        ' idbackup is not in the column list, so the property's value plays no part in the insert.
        _sql.Append("insert into jalnenex.tbbackups ")
        _sql.Append(" (")
        _sql.Append("data")
        _sql.Append(", ")
        _sql.Append("localbackup")
        _sql.Append(") ")
        _sql.Append(" VALUES (")

        ' The result of FormatoDataSql is appended with no quotes added around it.
        _sql.Append("" & FormatoDataSql(mdata) & "")
        _sql.Append(", ")
        ' Single quotes are stripped and backslashes become forward slashes, the inverse of the
        ' conversion Buscar applies when reading the path.
        _sql.Append("'" & Replace(Replace(mlocalbackup, "'", ""), "\", "/") & "'")

        _sql.Append(");")
        Dim db As clsDados = New clsDados
        db.ExecutarComando(_sql.ToString)
    End Sub

    Public Sub Editar()

        Dim _sql As System.Text.StringBuilder
        _sql = New Text.StringBuilder

        _sql.Append("Update jalnenex.tbbackups ")
        _sql.Append("set ")

        _sql.Append("data=")
        _sql.Append(FormatoDataSql(mdata))
        _sql.Append(", ")
        _sql.Append("localbackup=")
        _sql.Append("'" & Replace(Replace(mlocalbackup, "'", ""), "\", "/") & "'")

        ' Updates only the row whose key is in midbackup, so that field must hold the target id,
        ' for example after Buscar.
        _sql.Append(" where idbackup=")
        _sql.Append(midbackup & ";")
        Dim db As clsDados = New clsDados
        db.ExecutarComando(_sql.ToString)

    End Sub
    Public Sub Excluir()
        Dim _sql As System.Text.StringBuilder
        _sql = New Text.StringBuilder

        _sql.Append("Delete From jalnenex.tbbackups ")

        ' Deletes by midbackup, the same key Editar uses.
        _sql.Append(" where idbackup=")
        _sql.Append(midbackup & ";")
        Dim db As clsDados = New clsDados
        db.ExecutarComando(_sql.ToString)

    End Sub

    Public Function Pesquisar(ByVal Campo As String, _
                              ByVal Parametro As String, _
                              ByVal Valor As String, _
                              ByVal tipo As String) As DataSet

        Dim _sql As System.Text.StringBuilder
        _sql = New Text.StringBuilder
        ' Campo, Parametro and Valor are joined with spaces as given, so Pesquisar("idbackup",
        ' ">", "10", ...) runs where idbackup > 10; text in Valor must carry its own quotes.
        _sql.Append("Select * From jalnenex.tbbackups ")
        _sql.Append("where " & Campo & " ")
        _sql.Append(Parametro & " ")
        _sql.Append(Valor)
        Dim _p As String
        _p = _sql.ToString

        Dim _ds As DataSet
        Dim db As clsDados = New clsDados
        _ds = db.RetornarDataSet(_p)

        Return (_ds)
    End Function

    Public Function PesquisarLinhas(ByVal Campo As String, _
                              ByVal Parametro As String, _
                              ByVal Valor As String, _
                              ByVal tipo As String, _
                              ByVal pLinhas As Integer) As DataSet

        Dim _sql As System.Text.StringBuilder
        _sql = New Text.StringBuilder
        _sql.Append("Select * From jalnenex.tbbackups ")
        _sql.Append("where " & Campo & " ")
        _sql.Append(Parametro & " ")
        _sql.Append(Valor)
        ' Appends a row cap after the condition, e.g. pLinhas 5 adds limit 5.
        _sql.Append(" limit " & pLinhas & " ")
        Dim _p As String
        _p = _sql.ToString

        Dim _ds As DataSet
        Dim db As clsDados = New clsDados
        _ds = db.RetornarDataSet(_p)

        Return (_ds)
    End Function

#End Region

End Class
