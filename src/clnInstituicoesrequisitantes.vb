''' <summary>
''' Stores one row linking an institution to a requisitant in tbinstituicoesrequisitantes and moves
''' it to and from the database through clsDados. Buscar copies the first matching row into the id
''' fields and puts the match count in NumRegistros. Gravar inserts a row from idinstituicao and
''' idrequisitante. Editar and Excluir act on the row named by idinstituicaorequisitante, so that
''' key must be set first, for example by Buscar. Pesquisar instead returns a joined DataSet that
''' adds the institution's razaosocial and the requisitant's nome.
''' </summary>
Public Class clnInstituicoesrequisitantes
    Private midinstituicaorequisitante As Integer
    Private midinstituicao As Integer
    Private midrequisitante As Integer
    ''' <summary>
    ''' Row count from the last Buscar call; zero means no match was found and the id fields were
    ''' left untouched.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idinstituicaorequisitante() As Integer
        Get
            Return midinstituicaorequisitante
        End Get

        Set(ByVal value As Integer)
            midinstituicaorequisitante = value
        End Set
    End Property
    Public Property idinstituicao() As Integer
        Get
            Return midinstituicao
        End Get

        Set(ByVal value As Integer)
            midinstituicao = value
        End Set
    End Property
    Public Property idrequisitante() As Integer
        Get
            Return midrequisitante
        End Get

        Set(ByVal value As Integer)
            midrequisitante = value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get

        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property


    ''' <summary>
    ''' Descending order with limit 1 yields the largest key, e.g. keys 3, 7 and 5 give 7; this
    ''' relies on RetornarIdNumerico giving 0 when the table is empty.
    ''' </summary>
    Public Function BuscarCod() As Integer
        'esta funcao é usada para verificar o ultimo id gravado; se ele for zero, retorna 1
        Dim sql As String = "select idinstituicaorequisitante from tbinstituicoesrequisitantes order by idinstituicaorequisitante desc limit 1"
        Dim Retorno As Integer
        Dim obj As New clsDados
        Retorno = obj.RetornarIdNumerico(sql)
        If Retorno = 0 Then Retorno = 1
        Return Retorno
    End Function
    Public Sub Buscar(ByVal pCampo As String, ByVal pValorAProcurar As Object, ByVal pCampo2 As String, ByVal pValorAProcurar2 As Object)
        Dim SQL As String
        ' Only the first value's type decides quoting for both values, so both should be of the
        ' same kind; a Nothing first value throws on GetType.
        Dim Tipo As Type = pValorAProcurar.GetType()
        If Tipo.ToString() = "System.String" Or Tipo.ToString() = "System.Char" Then
            ' Backslashes are doubled before single quotes are doubled, so a\b'c becomes a\\b''c.
            SQL = "Select * From jalnenex.tbinstituicoesrequisitantes Where " & pCampo & "='" & Replace(Replace(Convert.ToString(pValorAProcurar), "\", "\\"), "'", "''") & "' and " & pCampo2 & "='" & Replace(Replace(Convert.ToString(pValorAProcurar2), "\", "\\"), "'", "''") & "' "
        Else
            ' Both values are turned into their plain text form by & and written without quotes.
            SQL = "Select * From jalnenex.tbinstituicoesrequisitantes Where " & pCampo & "=" & pValorAProcurar & " and " & pCampo2 & "=" & pValorAProcurar2 & " "
        End If
        Dim Obj As New clsDados
        Dim Todos As DataSet = Obj.RetornarDataSet(SQL)
        ' All matches are counted, although only the first row is copied.
        NumRegistros = Todos.Tables(0).Rows.Count
        ' Only row 0 is read; a DBNull column is skipped, so its field keeps its earlier value.
        If NumRegistros > 0 Then
            'se encontrar traz os parametros
            If Not IsDBNull(Todos.Tables(0).Rows(0).Item("idinstituicaorequisitante")) Then idinstituicaorequisitante = Todos.Tables(0).Rows(0).Item("idinstituicaorequisitante")
            If Not IsDBNull(Todos.Tables(0).Rows(0).Item("idinstituicao")) Then idinstituicao = Todos.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(Todos.Tables(0).Rows(0).Item("idrequisitante")) Then idrequisitante = Todos.Tables(0).Rows(0).Item("idrequisitante")
        End If
    End Sub
    ''' <summary>
    ''' The key column is left out of the insert, and this object's idinstituicaorequisitante is not
    ''' changed by it.
    ''' </summary>
    Public Sub Gravar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into jalnenex.tbinstituicoesrequisitantes ")
        SQL.Append(" (")
        SQL.Append("idinstituicao")
        SQL.Append(", ")
        SQL.Append("idrequisitante")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        ' & "" turns the Integer into text; a field never set is written as 0.
        SQL.Append(midinstituicao & "")
        SQL.Append(", ")
        SQL.Append(midrequisitante & "")
        SQL.Append(");")
        Dim Obj As New clsDados
        Obj.ExecutarComando(SQL.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites both ids of the row whose key equals midinstituicaorequisitante; while that key
    ''' is still 0, only a row with key 0 can match.
    ''' </summary>
    Public Sub Editar()
        Dim sql As New System.Text.StringBuilder
        sql.Append("Update jalnenex.tbinstituicoesrequisitantes ")
        sql.Append("set ")
        sql.Append("idinstituicao=")
        sql.Append(midinstituicao & "")
        sql.Append(", ")
        sql.Append("idrequisitante=")
        sql.Append(midrequisitante & "")
        sql.Append(" where idinstituicaorequisitante=")
        sql.Append(midinstituicaorequisitante & ";")
        Dim Obj As New clsDados
        Obj.ExecutarComando(sql.ToString)
    End Sub
    Public Sub Excluir()
        Dim sql As New System.Text.StringBuilder
        sql.Append("Delete From jalnenex.tbinstituicoesrequisitantes ")
        sql.Append(" where idinstituicaorequisitante=")
        sql.Append(midinstituicaorequisitante & ";")
        Dim Obj As New clsDados
        Obj.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces, so Valor must bring its own quotes:
    ''' "c.nome", "like", "'Ana%'" gives WHERE c.nome like 'Ana%'. The inner joins drop link rows
    ''' that have no matching institution or requisitant.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append(" SELECT a.idinstituicaorequisitante, a.idinstituicao, a.idrequisitante, b.razaosocial, c.nome ")
        SQL.Append(" FROM   jalnenex.tbinstituicoesrequisitantes as a ")
        SQL.Append("        INNER JOIN jalnenex.tbinstituicoes as b ON a.idinstituicao=b.idinstituicao ")
        SQL.Append("        INNER JOIN jalnenex.tbrequisitantes as c ON a.idrequisitante=c.idrequisitante ")
        SQL.Append(" WHERE " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        Dim Obj As New clsDados
        Dim Todos As DataSet = Obj.RetornarDataSet(SQL.ToString)
        Return Todos
    End Function

End Class
