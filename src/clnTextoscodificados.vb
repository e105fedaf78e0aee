''' <summary>
''' Holds one row of jalnenex.tbtextoscodificados (a text, its atalho and an integer cultura) in
''' properties, and moves it to and from the database through clsDados. Buscar loads the first row
''' that matches one column and records the match count in NumRegistros. Gravar inserts the current
''' values, and Editar and Excluir use idtextocodificado as the key. Pesquisar returns rows that can
''' optionally be sorted by texto, while PesquisarImpressaoTabela always sorts by texto.
''' </summary>
Public Class clnTextoscodificados


    '' campos da tabela textoscodificados

    Private midtextocodificado As Integer
    Private mtexto As String
    Private matalho As String
    Private mcultura As Integer


    '' objetos de retorno para o usuário
    Private mNumRegistros As Double


    ''Propriedades

    Public Property idtextocodificado() As Integer
        Get
            Return midtextocodificado
        End Get
        Set(ByVal value As Integer)
            midtextocodificado = value
        End Set
    End Property

    Public Property texto() As String
        Get
            Return mtexto
        End Get
        Set(ByVal value As String)
            mtexto = value
        End Set
    End Property

    Public Property atalho() As String
        Get
            Return matalho
        End Get
        Set(ByVal value As String)
            matalho = value
        End Set
    End Property

    Public Property cultura() As Integer
        Get
            Return mcultura
        End Get
        Set(ByVal value As Integer)
            mcultura = value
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
    ''' Reads the highest idtextocodificado now stored and returns it unchanged, mapping a 0 from
    ''' RetornarIdNumerico to 1. For ids 1 to 40 it returns 40.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String = "select idtextocodificado from tbtextoscodificados order by idtextocodificado desc limit 1"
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
        ' The test compares type names as strings. An Integer such as 2 for cultura bypasses
        ' @valor and is written in as cultura=2, while a String atalho such as "/ab" is bound as a
        ' parameter.
        If strTipo.ToString = "System.String" Or strTipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbtextoscodificados Where " & Campo & "=@valor"
        Else
            sql = "Select * From jalnenex.tbtextoscodificados Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = Ds.Tables(0).Rows.Count
        ' Only the first returned row fills the properties; a second matching atalho is counted in
        ' NumRegistros but not read.
        If NumRegistros > 0 Then


            If Not IsDBNull(Ds.Tables(0).Rows(0)("idtextocodificado")) Then idtextocodificado = CInt(Ds.Tables(0).Rows(0)("idtextocodificado"))
            If Not IsDBNull(Ds.Tables(0).Rows(0)("texto")) Then texto = Ds.Tables(0).Rows(0)("texto")
            If Not IsDBNull(Ds.Tables(0).Rows(0)("atalho")) Then atalho = Ds.Tables(0).Rows(0)("atalho")
            ' Null columns are skipped, which leaves earlier property values in place. cultura
            ' passes through CInt in the same way as the id.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("cultura")) Then cultura = CInt(Ds.Tables(0).Rows(0)("cultura"))

        End If


    End Sub


    Public Sub Gravar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("insert into jalnenex.tbtextoscodificados ")
        Sql.Append(" (")
        Sql.Append("texto")
        Sql.Append(", ")
        Sql.Append("atalho")
        Sql.Append(", ")
        Sql.Append("cultura")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' texto and atalho go through the same filter, which doubles backslashes and then drops
        ' single quotes, so it's ok becomes 'its ok'.
        Sql.Append("'" & Replace(Replace(mtexto, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(matalho, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        ' cultura is an Integer and is written unquoted, so an instance whose cultura was never
        ' set inserts 0.
        Sql.Append(mcultura & "")
        Sql.Append(");")


        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Editar()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Update jalnenex.tbtextoscodificados ")
        Sql.Append("set ")

        Sql.Append("texto=")
        Sql.Append("'" & Replace(Replace(mtexto, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("atalho=")
        Sql.Append("'" & Replace(Replace(matalho, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("cultura=")
        ' Every column is rewritten. A texto loaded by Buscar and left unchanged is still saved
        ' back with its single quotes removed.
        Sql.Append(mcultura & "")
        Sql.Append(" where idtextocodificado=")
        Sql.Append(midtextocodificado & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Sub Excluir()

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbtextoscodificados ")
        Sql.Append(" where idtextocodificado=")
        Sql.Append(midtextocodificado & ";")

        Dim cDados As New clsDados
        cDados.ExecutarComando(Sql.ToString)

    End Sub

    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, Optional pOrdenar As Boolean = False) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbtextoscodificados ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        ' When pOrdenar is True the clause goes after Valor, so Valor must not already end with
        ' order by or limit. The default False leaves row order to the server.
        If pOrdenar Then Sql.Append(" order by texto ")
        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbtextoscodificados ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' Unlike in Pesquisar, sorting by texto is unconditional here.
        Sql.Append(" Order By texto ")

        Dim mSql As String = Sql.ToString

        Dim Ds As DataSet

        Dim cDados As New clsDados
        Ds = cDados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

End Class
