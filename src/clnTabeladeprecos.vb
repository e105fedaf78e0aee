''' <summary>
''' Maps one row of jalnenex.tbtabeladeprecos (id, descricao, codigotiss) onto properties and runs
''' the table's SQL through clsDados. Buscar loads the first match and sets NumRegistros, and Gravar
''' inserts a new row. Editar and Excluir act on the row named by idtabeladeprecos. Excluir is the
''' only method that touches a second table, tbexamepreco.
''' </summary>
Public Class clnTabeladeprecos


    '' campos da tabela tabeladeprecos

    Private midtabeladeprecos As Integer
    Private mdescricao As String
    Private mcodigotiss As String

    '' objetos de retorno para o usuário
    Private mNumRegistros As Double


    ''Propriedades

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
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property


    ''' <summary>
    ''' Yields the largest idtabeladeprecos already present, or 1 when RetornarIdNumerico returns 0;
    ''' it does not add a new id.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String = "select idtabeladeprecos from tbtabeladeprecos order by idtabeladeprecos desc limit 1"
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
        ' String and Char values bind to @valor, whereas an Integer 4 becomes the text Where
        ' idtabeladeprecos=4 inside the SQL.
        If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbtabeladeprecos Where " & Campo & "=@valor"
        Else
            sql = "Select * From jalnenex.tbtabeladeprecos Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet

        Dim cDados As New clsDados
        ' The parameter is added on both branches, even though only the string query names @valor.
        Ds = cDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then


            ' Columns are copied from row zero only when they are not DBNull. A reused instance
            ' can therefore keep a codigotiss from an earlier Buscar.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtabeladeprecos")) Then idtabeladeprecos = CInt(Ds.Tables(0).Rows(0)("idtabeladeprecos"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then descricao = Ds.Tables(0).Rows(0)("descricao")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("codigotiss")) Then codigotiss = Ds.Tables(0).Rows(0)("codigotiss")

        End If


    End Sub


    Public Sub Gravar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("insert into jalnenex.tbtabeladeprecos ")
        Sql.Append(" (")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("codigotiss")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' idtabeladeprecos is left out of the insert. Text values have single quotes removed after
        ' their backslashes are doubled, so Plano's is stored as 'Planos'.
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Sql.Append(");")


        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Editar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbtabeladeprecos ")
        Sql.Append("set ")

        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("codigotiss=")
        Sql.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Sql.Append(" where idtabeladeprecos=")
        Sql.Append(midtabeladeprecos & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Excluir()

        Dim Sql As New System.Text.StringBuilder

        Dim cDados As New clsDados
        ' Rows of tbexamepreco with this idtabeladeprecos are deleted before the price table row,
        ' so no exam price is left pointing at an id that no longer exists. The same clsDados
        ' instance runs both commands.
        cDados.ExecutarComando("delete from jalnenex.tbexamepreco where idtabeladeprecos = " & midtabeladeprecos & ";")

        Sql.Append("Delete From jalnenex.tbtabeladeprecos ")
        Sql.Append(" where idtabeladeprecos=")
        Sql.Append(midtabeladeprecos & ";")

        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbtabeladeprecos ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        ' Valor is appended last and exactly as given, so text comparisons need their own quotes.
        ' For example ("codigotiss", "=", "'22'") gives where codigotiss = '22'.
        Sql.Append(Valor)
        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

End Class
