''' <summary>
''' Maps one row of jalnenex.tbcodcontabil onto private fields exposed as properties, moving it to
''' and from the database through SQL text handed to clsDados. Buscar fills the fields from the
''' first matching row and records the match count in NumRegistros. Gravar inserts the current
''' fields as a new row. Editar and Excluir act on the row whose idcontabil equals the idcontabil
''' property, so that property must be set first, by the caller or by a prior Buscar. BuscarCod and
''' Pesquisar query the table without touching the fields.
''' </summary>
Public Class clnCodcontabil

#Region "Variáveis"
    Private midcontabil As Integer
    Private mcontacontabil As String
    Private mtipo As Integer
    Private mdescricao As String

    ''' <summary>
    ''' Row count from the last Buscar, held as a Double; 0 means no field was refreshed.
    ''' </summary>
    Private mNumRegistros As Double

#End Region

#Region "Propriedades"
    Property idcontabil() As Integer
        Get
            Return midcontabil
        End Get
        Set(ByVal value As Integer)
            midcontabil = value
        End Set
    End Property

    Property contacontabil() As String
        Get
            Return mcontacontabil
        End Get
        Set(ByVal value As String)
            mcontacontabil = value
        End Set
    End Property


    Property tipo() As Integer
        Get
            Return mtipo
        End Get
        Set(ByVal value As Integer)
            mtipo = value
        End Set
    End Property

    Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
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

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Orders by idcontabil descending and keeps one row, so this returns the largest existing id;
    ''' a 0 result from RetornarIdNumerico is reported as 1, so callers never receive 0.
    ''' </summary>
    Public Function BuscarCod() As Integer

        Dim xSQL As String = "Select idcontabil From jalnenex.tbcodcontabil " & _
                             "order by idcontabil desc limit 1"

        Dim IdConta As Integer
        Dim xcon As New clsDados
        IdConta = xcon.RetornarIdNumerico(xSQL)
        If IdConta = 0 Then IdConta = 1
        Return IdConta
    End Function


    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSQL As String
        Dim xTipo As Type
        ' A Nothing ValorAProcurar fails here, before any query is built.
        xTipo = ValorAProcurar.GetType

        ' Strings and chars are quoted after every apostrophe is stripped, so "D'Ávila" is
        ' searched as 'DÁvila'; other types are concatenated unquoted. Campo is spliced in as the
        ' column name.
        If xTipo.ToString = "System.String" Or xTipo.ToString = "System.Char" Then
            xSQL = "Select * From jalnenex.tbcodcontabil " & _
            "Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            xSQL = "Select * From jalnenex.tbcodcontabil " & _
            "Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Dt As DataSet
        Dim xcon As New clsDados
        Dt = xcon.RetornarDataSet(xSQL)

        mNumRegistros = Dt.Tables(0).Rows.Count
        ' Only the first row is copied, and a DBNull column leaves its field holding its earlier
        ' value; with no rows, only NumRegistros changes.
        If mNumRegistros > 0 Then
            If IsDBNull(Dt.Tables(0).Rows(0)("idcontabil")) = False Then idcontabil = Dt.Tables(0).Rows(0)("idcontabil")
            If IsDBNull(Dt.Tables(0).Rows(0)("contacontabil")) = False Then contacontabil = Dt.Tables(0).Rows(0)("contacontabil")
            If IsDBNull(Dt.Tables(0).Rows(0)("tipo")) = False Then tipo = Dt.Tables(0).Rows(0)("tipo")
            If IsDBNull(Dt.Tables(0).Rows(0)("descricao")) = False Then descricao = Dt.Tables(0).Rows(0)("descricao")

        End If
    End Sub

    ''' <summary>
    ''' The insert lists only contacontabil, tipo and descricao, so midcontabil plays no part in it.
    ''' </summary>
    Public Sub Gravar()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("insert into jalnenex.tbcodcontabil ")
        xSQL.Append(" (")
        xSQL.Append("contacontabil")
        xSQL.Append(", ")
        xSQL.Append("tipo")
        xSQL.Append(", ")
        xSQL.Append("descricao")

        xSQL.Append(") ")
        xSQL.Append(" VALUES (")

        ' Backslashes are doubled before apostrophes are dropped, so A\B'C is written as 'A\\BC'.
        xSQL.Append("'" & Replace(Replace(mcontacontabil, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")

        xSQL.Append("" & mtipo & "")
        xSQL.Append(", ")

        xSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSQL.Append(");")

        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)


    End Sub

    ''' <summary>
    ''' Overwrites all three data columns on the row matching midcontabil; if no row has that id,
    ''' the statement changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Update jalnenex.tbcodcontabil ")
        xSQL.Append("set ")
        xSQL.Append("contacontabil=")
        xSQL.Append("'" & Replace(Replace(mcontacontabil, "\", "\\"), "'", "") & "'")
        xSQL.Append(", ")
        xSQL.Append("tipo=")
        xSQL.Append("" & mtipo & "")
        xSQL.Append(", ")
        xSQL.Append("descricao=")
        xSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        xSQL.Append(" where idcontabil=")
        xSQL.Append(midcontabil & ";")

        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)

    End Sub

    ''' <summary>
    ''' Deletes by midcontabil alone, removing whichever row the idcontabil property currently
    ''' names.
    ''' </summary>
    Public Sub Excluir()
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Delete From jalnenex.tbcodcontabil ")
        xSQL.Append(" where idcontabil=")
        xSQL.Append(midcontabil & ";")

        Dim xcon As New clsDados
        xcon.ExecutarComando(xSQL.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces into the WHERE clause as given, so Valor
    ''' must carry its own quotes: ("descricao", "like", "'%caixa%'") yields where descricao like
    ''' '%caixa%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet
        Dim xSQL As New System.Text.StringBuilder
        xSQL.Append("Select * From jalnenex.tbcodcontabil ")
        xSQL.Append("where " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)

        Dim xcmd As String = xSQL.ToString

        Dim dt As DataSet
        Dim xcon As New clsDados
        dt = xcon.RetornarDataSet(xSQL.ToString)
        Pesquisar = dt
    End Function


#End Region

End Class
