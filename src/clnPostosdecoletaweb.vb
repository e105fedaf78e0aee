Imports System.Text
''' <summary>
''' Maps rows of the tbpostosdecoleta table to fields and back. Each SQL statement runs through a
''' new clsDados, and most statements prefix the table with the vNomeEsquemaWeb schema name. Buscar
''' loads the fields from a row, and Gravar, Editar and Excluir write or remove a row keyed on
''' midpostodecoleta.
''' </summary>
Public Class clnPostosdecoletaweb

    Private midpostodecoleta As Integer
    Private mdescricao As String
    Private mativo As Integer

    ''' <summary>
    ''' Row count from the most recent Buscar call; it keeps its earlier value until Buscar runs
    ''' again.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idpostodecoleta() As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(ByVal value As Integer)
            midpostodecoleta = value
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

    Public Property ativo() As Integer
        Get
            Return mativo
        End Get
        Set(ByVal value As Integer)
            mativo = value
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
    ''' Returns the highest stored idpostodecoleta, because the query sorts descending and keeps one
    ''' row. The value is not incremented, so a maximum of 7 returns 7. When RetornarIdNumerico
    ''' gives 0, the method returns 1 instead.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSQL As String
        Dim Codigo As Integer
        Dim objDados As clsDados
        strSQL = "select idpostodecoleta from tbpostosdecoleta order by idpostodecoleta desc limit 1"

        objDados = New clsDados
        Codigo = objDados.RetornarIdNumerico(strSQL)
        If Codigo = 0 Then
            Codigo = 1
        End If
        Return Codigo
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim StrSQL As String
        Dim Dados As System.Type
        ' The runtime type of the value picks the SQL form. String and Char values go through the
        ' @valor parameter. Other values are concatenated into the text, so Campo "ativo" with 1
        ' gives "...Where ativo=1". The parameter is passed in both cases. ValorAProcurar must not
        ' be Nothing, since GetType is called on it.
        Dados = ValorAProcurar.GetType
        If Dados.ToString = "System.String" Or Dados.ToString = "System.Char" Then
            StrSQL = "Select * From " & vNomeEsquemaWeb & ".tbpostosdecoleta Where " & Campo & "=@valor"
        Else
            StrSQL = "Select * From " & vNomeEsquemaWeb & ".tbpostosdecoleta Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim ds As DataSet
        Dim objDados As clsDados
        objDados = New clsDados
        ds = objDados.RetornarDataSet(StrSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Only the first row is copied. A column that is DBNull leaves its field at its previous
        ' value, and zero rows leave every field unchanged.
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idpostodecoleta")) Then
                idpostodecoleta = ds.Tables(0).Rows(0).Item("idpostodecoleta")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("ativo")) Then
                ativo = ds.Tables(0).Rows(0).Item("ativo")
            End If
        End If
    End Sub

    Public Sub Gravar()
        Dim strSQL As New StringBuilder
        strSQL.Append("insert into " & vNomeEsquemaWeb & ".tbpostosdecoleta ")
        strSQL.Append(" (")
        strSQL.Append("idpostodecoleta")
        strSQL.Append(", ")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("ativo")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' idpostodecoleta and ativo are written as plain numbers. In descricao, backslashes are
        ' doubled and single quotes are dropped, so "d'agua" is stored as "dagua".
        strSQL.Append(Me.midpostodecoleta & "")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append(Me.mativo & "")
        strSQL.Append(");")

        Dim objDados As clsDados
        objDados = New clsDados
        objDados.ExecutarComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Sets descricao and ativo on the row whose id equals midpostodecoleta, quoting descricao the
    ''' same way Gravar does. The id column itself is never changed.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As New StringBuilder
        strSQL.Append("Update " & vNomeEsquemaWeb & ".tbpostosdecoleta ")
        strSQL.Append("set ")
        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("ativo=")
        strSQL.Append(Me.mativo & "")
        strSQL.Append(" where idpostodecoleta=")
        strSQL.Append(Me.midpostodecoleta & ";")
        Dim objDados As clsDados
        objDados = New clsDados
        objDados.ExecutarComando(strSQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes by midpostodecoleta alone, so that field must hold the intended id before the call,
    ''' for example after Buscar.
    ''' </summary>
    Public Sub Excluir()
        Dim strSQL As New StringBuilder
        strSQL.Append("Delete From " & vNomeEsquemaWeb & ".tbpostosdecoleta ")
        strSQL.Append(" where idpostodecoleta=")
        strSQL.Append(Me.midpostodecoleta & ";")
        Dim objDados As clsDados
        objDados = New clsDados
        objDados.ExecutarComando(strSQL.ToString)

    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the raw text. Valor must already carry any quotes
    ''' its operator needs, e.g. Campo "descricao", Parametro "like", Valor "'%Centro%'". The tipo
    ''' argument does not affect the query.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim StrSQL As New StringBuilder
        StrSQL.Append("Select * From " & vNomeEsquemaWeb & ".tbpostosdecoleta ")
        StrSQL.Append("where " & Campo & " ")
        StrSQL.Append(Parametro & " ")
        StrSQL.Append(Valor)
        Dim strTesti As String = StrSQL.ToString
        Dim ds As DataSet
        Dim objDados As clsDados
        objDados = New clsDados
        ds = objDados.RetornarDataSet(StrSQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Applies the same filter as Pesquisar, then adds an ordering by descricao.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim StrSQL As New StringBuilder
        StrSQL.Append("Select * From " & vNomeEsquemaWeb & ".tbpostosdecoleta ")
        StrSQL.Append("where " & Campo & " ")
        StrSQL.Append(Parametro & " ")
        StrSQL.Append(Valor)
        StrSQL.Append(" order by descricao; ")

        Dim strTesti As String = StrSQL.ToString
        Dim ds As DataSet
        Dim objDados As clsDados
        objDados = New clsDados
        ds = objDados.RetornarDataSet(StrSQL.ToString)
        Return ds
    End Function

End Class
