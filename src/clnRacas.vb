''' <summary>
''' Maps rows of jalnenex.tbracas (id, species id, description) onto one object whose properties
''' serve both as lookup results and as input for writes. The Buscar variants fill idraca, idespecie
''' and descricao from the first matching row and put the match count in NumRegistros. Gravar,
''' Editar and Excluir build SQL from those same fields, each through a new clsDados instance, so
''' only the properties carry state between calls. Editar and Excluir act on whatever idraca
''' currently holds, so it must be loaded or assigned first.
''' </summary>
Public Class clnRacas
    Private midraca As Integer

    Public Property idraca() As Integer
        Get
            Return midraca
        End Get
        Set(ByVal Value As Integer)
            midraca = Value
        End Set
    End Property
    Private midespecie As Integer

    Public Property idespecie() As Integer
        Get
            Return midespecie
        End Get
        Set(ByVal Value As Integer)
            midespecie = Value
        End Set
    End Property
    Private mdescricao As String

    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property
    ''' <summary>
    ''' Set by the Buscar variants to a whole Rows.Count, even though the type is Double.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the highest existing idraca, not the next free one: with ids 1 to 57 stored it
    ''' returns 57. A lookup result of 0 is turned into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Cr As String = "Select idraca From jalnenex.tbracas " &
                            "order by idraca desc " &
                            "limit 1"
        Dim Retorna As Integer = 0
        Dim objBanco As New clsDados
        Retorna = objBanco.RetornarIdNumerico(Cr)
        If Retorna = 0 Then
            Retorna = 1
        End If
        Return Retorna
    End Function


    ''' <summary>
    ''' Campo is pasted into the SQL as a column name. ValorAProcurar must not be Nothing, because
    ''' GetType is called on it.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim SQL As String
        Dim tipo As Type = ValorAProcurar.GetType
        ' String and Char values are bound through @valor. Any other type is concatenated as text,
        ' so 12 gives "Where idraca=12".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=@valor"
        Else
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        ' @valor is passed in both branches. The numeric SQL simply never references it.
        DTS = objBanco.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' With no match, NumRegistros becomes 0 and the properties keep their earlier values, so
        ' callers should test NumRegistros rather than the fields.
        NumRegistros = DTS.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Only row 0 is copied, and a NULL column leaves its property untouched.
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idraca")) <> True) Then
                idraca = DTS.Tables(0).Rows(0).Item("idraca")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idespecie")) <> True) Then
                idespecie = DTS.Tables(0).Rows(0).Item("idespecie")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("descricao")) <> True) Then
                descricao = DTS.Tables(0).Rows(0).Item("descricao")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as Buscar, limited to one species. pIdespecie is inserted as raw text, so it
    ''' must already be a valid SQL number such as "3".
    ''' </summary>
    Public Sub BuscarEspecie(Campo As String, ValorAProcurar As Object, pIdespecie As String)
        Dim SQL As String
        Dim tipo As Type = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=@valor and idespecie = " & pIdespecie & " "
        Else
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=" & ValorAProcurar & "  and idespecie = " & pIdespecie & " "
        End If
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        DTS = objBanco.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = DTS.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idraca")) <> True) Then
                idraca = DTS.Tables(0).Rows(0).Item("idraca")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idespecie")) <> True) Then
                idespecie = DTS.Tables(0).Rows(0).Item("idespecie")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("descricao")) <> True) Then
                descricao = DTS.Tables(0).Rows(0).Item("descricao")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Adds an idraca = pIdFk condition, so a match means the row with that idraca also satisfies
    ''' the Campo test.
    ''' </summary>
    Public Sub Buscar2(Campo As String, ValorAProcurar As Object, pIdFk As String)
        Dim SQL As String
        Dim tipo As Type = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=@valor and idraca = " & pIdFk & " "
        Else
            SQL = "Select * From jalnenex.tbracas Where " & Campo & "=" & ValorAProcurar & "  and idraca = " & pIdFk & " "
        End If
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        DTS = objBanco.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = DTS.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idraca")) <> True) Then
                idraca = DTS.Tables(0).Rows(0).Item("idraca")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("idespecie")) <> True) Then
                idespecie = DTS.Tables(0).Rows(0).Item("idespecie")
            End If
            If (IsDBNull(DTS.Tables(0).Rows(0).Item("descricao")) <> True) Then
                descricao = DTS.Tables(0).Rows(0).Item("descricao")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the id MySQL generated for the inserted row.
    ''' </summary>
    Function Gravar() As Integer
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into jalnenex.tbracas ")
        SQL.Append(" (")
        SQL.Append("idespecie")
        SQL.Append(", ")
        SQL.Append("descricao")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        ' Concatenating with "" turns the integer into text, so an unset species is written as 0.
        SQL.Append(midespecie & "")
        SQL.Append(", ")
        ' Backslashes are doubled and single quotes dropped rather than escaped: O'Brien\x is
        ' stored as OBrien\x.
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(");")
        Dim objBanco As New clsDados
        objBanco.ExecutarComando(SQL.ToString)
        ' MySQL tracks last_insert_id() per connection, so this needs clsDados to run both
        ' statements on one connection.
        Dim DTS As DataSet = objBanco.RetornarDataSet("Select last_insert_id()")
        Dim Retorno As Integer = DTS.Tables(0).Rows(0).Item(0)
        DTS = Nothing
        Return Retorno
    End Function

    ''' <summary>
    ''' Rewrites idespecie and descricao of the row whose idraca equals the property. Descricao is
    ''' cleaned as in Gravar, and an unset idraca targets id 0.
    ''' </summary>
    Public Sub Editar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Update jalnenex.tbracas ")
        SQL.Append("set ")
        SQL.Append("idespecie=")
        SQL.Append(midespecie & "")
        SQL.Append(", ")
        SQL.Append("descricao=")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(" where idraca=")
        SQL.Append(midraca & ";")
        Dim objBanco As New clsDados
        objBanco.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes by the current idraca and leaves the object's properties unchanged.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Delete From jalnenex.tbracas ")
        SQL.Append(" where idraca=")
        SQL.Append(midraca & ";")
        Dim objBanco As New clsDados
        objBanco.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces as given, so text must arrive quoted:
    ''' "descricao", "like", "'%gat%'" gives "where descricao like '%gat%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From jalnenex.tbracas ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        Dim Cr As String
        Cr = SQL.ToString
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        DTS = objBanco.RetornarDataSet(Cr)
        Return DTS
    End Function

    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From jalnenex.tbracas ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        ' A pLinhas of 10 appends " limit 10 ", capping the returned rows.
        SQL.Append(" limit " & pLinhas & " ")
        Dim Cr As String
        Cr = SQL.ToString
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        DTS = objBanco.RetornarDataSet(Cr)
        Return DTS
    End Function

End Class
