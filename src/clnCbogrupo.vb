Imports System.Text
''' <summary>
''' Mirrors one row of jalnenex.tbcbogrupo, a key and a description, and moves it through clsDados.
''' Buscar loads the first matching row into the properties and sets NumRegistros, after which
''' Editar and Excluir act on the row keyed by idcbogrupo. Unlike the insert in clnCbo, Gravar
''' writes the key itself, so idcbogrupo must be assigned before inserting. Pesquisar returns raw
''' result sets built from SQL fragments the caller supplies.
''' </summary>
Public Class clnCbogrupo
#Region "Atributos"
    Dim midcbogrupo As Integer
    Dim mdescricao As String
    Dim mNumRegistros As Double
#End Region
#Region "Propriedades"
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
        ' Returns the largest stored idcbogrupo, for example 9 when the keys are 2, 5 and 9; this
        ' is the current maximum, not a free key.
        Dim vSql As String = "select idcbogrupo from jalnenex.tbcbogrupo order by idcbogrupo desc limit 1"
        Dim vResult As Integer

        Dim c As New clsDados
        vResult = c.RetornarIdNumerico(vSql)

        ' A zero from clsDados.RetornarIdNumerico becomes 1.
        If vResult = 0 Then
            vResult = 1
        End If
        Return vResult
    End Function
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim tipo As Type
        Dim Sql As String
        tipo = ValorAProcurar.GetType()
        ' String and Char values are bound through @valor; anything else is pasted in through its
        ' string form, and a Nothing value throws at GetType.
        If tipo.ToString() = "System.String" Or tipo.ToString() = "System.Char" Then
            Sql = "Select * From jalnenex.tbcbogrupo Where " & Campo & "=@valor"
        Else
            Sql = "Select * From jalnenex.tbcbogrupo Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim dsCbogrupo As DataSet
        Dim c As New clsDados
        dsCbogrupo = c.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dsCbogrupo.Tables(0).Rows.Count
        ' Only row 0 is read, and DBNull columns leave the previous property values in place.
        If NumRegistros > 0 Then
            If IsDBNull(dsCbogrupo.Tables(0).Rows(0)("idcbogrupo")) = False Then idcbogrupo = dsCbogrupo.Tables(0).Rows(0)("idcbogrupo")
            If IsDBNull(dsCbogrupo.Tables(0).Rows(0)("descricao")) = False Then descricao = dsCbogrupo.Tables(0).Rows(0)("descricao")
        End If
    End Sub
    Public Sub Gravar()
        Dim Sql As New StringBuilder
        Sql.Append("insert into jalnenex.tbcbogrupo ")
        Sql.Append(" (")
        Sql.Append("idcbogrupo")
        Sql.Append(",")
        Sql.Append("descricao")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' The key is written unquoted from midcbogrupo, so with it unset the row is inserted with
        ' key 0.
        Sql.Append("" & midcbogrupo & "")
        Sql.Append(", ")
        ' Backslashes are doubled and apostrophes dropped, so a description such as d'agua is
        ' saved as dagua.
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(");")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    Public Sub Editar()
        Dim Sql As New StringBuilder
        Sql.Append("Update jalnenex.tbcbogrupo ")
        Sql.Append("set ")
        ' Only descricao is rewritten; the key is used solely to find the row.
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(" where idcbogrupo=")
        Sql.Append(midcbogrupo & ";")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    Public Sub Excluir()
        Dim Sql As New StringBuilder
        Sql.Append("Delete From jalnenex.tbcbogrupo ")
        Sql.Append(" where idcbogrupo=")
        Sql.Append(midcbogrupo & ";")
        Dim c As New clsDados
        c.ExecutarComando(Sql.ToString)
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are concatenated verbatim: ("idcbogrupo", "&gt;", "3") gives
    ''' Select * From jalnenex.tbcbogrupo where idcbogrupo &gt; 3.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New StringBuilder
        Sql.Append("Select * From jalnenex.tbcbogrupo ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim wSQL As String = Sql.ToString
        Dim dsCbogrupo As DataSet
        Dim c As New clsDados
        dsCbogrupo = c.RetornarDataSet(Sql.ToString)
        Return dsCbogrupo
    End Function
#End Region
End Class
