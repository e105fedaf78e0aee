Imports System.Text
''' <summary>
''' Keeps one row of the jalnenex.tbcbo table in memory and moves it to and from MySQL through
''' clsDados. Buscar fills the properties from the first matching row and sets NumRegistros. Editar
''' and Excluir then act on the row whose key is in idcbo, while Gravar inserts the current cbo,
''' idcbogrupo and descricao as a new row. BuscarCod reports the highest stored key. Pesquisar and
''' PesquisarImpressaoTabela return whole result sets built from SQL fragments the caller supplies,
''' and leave the properties untouched.
''' </summary>
Public Class clnCbo
#Region "Atributos"
    Dim midcbo As Integer
    Dim mcbo As String
    Dim midcbogrupo As Integer
    Dim mdescricao As String
    ''' <summary>
    ''' Holds a row count as a Double; Buscar sets it and callers test it against zero.
    ''' </summary>
    Dim mNumRegistros As Double
#End Region
#Region "Propriedades"
    Public Property idcbo As Integer
        Get
            Return midcbo
        End Get
        Set(ByVal value As Integer)
            midcbo = value
        End Set
    End Property
    Public Property cbo As String
        Get
            Return mcbo
        End Get
        Set(ByVal value As String)
            mcbo = value
        End Set
    End Property
    Public Property idcbogrupo As Integer
        Get
            Return midcbogrupo
        End Get
        Set(ByVal value As Integer)
            midcbogrupo = value
        End Set
    End Property

    Public Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property
    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
#End Region
#Region "Métodos"
    Function BuscarCod() As Integer
        ' Sorting in descending order with limit 1 yields the largest existing idcbo, not the next
        ' free one: with keys 3, 8 and 12 the query returns 12.
        Dim vSql As String = "select idcbo from jalnenex.tbcbo order by idcbo desc limit 1"
        Dim vResult As Integer

        Dim c As New clsDados
        vResult = c.RetornarIdNumerico(vSql)

        ' A zero result from clsDados.RetornarIdNumerico is turned into 1, so this function never
        ' returns 0.
        If vResult = 0 Then
            vResult = 1
        End If
        Return vResult
    End Function
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim tipo As Type
        Dim Sql As String
        ' ValorAProcurar must not be Nothing, since GetType on it would throw before any query
        ' runs.
        tipo = ValorAProcurar.GetType()
        ' Only String and Char values go through the @valor parameter; other types are written
        ' into the SQL in their string form, so Buscar("idcbo", 7) produces "...Where idcbo=7".
        ' Campo is always inserted as text and must be a valid column name.
        If tipo.ToString() = "System.String" Or tipo.ToString() = "System.Char" Then
            Sql = "Select * From jalnenex.tbcbo Where " & Campo & "=@valor"
        Else
            Sql = "Select * From jalnenex.tbcbo Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim dsCbo As DataSet
        Dim c As New clsDados
        ' The parameter is supplied in both branches, but in the non-text branch the SQL has no
        ' @valor placeholder to bind it to.
        dsCbo = c.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dsCbo.Tables(0).Rows.Count
        ' Only the first row is copied even when several match, and DBNull columns are skipped, so
        ' those properties keep whatever they held before the call.
        If NumRegistros > 0 Then
            If IsDBNull(dsCbo.Tables(0).Rows(0)("idcbo")) = False Then idcbo = dsCbo.Tables(0).Rows(0)("idcbo")
            If IsDBNull(dsCbo.Tables(0).Rows(0)("cbo")) = False Then cbo = dsCbo.Tables(0).Rows(0)("cbo")
            If IsDBNull(dsCbo.Tables(0).Rows(0)("idcbogrupo")) = False Then idcbogrupo = dsCbo.Tables(0).Rows(0)("idcbogrupo")
            If IsDBNull(dsCbo.Tables(0).Rows(0)("descricao")) = False Then descricao = dsCbo.Tables(0).Rows(0)("descricao")
        End If
    End Sub
    Public Sub Gravar()
        Dim Sql As New StringBuilder
        Sql.Append("insert into jalnenex.tbcbo ")
        Sql.Append(" (")
        Sql.Append("cbo")
        Sql.Append(", ")
        Sql.Append("idcbogrupo")
        Sql.Append(", ")
        Sql.Append("descricao")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' Backslashes are doubled first and apostrophes are then removed rather than escaped, so
        ' O'Neil is stored as ONeil; an unset field becomes the empty literal ''.
        Sql.Append("'" & Replace(Replace(mcbo, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        ' idcbo is not in the column list, so that property plays no part in the insert;
        ' idcbogrupo goes in unquoted as a number.
        Sql.Append("" & midcbogrupo & "")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(");")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    Public Sub Editar()
        Dim Sql As New StringBuilder
        Sql.Append("Update jalnenex.tbcbo ")
        Sql.Append("set ")
        Sql.Append("cbo=")
        Sql.Append("'" & Replace(Replace(mcbo, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("idcbogrupo=")
        Sql.Append("" & midcbogrupo & "")
        Sql.Append(", ")
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        ' The row is matched by midcbo, so idcbo must be set, for example by Buscar, before
        ' calling; left at 0 it targets key 0.
        Sql.Append(" where idcbo=")
        Sql.Append(midcbo & ";")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    Public Sub Excluir()
        Dim Sql As New StringBuilder
        Sql.Append("Delete From jalnenex.tbcbo ")
        Sql.Append(" where idcbo=")
        ' As in Editar, the key comes from midcbo, and the statement deletes whichever row has
        ' that id.
        Sql.Append(midcbo & ";")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces exactly as given, so Valor must carry its
    ''' own quotes: Pesquisar("descricao", "like", "'%ABC%'", "") gives Select * From jalnenex.tbcbo
    ''' where descricao like '%ABC%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("Select * From jalnenex.tbcbo ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim wSQL As String = Sql.ToString
        Dim dsCbo As DataSet
        Dim c As New clsDados
        dsCbo = c.RetornarDataSet(Sql.ToString)
        Return dsCbo
    End Function
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("Select * From jalnenex.tbcbo ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' Applies the same filter as Pesquisar with the rows sorted by descricao; the leading
        ' space keeps the order clause from running into Valor.
        Sql.Append(" order by descricao  ")
        Dim wSQL As String = Sql.ToString
        Dim dsCbo As DataSet
        Dim c As New clsDados
        dsCbo = c.RetornarDataSet(Sql.ToString)
        Return dsCbo
    End Function
#End Region
End Class
