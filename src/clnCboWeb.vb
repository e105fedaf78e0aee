''' <summary>
''' Maps rows of the tbcbo table, in the schema named by vNomeEsquemaWeb, onto one in-memory record
''' and back. Buscar fills the private fields from the first matching row and records how many rows
''' matched in NumRegistros. Gravar, Editar and Excluir turn the current field values into insert,
''' update and delete statements keyed on idcbo, so idcbo has to be set before any of them runs.
''' Pesquisar and PesquisarImpressaoTabela return whole DataSets without touching the fields. Each
''' method creates its own clsDados to run its statement.
''' </summary>
Public Class clnCboWeb
    Private midcbo As Integer
    Private mcbo As String
    Private midcbogrupo As Integer
    Private mdescricao As String
    ''' <summary>
    ''' Row count from the last Buscar, held as a Double; no other method changes it.
    ''' </summary>
    Private mNumRegistros As Double

    Property idcbo() As Integer
        Get
            Return midcbo
        End Get
        Set(vNewValue As Integer)
            midcbo = vNewValue
        End Set
    End Property
    Property cbo() As String
        Get
            Return mcbo
        End Get
        Set(vNewValue As String)
            mcbo = vNewValue
        End Set
    End Property
    Property idcbogrupo() As Integer
        Get
            Return midcbogrupo
        End Get
        Set(vNewValue As Integer)
            midcbogrupo = vNewValue
        End Set
    End Property
    Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(vNewValue As String)
            mdescricao = vNewValue
        End Set
    End Property
    Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(vNewValue As Double)
            mNumRegistros = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' Reads the largest idcbo in the table by sorting descending and taking one row; when the
    ''' lookup yields 0, 1 is returned instead.
    ''' </summary>
    Function BuscarCod() As Integer
        Dim vcodigo As Integer
        Dim Sql As String = "select idcbo from " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo order by idcbo desc limit 1"
        'Conectando ao banco de dados
        Dim Dados As New clsDados
        vcodigo = Dados.RetornarIdNumerico(Sql)
        If vcodigo = 0 Then
            vcodigo = 1
        End If
        Return vcodigo
    End Function
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim VSql As String
        Dim T As Type = ValorAProcurar.GetType
        ' String and Char values go through the @valor parameter; any other type is written into
        ' the SQL as its string form, e.g. 42 gives "Where idcbo=42". Campo is inserted as
        ' written, so it must be a real column name, and a Nothing value fails at GetType above.
        If T.ToString() = "System.String" Or T.ToString() = "System.Char" Then
            VSql = "Select * From " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo Where " & Campo & "=@valor"
        Else
            VSql = "Select * From " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Ds As DataSet
        Dim Dados As New clsDados
        ' The parameter is passed in both cases, but only the text branch's SQL refers to it.
        Ds = Dados.RetornarDataSet(VSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = Ds.Tables(0).Rows.Count
        ' Only the first row is copied; DBNull columns keep their previous values, and so do all
        ' fields when no row matches.
        If NumRegistros > 0 Then
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idcbo")) Then idcbo = Ds.Tables(0).Rows(0).Item("idcbo")
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("cbo")) Then cbo = Ds.Tables(0).Rows(0).Item("cbo")
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idcbogrupo")) Then idcbogrupo = Ds.Tables(0).Rows(0).Item("idcbogrupo")
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("descricao")) Then descricao = Ds.Tables(0).Rows(0).Item("descricao")
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current fields as a new row, using midcbo as the key as it stands, so the caller
    ''' must set it first.
    ''' </summary>
    Sub Gravar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo ")
        SQL.Append(" (")
        SQL.Append("idcbo")
        SQL.Append(", ")
        SQL.Append("cbo")
        SQL.Append(", ")
        SQL.Append("idcbogrupo")
        SQL.Append(", ")
        SQL.Append("descricao")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append(midcbo & "")
        SQL.Append(", ")
        ' Backslashes are doubled and single quotes removed before the value is quoted, e.g.
        ' d'agua\x is written as 'dagua\\x'.
        SQL.Append("'" & Replace(Replace(mcbo, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append(midcbogrupo & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(");")
        Dim dados As New clsDados
        dados.ExecutarComando(SQL.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites cbo, idcbogrupo and descricao on the row whose idcbo equals midcbo, with the same
    ''' quote handling as Gravar.
    ''' </summary>
    Sub Editar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Update " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo ")
        SQL.Append("set ")
        SQL.Append("cbo=")
        SQL.Append("'" & Replace(Replace(mcbo, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("idcbogrupo=")
        SQL.Append(midcbogrupo & "")
        SQL.Append(", ")
        SQL.Append("descricao=")
        SQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        SQL.Append(" where idcbo=")
        SQL.Append(midcbo & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(SQL.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row whose idcbo equals midcbo.
    ''' </summary>
    Sub Excluir()
        Dim txtParametro As New System.Text.StringBuilder
        txtParametro.Append("Delete From " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo ")
        txtParametro.Append(" where idcbo=")
        txtParametro.Append(midcbo & ";")
        Dim dados As New clsDados
        dados.ExecutarComando(txtParametro.ToString)
    End Sub
    ''' <summary>
    ''' Joins Campo, Parametro and Valor into the where clause exactly as given, so Valor must carry
    ''' its own quotes, e.g. descricao, like, '%ENF%' gives "where descricao like '%ENF%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String,
                              ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        Dim Comando As String = SQL.ToString
        Dim Ds As DataSet
        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(SQL.ToString)
        Return Ds
    End Function
    ''' <summary>
    ''' Builds the same filter as Pesquisar, with the rows sorted by descricao.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String,
                              ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From " & Jalnenex.modJalnenex.vNomeEsquemaWeb & ".tbcbo ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" order by descricao  ")
        Dim Comando As String = SQL.ToString
        Dim Ds As DataSet
        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(SQL.ToString)
        Return Ds
    End Function
End Class
