Imports MySql.Data.MySqlClient

''' <summary>Estatísticas de resultados (tbrestatisticas): cada uma reúne exames e condições em tbestatisticaexames.</summary>
Public Class clnRestatisticas

    ''' <summary>
    ''' Key of the statistic row. Gravar fills it with the new id, and Editar and Excluir use it as
    ''' the value in their WHERE clauses.
    ''' </summary>
    Private midestatistica As Integer
    Private mdescricao As String
    ''' <summary>
    ''' Row count from the last Buscar. Callers test it with &gt; 0 to learn whether a record was
    ''' found.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idestatistica() As Integer
        Get
            Return midestatistica
        End Get
        Set(ByVal value As Integer)
            midestatistica = value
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

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Ds As DataSet
        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet("Select * From jalnenex.tbrestatisticas Where " & Campo & " = @valor", New MySqlParameter("@valor", ValorAProcurar))

        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Only the first returned row is copied. A NULL column is skipped and leaves the
            ' property unchanged.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idestatistica")) Then idestatistica = CInt(Ds.Tables(0).Rows(0)("idestatistica"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then descricao = Ds.Tables(0).Rows(0)("descricao")
        End If
    End Sub

    Public Function Gravar() As Integer
        Dim cDados As New clsDados
        ' The insert and last_insert_id() run in one command on one connection, so the selected
        ' value is the id this insert generated. It arrives as the single cell of Tables(0).
        Dim Ds As DataSet = cDados.RetornarDataSet("insert into jalnenex.tbrestatisticas (descricao) values (@descricao); select last_insert_id()",
                                                   New MySqlParameter("@descricao", mdescricao))
        midestatistica = CInt(Ds.Tables(0).Rows(0)(0))
        Return midestatistica
    End Function

    ''' <summary>
    ''' Rewrites only the description of the row whose id is midestatistica. An id with no row
    ''' changes nothing and raises no error.
    ''' </summary>
    Public Sub Editar()
        Dim cDados As New clsDados
        cDados.ExecutarComando("update jalnenex.tbrestatisticas set descricao = @descricao where idestatistica = @id",
                               New MySqlParameter("@descricao", mdescricao), New MySqlParameter("@id", midestatistica))
    End Sub

    ''' <summary>Exclui a estatística e os exames que ela reúne.</summary>
    Public Sub Excluir()
        Dim cDados As New clsDados
        ' The linked exam rows are removed before the statistic itself, so none is left referring
        ' to an id that no longer exists.
        cDados.ExecutarComando("delete from jalnenex.tbestatisticaexames where idestatistica = @id", New MySqlParameter("@id", midestatistica))
        cDados.ExecutarComando("delete from jalnenex.tbrestatisticas where idestatistica = @id", New MySqlParameter("@id", midestatistica))
    End Sub

    ''' <summary>Estatísticas cuja descrição contém pTexto (todas se vazio), por descrição.</summary>
    Public Function Pesquisar(ByVal pTexto As String) As DataSet
        Dim cDados As New clsDados
        ' The text is wrapped in % on both sides for LIKE. An empty pTexto gives the pattern "%%",
        ' which returns every row ordered by description.
        Return cDados.RetornarDataSet("Select idestatistica, descricao From jalnenex.tbrestatisticas Where descricao like @texto order by descricao",
                                      New MySqlParameter("@texto", "%" & pTexto & "%"))
    End Function

End Class
