Imports MySql.Data.MySqlClient

''' <summary>Estatísticas de resultados (tbrestatisticas): cada uma reúne exames e condições em tbestatisticaexames.</summary>
Public Class clnRestatisticas

    Private midestatistica As Integer
    Private mdescricao As String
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
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idestatistica")) Then idestatistica = CInt(Ds.Tables(0).Rows(0)("idestatistica"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then descricao = Ds.Tables(0).Rows(0)("descricao")
        End If
    End Sub

End Class
