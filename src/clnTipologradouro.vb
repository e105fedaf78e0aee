''' <summary>
''' Represents one row of jalnenex.tbtipologradouro, a codigotiss and a descricao keyed by
''' idtipologradouro, and sends its reads and writes through clsDados. Buscar must run, or
''' idtipologradouro must be set, before Editar or Excluir, because both build their where clause
''' from that field alone. Gravar ignores the id and inserts codigotiss and descricao. Pesquisar
''' returns matching rows as a DataSet and leaves the properties alone.
''' </summary>
Public Class clnTipologradouro


    '' campos da tabela tipologradouro

    Private midtipologradouro As Integer
    Private mcodigotiss As String
    Private mdescricao As String


    '' objetos de retorno para o usuário
    Private mNumRegistros As Double


    ''Propriedades

    Public Property idtipologradouro() As Integer
        Get
            Return midtipologradouro
        End Get
        Set(ByVal value As Integer)
            midtipologradouro = value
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


    ''' <summary>
    ''' Gives back the current maximum idtipologradouro, or 1 when RetornarIdNumerico reports 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String = "select idtipologradouro from tbtipologradouro order by idtipologradouro desc limit 1"
        Dim vCodigo As Integer

        Dim cDados As New clsDados

        vCodigo = cDados.RetornarIdNumerico(sql)
        If vCodigo = 0 Then vCodigo = 1
        Return vCodigo

    End Function


    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sql As String

        Dim strTipo As Type
        strTipo = ValorAProcurar.GetType
        ' A String search value such as "RUA" is bound to @valor, while a number like 3 is spliced
        ' in as Where idtipologradouro=3. The choice rests on the type's name alone.
        If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbtipologradouro Where " & Campo & "=@valor"
        Else
            sql = "Select * From jalnenex.tbtipologradouro Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = Ds.Tables(0).Rows.Count
        ' NumRegistros is set before this check, so a miss leaves it at 0 while the properties
        ' keep their prior values.
        If NumRegistros > 0 Then


            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtipologradouro")) Then idtipologradouro = CInt(Ds.Tables(0).Rows(0)("idtipologradouro"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("codigotiss")) Then codigotiss = Ds.Tables(0).Rows(0)("codigotiss")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then descricao = Ds.Tables(0).Rows(0)("descricao")

        End If


    End Sub


    Public Sub Gravar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("insert into jalnenex.tbtipologradouro ")
        Sql.Append(" (")
        Sql.Append("codigotiss")
        Sql.Append(", ")
        Sql.Append("descricao")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' Column order here is codigotiss then descricao, matching the VALUES list. Both values
        ' have backslashes doubled and single quotes removed.
        Sql.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(");")


        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Editar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbtipologradouro ")
        Sql.Append("set ")

        Sql.Append("codigotiss=")
        Sql.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(" where idtipologradouro=")
        ' Only the id field selects the row, so with idtipologradouro at 0 the update reaches
        ' whatever row has id 0, if any.
        Sql.Append(midtipologradouro & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Excluir()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbtipologradouro ")
        Sql.Append(" where idtipologradouro=")
        Sql.Append(midtipologradouro & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbtipologradouro ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        ' The where clause is the raw join of Campo, Parametro and Valor, so ("descricao", "like",
        ' "'AV%'") selects descriptions starting with AV.
        Sql.Append(Valor)
        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

End Class
