Imports System.Text

''' <summary>
''' Holds one medication line of an order in tbpedidosmedicamento: its id, the medication name and
''' the id of the order it belongs to. Buscar fills these properties, and Gravar, Editar and Excluir
''' write them back.
''' </summary>
Public Class clnPedidosmedicamento
    Private midpedidomedicamento As Integer
    Public Property idpedidomedicamento() As Integer
        Get
            Return Me.midpedidomedicamento
        End Get
        Set(value As Integer)
            Me.midpedidomedicamento = value
        End Set
    End Property
    Private mmedicamento As String
    Public Property medicamento() As String
        Get
            Return Me.mmedicamento
        End Get
        Set(value As String)
            Me.mmedicamento = value
        End Set
    End Property
    Private midpedido As Integer
    Public Property idpedido() As Integer
        Get
            Return Me.midpedido
        End Get
        Set(value As Integer)
            Me.midpedido = value
        End Set
    End Property
    ''' <summary>
    ''' Set by Buscar to the number of rows that matched, so callers can tell whether a lookup found
    ''' anything. It stays at its last value until Buscar runs again.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(value As Double)
            Me.mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idpedidomedicamento in the table, because rows are sorted descending and
    ''' only the first is kept. For example, ids 3 and 7 give 7.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim cSQL As String
        Dim iRetorno As Integer
        Dim cDados As New clsDados
        cSQL = "select idpedidomedicamento from tbpedidosmedicamento order by idpedidomedicamento desc limit 1"
        iRetorno = cDados.RetornarIdNumerico(cSQL)

        ' A result of 0 from RetornarIdNumerico becomes 1, so the caller never receives 0.
        If iRetorno = 0 Then
            iRetorno = 1
        End If
        Return iRetorno
    End Function

    ''' <summary>
    ''' Loads the first row that matches Campo = ValorAProcurar within order pIdPedido.
    ''' ValorAProcurar must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal pIdPedido As Integer, ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim cSQL As String
        Dim oDSTabela As DataSet
        Dim cTipo As Type
        cTipo = ValorAProcurar.GetType
        ' Strings and Chars are quoted and their apostrophes removed, so "D'ouro" is searched as
        ' 'Douro'. Any other type is placed in the SQL unquoted, as written by its string
        ' conversion.
        If (cTipo.ToString = "System.String" Or cTipo.ToString = "System.Char") Then
            cSQL = "Select * From jalnenex.tbpedidosmedicamento Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "' and idpedido = " & pIdPedido & ""
        Else
            cSQL = "Select * From jalnenex.tbpedidosmedicamento Where " & Campo & "=" & ValorAProcurar & " and idpedido = " & pIdPedido & ""
        End If

        Dim cDados As New clsDados
        oDSTabela = cDados.RetornarDataSet(cSQL)
        Me.NumRegistros = oDSTabela.Tables(0).Rows.Count
        ' With no rows, the properties keep their previous values. With several rows, only the
        ' first one is read.
        If NumRegistros > 0 Then
            ' A column that is DBNull leaves its property unchanged instead of failing on the
            ' conversion.
            If IsDBNull(oDSTabela.Tables(0).Rows(0).Item("idpedidomedicamento")) = False Then
                Me.idpedidomedicamento = CInt(oDSTabela.Tables(0).Rows(0).Item("idpedidomedicamento"))
            End If
            If IsDBNull(oDSTabela.Tables(0).Rows(0).Item("medicamento")) = False Then
                Me.medicamento = CStr(oDSTabela.Tables(0).Rows(0).Item("medicamento"))
            End If
            If IsDBNull(oDSTabela.Tables(0).Rows(0).Item("idpedido")) = False Then
                Me.idpedido = CInt(oDSTabela.Tables(0).Rows(0).Item("idpedido"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts medicamento and idpedido only, so idpedidomedicamento is not supplied by this code.
    ''' Apostrophes are removed from the name, the same way Buscar does.
    ''' </summary>
    Public Sub Gravar()
        Dim cSql As New StringBuilder
        cSql.Append("insert into jalnenex.tbpedidosmedicamento ")
        cSql.Append(" (")
        cSql.Append("medicamento")
        cSql.Append(", ")
        cSql.Append("idpedido")
        cSql.Append(") ")
        cSql.Append(" VALUES (")
        cSql.Append("'" & Replace(Me.medicamento, "'", "") & "'")
        cSql.Append(", ")
        cSql.Append("" & Me.idpedido & "")
        cSql.Append(");")
        Dim cDados As New clsDados
        cDados.ExecutarComando(cSql.ToString)
    End Sub

    ''' <summary>
    ''' Rewrites the name and order of the row whose id is idpedidomedicamento, so that property
    ''' must already hold the target id, for example after Buscar.
    ''' </summary>
    Public Sub Editar()
        Dim cSql As New StringBuilder
        cSql.Append("Update jalnenex.tbpedidosmedicamento ")
        cSql.Append("set ")
        cSql.Append("medicamento=")
        cSql.Append("'" & Replace(Me.medicamento, "'", "") & "'")
        cSql.Append(", ")
        cSql.Append("idpedido=")
        cSql.Append("" & Me.idpedido & "")
        cSql.Append(" where idpedidomedicamento=")
        cSql.Append(Me.idpedidomedicamento & ";")
        Dim cDados As New clsDados
        cDados.ExecutarComando(cSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the single row identified by the current idpedidomedicamento.
    ''' </summary>
    Public Sub Excluir()
        Dim cSql As New StringBuilder
        cSql.Append("Delete From jalnenex.tbpedidosmedicamento ")
        cSql.Append(" where idpedidomedicamento=")
        cSql.Append(Me.idpedidomedicamento & ";")
        Dim cDados As New clsDados
        cDados.ExecutarComando(cSql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes every medication line belonging to order pIdPedido at once.
    ''' </summary>
    Public Sub ExcluirPedido(ByVal pIdPedido As Integer)
        Dim cSql As New StringBuilder
        cSql.Append("Delete From jalnenex.tbpedidosmedicamento ")
        cSql.Append(" where idpedido=")
        cSql.Append(pIdPedido & ";")
        Dim cDados As New clsDados
        cDados.ExecutarComando(cSql.ToString)
    End Sub

    ''' <summary>
    ''' Joins Campo, Parametro and Valor with spaces, as given, into the where clause, so Valor must
    ''' carry its own quotes when it is text. For example, "idpedido", "=" and "5" give "where
    ''' idpedido = 5", with results sorted by medicamento.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim cSQL As StringBuilder
        Dim xResult As DataSet
        cSQL = New StringBuilder
        cSQL.Append("Select * From jalnenex.tbpedidosmedicamento ")
        cSQL.Append("where " & Campo & " ")
        cSQL.Append(Parametro & " ")
        cSQL.Append(Valor)
        cSQL.Append(" order by medicamento ")
        Dim cDados As New clsDados
        xResult = cDados.RetornarDataSet(cSQL.ToString)
        Return xResult
    End Function
End Class
