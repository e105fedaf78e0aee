Imports System.Text

''' <summary>
''' Reads and writes rows of jalnenex.tbbancos, each with an id, a descricao and a numbanco code
''' kept as text. Buscar and buscarnum load one row into the fields. Gravar, Editar and Excluir
''' build their SQL from those fields. Pesquisar and PesquisarImpressaoTabela return DataSets
''' without changing them.
''' </summary>
Public Class clnBancos
#Region "Atributos"
    Private midbanco As Integer
    Private mdescricao As String
    Private mnumbanco As String
    Private mNumRegistros As Double
#End Region
#Region "Propriedades"
    Public Property idbanco() As Integer
        Get
            Return Me.midbanco
        End Get
        Set(ByVal Value As Integer)
            Me.midbanco = Value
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
    Public Property numbanco() As String
        Get
            Return Me.mnumbanco
        End Get
        Set(ByVal Value As String)
            Me.mnumbanco = Value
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
    ''' Returns the largest idbanco, the current maximum rather than the next id. When
    ''' RetornarIdNumerico gives 0, as for an empty table, it returns 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim pComando As String
        pComando = "Select idbanco From jalnenex.tbbancos order by idbanco desc limit 1"
        Dim pDados As New clsDados
        Dim pID As Integer
        pID = pDados.RetornarIdNumerico(pComando)
        If pID = 0 Then
            pID = 1
        End If
        Return pID
    End Function
    ''' <summary>
    ''' Unlike Buscar in the two classes above, a String or Char value is written into the SQL as a
    ''' quoted literal with apostrophes removed and no parameter, so "X'Y" searches for 'XY'. Other
    ''' types are inserted as their text. Only row 0 is copied and NULL columns are skipped;
    ''' NumRegistros tells whether anything matched.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sql As String
        Dim Tipo As Type
        Tipo = ValorAProcurar.GetType
        Dim pDados As clsDados
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbbancos Where " & Campo & "=" & "'" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            sql = "Select * From jalnenex.tbbancos Where " & Campo & "=" & "" & ValorAProcurar & ""
        End If
        Dim Rsbanco As DataSet
        pDados = New clsDados
        Rsbanco = pDados.RetornarDataSet(sql)
        NumRegistros = Rsbanco.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(Rsbanco.Tables(0).Rows(0).Item("idbanco")) Then idbanco = Rsbanco.Tables(0).Rows(0).Item("idbanco")
            If Not IsDBNull(Rsbanco.Tables(0).Rows(0).Item("descricao")) Then descricao = Rsbanco.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(Rsbanco.Tables(0).Rows(0).Item("numbanco")) Then numbanco = Rsbanco.Tables(0).Rows(0).Item("numbanco")

        End If
    End Sub
#End Region

#Region "Metodos"
    Public Sub Gravar()
        Dim pComando As New StringBuilder
        pComando.Append("insert into jalnenex.tbbancos ")
        pComando.Append(" (")
        pComando.Append("descricao")
        pComando.Append(", ")
        pComando.Append("numbanco")
        pComando.Append(") ")
        pComando.Append(" VALUES (")
        ' Both text values get the same treatment: backslashes doubled and apostrophes dropped. So
        ' "a\b" is sent as 'a\\b', which MySQL stores as a\b.
        pComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        pComando.Append(", ")
        pComando.Append("'" & Replace(Replace(mnumbanco, "\", "\\"), "'", "") & "'")
        pComando.Append(");")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Rewrites descricao and numbanco of the row whose idbanco equals midbanco, so that id must be
    ''' set first, e.g. through Buscar.
    ''' </summary>
    Public Sub Editar()
        Dim pComando As New StringBuilder
        pComando.Append("Update jalnenex.tbbancos ")
        pComando.Append("set ")
        pComando.Append("descricao=")
        pComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        pComando.Append(", ")
        pComando.Append("numbanco=")
        pComando.Append("'" & Replace(Replace(mnumbanco, "\", "\\"), "'", "") & "'")
        pComando.Append(" where idbanco=")
        pComando.Append(midbanco & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row keyed by midbanco; descricao and numbanco play no part.
    ''' </summary>
    Public Sub Excluir()
        Dim pComando As New StringBuilder
        pComando.Append("Delete From jalnenex.tbbancos ")
        pComando.Append(" where idbanco=")
        pComando.Append(midbanco & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub

    ''' <summary>
    ''' Valor is appended verbatim, so text literals need their own quotes. Campo "numbanco",
    ''' Parametro "=" and Valor "'001'" filter on that code.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append("Select * From jalnenex.tbbancos ")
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
    ''' Like Pesquisar, with " order by descricao" after Valor, so Valor must not end the statement.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append("Select * From jalnenex.tbbancos ")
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

    ''' <summary>
    ''' Looks a bank up by mnumbanco, cleaned the same way as in Gravar. descricao is reset to ""
    ''' first, so after a miss descricao is empty while idbanco and numbanco keep their old values.
    ''' </summary>
    Public Sub buscarnum()
        Dim sql1 As String = "select * from jalnenex.tbbancos where numbanco='" & Replace(Replace(mnumbanco, "\", "\\"), "'", "") & "'"
        Dim rs As DataSet
        Dim pDados1 As New clsDados
        rs = pDados1.RetornarDataSet(sql1)
        descricao = ""
        If rs.Tables(0).Rows.Count > 0 Then
            ' Unlike Buscar, no DBNull check is made here, so idbanco, numbanco and descricao of
            ' the matched row must all be non-null.
            idbanco = rs.Tables(0).Rows(0).Item("idbanco")
            numbanco = rs.Tables(0).Rows(0).Item("numbanco")
            descricao = rs.Tables(0).Rows(0).Item("descricao")
        End If
    End Sub

#End Region


End Class
