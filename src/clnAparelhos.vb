Imports System.Text

''' <summary>
''' Reads and writes rows of jalnenex.tbaparelhos, which hold an id and a descricao. Buscar loads
''' the first matching row into the fields. Gravar, Editar and Excluir build their SQL from those
''' fields. The two search functions return DataSets without changing the fields.
''' </summary>
Public Class clnAparelhos
#Region "Atributos"
    Private midaparelho As Integer
    Private mdescricao As String
    Private mNumRegistros As Double
#End Region
#Region "Propriedades"
    Public Property idaparelho() As Integer
        Get
            Return Me.midaparelho
        End Get
        Set(ByVal Value As Integer)
            Me.midaparelho = Value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return Me.mdescricao
        End Get
        Set(ByVal Value As String)
            Me.mdescricao = Value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            Me.mNumRegistros = Value
        End Set
    End Property
#End Region

#Region "Buscar com Condição"
    ''' <summary>
    ''' Returns the largest idaparelho, or 1 when RetornarIdNumerico gives 0, as for an empty table.
    ''' With ids 2 and 9 it returns 9, not 10.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim pComando As String
        pComando = "select idaparelho from jalnenex.tbaparelhos order by idaparelho desc limit 1"
        Dim pDados As New clsDados
        Dim pID As Integer
        pID = pDados.RetornarIdNumerico(pComando)
        If pID = 0 Then
            pID = 1
        End If
        Return pID
    End Function
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sql As String
        Dim Tipo As Type
        Tipo = ValorAProcurar.GetType
        Dim pDados As clsDados
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbaparelhos Where " & Campo & "=@valor"
        Else
            sql = "Select * From jalnenex.tbaparelhos Where " & Campo & "=" & "" & ValorAProcurar & ""
        End If
        Dim RsAparelhos As DataSet
        pDados = New clsDados
        RsAparelhos = pDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = RsAparelhos.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(RsAparelhos.Tables(0).Rows(0).Item("idaparelho")) Then idaparelho = RsAparelhos.Tables(0).Rows(0).Item("idaparelho")
            If Not IsDBNull(RsAparelhos.Tables(0).Rows(0).Item("descricao")) Then descricao = RsAparelhos.Tables(0).Rows(0).Item("descricao")
        End If
    End Sub
#End Region

#Region "Metodos"
    Public Sub Gravar()
        Dim pComando As New StringBuilder
        pComando.Append("insert into jalnenex.tbaparelhos ")
        pComando.Append(" (")
        pComando.Append("descricao")
        pComando.Append(") ")
        pComando.Append(" VALUES (")
        ' Backslashes are doubled so MySQL reads each as one literal backslash. Apostrophes are
        ' dropped, not escaped, so "lamp's stand" is stored as "lamps stand".
        pComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        pComando.Append(");")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites descricao of the row whose idaparelho equals midaparelho, so the id must be set
    ''' first, usually by Buscar.
    ''' </summary>
    Public Sub Editar()
        Dim pComando As New StringBuilder
        pComando.Append("Update jalnenex.tbaparelhos ")
        pComando.Append("set ")
        pComando.Append("descricao=")
        pComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        pComando.Append(" where idaparelho=")
        pComando.Append(midaparelho & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes by midaparelho alone; descricao plays no part.
    ''' </summary>
    Public Sub Excluir()
        Dim pComando As New StringBuilder
        pComando.Append("Delete From jalnenex.tbaparelhos ")
        pComando.Append(" where idaparelho=")
        pComando.Append(midaparelho & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub

    ''' <summary>
    ''' Valor is appended verbatim after Campo and Parametro, so text literals need their own
    ''' quotes, e.g. Campo "descricao", Parametro "like", Valor "'A%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append("Select * From jalnenex.tbaparelhos ")
        pComando.Append("where " & Campo & " ")
        pComando.Append(Parametro & " ")
        pComando.Append(Valor)
        Dim pr As String = pComando.ToString
        Dim pDataSet As DataSet
        Dim pDados As New clsDados
        pDataSet = pDados.RetornarDataSet(pComando.ToString)
        Return pDataSet
    End Function

    ''' <summary>
    ''' Same filter as Pesquisar with " order by descricao" added after Valor, so Valor must not end
    ''' the statement.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append("Select * From jalnenex.tbaparelhos ")
        pComando.Append("where " & Campo & " ")
        pComando.Append(Parametro & " ")
        pComando.Append(Valor)
        pComando.Append(" order by descricao; ")
        Dim pr As String = pComando.ToString
        Dim pDataSet As DataSet
        Dim pDados As New clsDados
        pDataSet = pDados.RetornarDataSet(pComando.ToString)
        Return pDataSet
    End Function
#End Region


End Class
