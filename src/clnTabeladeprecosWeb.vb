Imports System.Text
Public Class clnTabeladeprecosWeb
    Private midtabeladeprecos As Integer
    Private mdescricao As String
    Private mcodigotiss As String
    Private mNumRegistros As Double
    Public Property idtabeladeprecos() As Integer
        Get
            Return midtabeladeprecos
        End Get
        Set(ByVal value As Integer)
            midtabeladeprecos = value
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
    Public Property codigotiss() As String
        Get
            Return mcodigotiss
        End Get
        Set(ByVal value As String)
            mcodigotiss = value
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
    ''' Returns the largest stored idtabeladeprecos, with a 0 result turned into 1; unlike the other
    ''' queries here the table name carries no schema prefix, so it reads from the connection's
    ''' default database.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String
        Dim vcod As Integer
        vSQL = "select idtabeladeprecos from tbtabeladeprecos order by idtabeladeprecos desc limit 1"
        Dim vObjUnit As New clsDados
        vcod = vObjUnit.RetornarIdNumerico(vSQL)
        If vcod = Nothing Then
            vcod = 1
        End If
        Return vcod 'autoincremento
    End Function
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Tipo As System.Type = ValorAProcurar.GetType
        Dim vSQL As String

        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' Every other statement in this class is qualified with the schema held in
            ' modJalnenex.vNomeEsquemaWeb.
            vSQL = "Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos Where " & Campo & "=@valor"
        Else
            vSQL = "Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim vObjetoUnit As New clsDados
        Dim vObjDataSet As DataSet = vObjetoUnit.RetornarDataSet(vSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = vObjDataSet.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")) Then
                Me.idtabeladeprecos = vObjDataSet.Tables(0).Rows(0).Item("idtabeladeprecos")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = vObjDataSet.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(vObjDataSet.Tables(0).Rows(0).Item("codigotiss")) Then
                Me.codigotiss = vObjDataSet.Tables(0).Rows(0).Item("codigotiss")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The key is inserted explicitly from Me.idtabeladeprecos, so it must be set before the call;
    ''' apostrophes are stripped from both text fields and nothing is returned.
    ''' </summary>
    Public Sub Gravar()
        Dim strSQL As New StringBuilder()
        strSQL.Append("insert into " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos ")
        strSQL.Append(" (")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("codigotiss")
        strSQL.Append(", ")
        strSQL.Append("idtabeladeprecos ")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        strSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Me.codigotiss, "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("" & Me.idtabeladeprecos)
        strSQL.Append(");")

        Dim ObjetoUnit As New clsDados()
        ObjetoUnit.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Updates both text fields of the row matching Me.idtabeladeprecos; no company filter applies,
    ''' and a missing id changes no row.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As New StringBuilder()
        strSQL.Append("Update " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos ")
        strSQL.Append("set ")

        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        strSQL.Append(", ")

        strSQL.Append("codigotiss=")
        strSQL.Append("'" & Replace(Me.codigotiss, "'", "") & "'")
        strSQL.Append(" where idtabeladeprecos=")
        strSQL.Append(Me.idtabeladeprecos & ";")


        Dim ObjetoUnit As New clsDados()
        ObjetoUnit.ExecutarComando(strSQL.ToString())
    End Sub

    Public Sub Excluir()
        Dim strSQL As New StringBuilder()
        Dim vObjDados As New clsDados
        ' Dependent tbexamepreco rows go first so no price row is left referring to a deleted
        ' table; each statement runs as its own command, so if the second one fails, the price
        ' rows are already gone while the table row stays.
        vObjDados.ExecutarComando("delete from " + modJalnenex.vNomeEsquemaWeb + ".tbexamepreco where idtabeladeprecos = " & idtabeladeprecos & ";")
        strSQL.Append("Delete From " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos ")
        strSQL.Append(" where idtabeladeprecos=")
        strSQL.Append(Me.idtabeladeprecos & ";")

        vObjDados.ExecutarComando(strSQL.ToString())
    End Sub
    ''' <summary>
    ''' Builds the same raw "where Campo Parametro Valor" clause as the status search, with Valor
    ''' needing its own quotes, but without a company filter or a row limit.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim strSQL As New StringBuilder()
        Dim strPesquisa As String
        strSQL.Append("Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbtabeladeprecos ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strPesquisa = strSQL.ToString
        Dim vObjDataSet As DataSet
        Dim vObjetoUnit As New clsDados
        vObjDataSet = vObjetoUnit.RetornarDataSet(strSQL.ToString)
        Return vObjDataSet

    End Function
End Class
