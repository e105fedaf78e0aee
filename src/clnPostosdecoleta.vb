Imports System.Text
Public Class clnPostosdecoleta

    ''' <summary>
    ''' Key used in the where clause of Editar and Excluir. Gravar leaves it out of the insert, so
    ''' it must come from Buscar or the setter before an update or delete.
    ''' </summary>
    Private midpostodecoleta As Int32
    Private mdescricao As String
    ''' <summary>
    ''' Written into the SQL text as a bare number in Gravar and Editar, with no quotes.
    ''' </summary>
    Private mativo As Int32
    ''' <summary>
    ''' Row count of the last Buscar, kept as a Double. When it is 0 the other fields still hold
    ''' whatever they had before that call.
    ''' </summary>
    Private mNumRegistros As Double

    Public Sub New()
    End Sub

    Public Property idpostodecoleta As Int32
        Get
            Return midpostodecoleta
        End Get
        Set(value As Int32)
            midpostodecoleta = value
        End Set
    End Property

    Public Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(value As String)
            mdescricao = value
        End Set
    End Property

    Public Property ativo As Int32
        Get
            Return mativo
        End Get
        Set(value As Int32)
            mativo = value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the largest idpostodecoleta by sorting descending and taking one row, and turns a
    ''' lookup result of 0 into 1. For example, ids 4, 9 and 15 give 15, the current highest rather
    ''' than the next free value, and an empty table gives 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim dbDados As New clsDados
        Dim strSQL As String
        Dim IdCodigo As Int32
        strSQL = "select idpostodecoleta from tbpostosdecoleta order by idpostodecoleta desc limit 1"
        IdCodigo = dbDados.RetornarIdNumerico(strSQL)
        If IdCodigo = 0 Then
            IdCodigo = 1
        End If
        Return IdCodigo
    End Function

    ''' <summary>
    ''' Loads the first matching row into the properties. ValorAProcurar must not be Nothing, since
    ''' GetType is called on it first.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim dbDados As New clsDados
        Dim ds As DataSet
        Dim strSQL As String
        Dim tipoCampo As Type
        tipoCampo = ValorAProcurar.GetType
        ' String and Char values go through the @valor parameter. Any other type is concatenated
        ' into the text, so 42 with Campo "idpostodecoleta" gives "...Where idpostodecoleta=42".
        If tipoCampo.ToString = "System.String" Or tipoCampo.ToString = "System.Char" Then
            strSQL = "Select * From jalnenex.tbpostosdecoleta Where " + Campo + "=@valor"
        Else
            strSQL = "Select * From jalnenex.tbpostosdecoleta Where " + Campo + "=" & ValorAProcurar & ""
        End If

        ' The @valor parameter is passed on every call, even when the numeric branch left no
        ' @valor in the text.
        ds = dbDados.RetornarDataSet(strSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count()

        ' Only row 0 is copied and any further matches are ignored. A DBNull column leaves the
        ' matching property at its previous value.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idpostodecoleta")) Then
                Me.idpostodecoleta = CInt(ds.Tables(0).Rows(0)("idpostodecoleta"))
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("descricao")) Then
                Me.descricao = CStr(ds.Tables(0).Rows(0)("descricao"))
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0)("ativo")) Then
                Me.ativo = CInt(ds.Tables(0).Rows(0)("ativo"))
            End If

        End If
    End Sub

    Public Sub Gravar()
        Dim strSql As New StringBuilder
        strSql.Append("insert into jalnenex.tbpostosdecoleta ")
        strSql.Append(" (")
        strSql.Append("descricao")
        strSql.Append(", ")
        strSql.Append("ativo")
        strSql.Append(") ")
        strSql.Append(" VALUES (")
        ' Backslashes are doubled and single quotes dropped before the value is quoted, so "Sala
        ' d'Água\2" is stored as 'Sala dÁgua\\2'. An empty or unset description is written as ''.
        strSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("" & mativo & "")

        strSql.Append(");")
        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSql.ToString())

    End Sub


    ''' <summary>
    ''' Overwrites descricao and ativo of the row whose key equals midpostodecoleta. When no row has
    ''' that key, nothing changes.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As New StringBuilder

        strSQL.Append("Update jalnenex.tbpostosdecoleta ")
        strSQL.Append("set ")
        strSQL.Append("descricao=")
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("ativo=")
        strSQL.Append("" & mativo & "")

        strSQL.Append(" where idpostodecoleta=")
        strSQL.Append("" & midpostodecoleta & ";")

        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Removes the row keyed by midpostodecoleta, so idpostodecoleta must be loaded or set first.
    ''' </summary>
    Public Sub Excluir()

        Dim strSQL As New StringBuilder
        strSQL.Append("Delete From jalnenex.tbpostosdecoleta ")
        strSQL.Append(" where idpostodecoleta=")
        strSQL.Append("" & midpostodecoleta & ";")

        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Joins Campo, Parametro and Valor after "where" exactly as given, so Valor must carry its own
    ''' quotes. For example, ("descricao", "like", "'%norte%'") becomes "... where descricao like
    ''' '%norte%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String,
                              ByVal Parametro As String,
                              ByVal Valor As String,
                              ByVal tipo As String) _
                                   As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append("Select * From jalnenex.tbpostosdecoleta ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)

        Dim sPesquisa = strSQL.ToString()

        Dim dbDados As New clsDados
        Dim ds = dbDados.RetornarDataSet(strSQL.ToString())

        Return ds

    End Function

    ''' <summary>
    ''' Uses the same filter as Pesquisar, sorted by descricao. Valor must not end with its own
    ''' semicolon or order clause, because the sort clause is appended after it.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String,
                              ByVal Parametro As String,
                              ByVal Valor As String,
                              ByVal tipo As String) _
                                   As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append("Select * From jalnenex.tbpostosdecoleta ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)
        strSQL.Append(" order by descricao; ")

        Dim sPesquisa = strSQL.ToString()

        Dim dbDados As New clsDados
        Dim ds = dbDados.RetornarDataSet(strSQL.ToString())

        Return ds
    End Function


End Class
