''' <summary>
''' Maps one row of jalnenex.tbintegracaoresultados onto properties and saves it through clsDados,
''' using SQL text built by string concatenation. Buscar or Buscar2 copies the first matching row
''' into the private fields. Editar and Excluir then act on the row whose key is held in
''' midintegracaoresultado, so a load, or setting idintegracaoresultado, must come before them.
''' Gravar inserts the current field values as a new row and returns the key the database assigns,
''' but does not store that key back in the object. Pesquisar and PesquisarLinhas return raw
''' DataSets and leave the object's fields untouched.
''' </summary>
Public Class clnIntegracaoresultados
    ''' <summary>
    ''' Key of the row this object stands for. Gravar leaves it out of the insert so the database
    ''' supplies it, while Editar and Excluir put it in their where clause. It stays 0 until a load
    ''' or the property setter changes it.
    ''' </summary>
    Private midintegracaoresultado As Integer
    Property idintegracaoresultado As Integer
        Get
            Return midintegracaoresultado
        End Get
        Set(value As Integer)
            midintegracaoresultado = value
        End Set
    End Property
    ''' <summary>
    ''' Gravar and Editar write text fields like this one with backslashes doubled and single quotes
    ''' dropped, so a value read back can differ from the one assigned; for example "O'Neil" is
    ''' stored as "ONeil".
    ''' </summary>
    Private mdescricao As String
    Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(value As String)
            mdescricao = value
        End Set
    End Property
    ''' <summary>
    ''' Integer fields such as this one are concatenated into the SQL as bare numbers with no
    ''' quotes.
    ''' </summary>
    Private mtipo As Integer
    Property tipo As Integer
        Get
            Return mtipo
        End Get
        Set(value As Integer)
            mtipo = value
        End Set
    End Property
    Private mextensaoarquivo As String
    Property extensaoarquivo As String
        Get
            Return mextensaoarquivo
        End Get
        Set(value As String)
            mextensaoarquivo = value
        End Set
    End Property
    Private mdelimitador As String
    Property delimitador As String
        Get
            Return mdelimitador
        End Get
        Set(value As String)
            mdelimitador = value
        End Set
    End Property
    Private mcampooriemidpedido As String
    Property campooriemidpedido As String
        Get
            Return mcampooriemidpedido
        End Get
        Set(value As String)
            mcampooriemidpedido = value
        End Set
    End Property
    ''' <summary>
    ''' linha and coluna form a pair, as do linhad/colunad and linhah/colunah. Each value is stored
    ''' and loaded in its own column, and this class checks no relation between them.
    ''' </summary>
    Private mlinha As Integer
    Property linha As Integer
        Get
            Return mlinha
        End Get
        Set(value As Integer)
            mlinha = value
        End Set
    End Property
    Private mcoluna As Integer
    Property coluna As Integer
        Get
            Return mcoluna
        End Get
        Set(value As Integer)
            mcoluna = value
        End Set
    End Property
    Private mcampodata As String
    Property campodata As String
        Get
            Return mcampodata
        End Get
        Set(value As String)
            mcampodata = value
        End Set
    End Property
    Private mlinhad As Integer
    Property linhad As Integer
        Get
            Return mlinhad
        End Get
        Set(value As Integer)
            mlinhad = value
        End Set
    End Property
    Private mcolunad As Integer
    Property colunad As Integer
        Get
            Return mcolunad
        End Get
        Set(value As Integer)
            mcolunad = value
        End Set
    End Property
    Private mcampohorario As String
    Property campohorario As String
        Get
            Return mcampohorario
        End Get
        Set(value As String)
            mcampohorario = value
        End Set
    End Property
    Private mlinhah As Integer
    Property linhah As Integer
        Get
            Return mlinhah
        End Get
        Set(value As Integer)
            mlinhah = value
        End Set
    End Property
    Private mcolunah As Integer
    Property colunah As Integer
        Get
            Return mcolunah
        End Get
        Set(value As Integer)
            mcolunah = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other campo-prefixed fields, which are strings, this one is an Integer and is
    ''' written without quotes.
    ''' </summary>
    Private mcampoqtdregistrosporlinha As Integer
    Property campoqtdregistrosporlinha As Integer
        Get
            Return mcampoqtdregistrosporlinha
        End Get
        Set(value As Integer)
            mcampoqtdregistrosporlinha = value
        End Set
    End Property
    Private mposicaocolunaprimeironomeexaame As Integer
    Property posicaocolunaprimeironomeexaame As Integer
        Get
            Return mposicaocolunaprimeironomeexaame
        End Get
        Set(value As Integer)
            mposicaocolunaprimeironomeexaame = value
        End Set
    End Property
    Private mincremcolunaposnomenovoexame As Integer
    Property incremcolunaposnomenovoexame As Integer
        Get
            Return mincremcolunaposnomenovoexame
        End Get
        Set(value As Integer)
            mincremcolunaposnomenovoexame = value
        End Set
    End Property


    ''' <summary>
    ''' Holds the row count of the last Buscar or Buscar2 query. Callers must test it for 0 to learn
    ''' that nothing matched, because the other properties are then left as they were.
    ''' </summary>
    Private mNumRegistros As Double
    Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the largest existing idintegracaoresultado by sorting in descending order with limit
    ''' 1. It returns that id itself, not the next free one.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSql As String = ""
        sSql = "Select idintegracaoresultado From jalnenex.tbintegracaoresultados order by idintegracaoresultado desc limit 1"
        Dim retorno As Integer
        Dim conx As New clsDados
        retorno = conx.RetornarIdNumerico(sSql)
        ' For an Integer, comparing with Nothing tests for 0, so a result of 0 becomes 1.
        If retorno = Nothing Then
            retorno = 1
        End If
        Return retorno
    End Function
    ''' <summary>
    ''' Builds the filter "Campo = value" and loads the first match into the fields. Campo is
    ''' inserted as-is and must be a column name. GetType is called on ValorAProcurar, so it must
    ''' not be Nothing.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sSql As String
        Dim Tipo As Type = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' A String or Char value is passed through EscapaTextoSQL and wrapped in single
            ' quotes.
            sSql = "Select * From jalnenex.tbintegracaoresultados Where " & Campo & "='" & EscapaTextoSQL(ValorAProcurar) & "'"
        Else
            ' Any other type is concatenated as its text form with no quotes; for example
            ' Buscar("idintegracaoresultado", 5) yields "... Where idintegracaoresultado=5".
            sSql = "Select * From jalnenex.tbintegracaoresultados Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim ds As DataSet
        Dim conx As New clsDados
        ds = conx.RetornarDataSet(sSql)
        ' Only row 0 is copied even when several rows match. With zero rows no property is
        ' assigned, so values from an earlier load remain.
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull, so a null column keeps the
            ' property's previous value instead of resetting it. The assignments rely on implicit
            ' conversion from the column's type to the property's type.
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idintegracaoresultado")) Then
                idintegracaoresultado = ds.Tables(0).Rows(0).Item("idintegracaoresultado")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("tipo")) Then
                Me.tipo = ds.Tables(0).Rows(0).Item("tipo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("extensaoarquivo")) Then
                extensaoarquivo = ds.Tables(0).Rows(0).Item("extensaoarquivo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("delimitador")) Then
                delimitador = ds.Tables(0).Rows(0).Item("delimitador")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campooriemidpedido")) Then
                campooriemidpedido = ds.Tables(0).Rows(0).Item("campooriemidpedido")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linha")) Then
                linha = ds.Tables(0).Rows(0).Item("linha")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("coluna")) Then
                coluna = ds.Tables(0).Rows(0).Item("coluna")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campodata")) Then
                campodata = ds.Tables(0).Rows(0).Item("campodata")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linhad")) Then
                linhad = ds.Tables(0).Rows(0).Item("linhad")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("colunad")) Then
                colunad = ds.Tables(0).Rows(0).Item("colunad")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campohorario")) Then
                campohorario = ds.Tables(0).Rows(0).Item("campohorario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linhah")) Then
                linhah = ds.Tables(0).Rows(0).Item("linhah")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("colunah")) Then
                colunah = ds.Tables(0).Rows(0).Item("colunah")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campoqtdregistrosporlinha")) Then
                campoqtdregistrosporlinha = ds.Tables(0).Rows(0).Item("campoqtdregistrosporlinha")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("posicaocolunaprimeironomeexaame")) Then
                posicaocolunaprimeironomeexaame = ds.Tables(0).Rows(0).Item("posicaocolunaprimeironomeexaame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("incremcolunaposnomenovoexame")) Then
                incremcolunaposnomenovoexame = ds.Tables(0).Rows(0).Item("incremcolunaposnomenovoexame")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like Buscar but also filters on the key. pIdPk is appended as unquoted text, so it
    ''' must hold a numeric literal; for example Buscar2("descricao", "X", "7") adds "and
    ''' idintegracaoresultado = 7" after the first condition.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)
        Dim sSql As String
        Dim Tipo As Type = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            sSql = "Select * From jalnenex.tbintegracaoresultados Where " & Campo & "='" & EscapaTextoSQL(ValorAProcurar) & "' and idintegracaoresultado = " & pIdPk & " "
        Else
            sSql = "Select * From jalnenex.tbintegracaoresultados Where " & Campo & "=" & ValorAProcurar & "  and idintegracaoresultado = " & pIdPk & " "
        End If
        Dim ds As DataSet
        Dim conx As New clsDados
        ds = conx.RetornarDataSet(sSql)
        ' As in Buscar, zero matches leave every property unchanged, and only the first row is
        ' read.
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idintegracaoresultado")) Then
                idintegracaoresultado = ds.Tables(0).Rows(0).Item("idintegracaoresultado")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("tipo")) Then
                Me.tipo = ds.Tables(0).Rows(0).Item("tipo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("extensaoarquivo")) Then
                extensaoarquivo = ds.Tables(0).Rows(0).Item("extensaoarquivo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("delimitador")) Then
                delimitador = ds.Tables(0).Rows(0).Item("delimitador")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campooriemidpedido")) Then
                campooriemidpedido = ds.Tables(0).Rows(0).Item("campooriemidpedido")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linha")) Then
                linha = ds.Tables(0).Rows(0).Item("linha")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("coluna")) Then
                coluna = ds.Tables(0).Rows(0).Item("coluna")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campodata")) Then
                campodata = ds.Tables(0).Rows(0).Item("campodata")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linhad")) Then
                linhad = ds.Tables(0).Rows(0).Item("linhad")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("colunad")) Then
                colunad = ds.Tables(0).Rows(0).Item("colunad")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campohorario")) Then
                campohorario = ds.Tables(0).Rows(0).Item("campohorario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("linhah")) Then
                linhah = ds.Tables(0).Rows(0).Item("linhah")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("colunah")) Then
                colunah = ds.Tables(0).Rows(0).Item("colunah")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("campoqtdregistrosporlinha")) Then
                campoqtdregistrosporlinha = ds.Tables(0).Rows(0).Item("campoqtdregistrosporlinha")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("posicaocolunaprimeironomeexaame")) Then
                posicaocolunaprimeironomeexaame = ds.Tables(0).Rows(0).Item("posicaocolunaprimeironomeexaame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("incremcolunaposnomenovoexame")) Then
                incremcolunaposnomenovoexame = ds.Tables(0).Rows(0).Item("incremcolunaposnomenovoexame")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts every field except the key as a new row and returns the id that MySQL generated. The
    ''' object's own idintegracaoresultado is not updated, so the caller must assign the returned
    ''' value before calling Editar or Excluir on this instance.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim sSql As New System.Text.StringBuilder
        sSql.Append("insert into jalnenex.tbintegracaoresultados ")
        sSql.Append(" (")
        sSql.Append("descricao")
        sSql.Append(", ")
        sSql.Append("tipo")
        sSql.Append(", ")
        sSql.Append("extensaoarquivo")
        sSql.Append(", ")
        sSql.Append("delimitador")
        sSql.Append(", ")
        sSql.Append("campooriemidpedido")
        sSql.Append(", ")
        sSql.Append("linha")
        sSql.Append(", ")
        sSql.Append("coluna")
        sSql.Append(", ")
        sSql.Append("campodata")
        sSql.Append(", ")
        sSql.Append("linhad")
        sSql.Append(", ")
        sSql.Append("colunad")
        sSql.Append(", ")
        sSql.Append("campohorario")
        sSql.Append(", ")
        sSql.Append("linhah")
        sSql.Append(", ")
        sSql.Append("colunah")
        sSql.Append(", ")
        sSql.Append("campoqtdregistrosporlinha")
        sSql.Append(", ")
        sSql.Append("posicaocolunaprimeironomeexaame")
        sSql.Append(", ")
        sSql.Append("incremcolunaposnomenovoexame")
        sSql.Append(") ")
        sSql.Append(" VALUES (")
        ' Backslashes are doubled first and then single quotes are removed. For example C:\a'b
        ' becomes 'C:\\ab', which MySQL's default escaping reads back as C:\ab.
        sSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        ' Numeric values are appended with no quotes; & renders them as their integer text.
        sSql.Append("" & mtipo & "")
        sSql.Append(", ")
        sSql.Append("'" & Replace(Replace(mextensaoarquivo, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("'" & Replace(Replace(mdelimitador, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("'" & Replace(Replace(mcampooriemidpedido, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("" & mlinha & "")
        sSql.Append(", ")
        sSql.Append("" & mcoluna & "")
        sSql.Append(", ")
        sSql.Append("'" & Replace(Replace(mcampodata, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("" & mlinhad & "")
        sSql.Append(", ")
        sSql.Append("" & mcolunad & "")
        sSql.Append(", ")
        sSql.Append("'" & Replace(Replace(mcampohorario, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("" & mlinhah & "")
        sSql.Append(", ")
        sSql.Append("" & mcolunah & "")
        sSql.Append(", ")
        sSql.Append("" & mcampoqtdregistrosporlinha & "")
        sSql.Append(", ")
        sSql.Append("" & mposicaocolunaprimeironomeexaame & "")
        sSql.Append(", ")
        sSql.Append("" & mincremcolunaposnomenovoexame & "")
        sSql.Append(");")
        Dim ds1 As DataSet
        Dim conx As New clsDados
        ' The insert runs first, then last_insert_id() is queried. In MySQL that value is kept per
        ' connection, so it names the new row only when clsDados runs both statements on the same
        ' session.
        conx.ExecutarComando(sSql.ToString())
        ds1 = conx.RetornarDataSet("Select last_insert_id()")
        ' The single value in row 0, column 0 is converted with CInt to become the returned id.
        Dim Novoid As Integer = CInt(ds1.Tables(0).Rows(0).Item(0))
        ds1 = Nothing
        Return Novoid
    End Function
    ''' <summary>
    ''' Overwrites every column of the row whose key equals midintegracaoresultado with the current
    ''' field values. Any field not loaded first is written with its default, such as 0 for
    ''' integers. If no row has that key, the update changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim sSql As New System.Text.StringBuilder
        sSql.Append("Update jalnenex.tbintegracaoresultados ")
        sSql.Append("set ")
        sSql.Append("descricao=")
        ' Text columns are cleaned here the same way as in Gravar: backslashes doubled, single
        ' quotes removed.
        sSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("tipo=")
        sSql.Append("" & mtipo & "")
        sSql.Append(", ")
        sSql.Append("extensaoarquivo=")
        sSql.Append("'" & Replace(Replace(mextensaoarquivo, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("delimitador=")
        sSql.Append("'" & Replace(Replace(mdelimitador, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("campooriemidpedido=")
        sSql.Append("'" & Replace(Replace(mcampooriemidpedido, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("linha=")
        sSql.Append("" & mlinha & "")
        sSql.Append(", ")
        sSql.Append("coluna=")
        sSql.Append("" & mcoluna & "")
        sSql.Append(", ")
        sSql.Append("campodata=")
        sSql.Append("'" & Replace(Replace(mcampodata, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("linhad=")
        sSql.Append("" & mlinhad & "")
        sSql.Append(", ")
        sSql.Append("colunad=")
        sSql.Append("" & mcolunad & "")
        sSql.Append(", ")
        sSql.Append("campohorario=")
        sSql.Append("'" & Replace(Replace(mcampohorario, "\", "\\"), "'", "") & "'")
        sSql.Append(", ")
        sSql.Append("linhah=")
        sSql.Append("" & mlinhah & "")
        sSql.Append(", ")
        sSql.Append("colunah=")
        sSql.Append("" & mcolunah & "")
        sSql.Append(", ")
        sSql.Append("campoqtdregistrosporlinha=")
        sSql.Append("" & mcampoqtdregistrosporlinha & "")
        sSql.Append(", ")
        sSql.Append("posicaocolunaprimeironomeexaame=")
        sSql.Append("" & mposicaocolunaprimeironomeexaame & "")
        sSql.Append(", ")
        sSql.Append("incremcolunaposnomenovoexame=")
        sSql.Append("" & mincremcolunaposnomenovoexame & "")
        ' The key is appended unquoted. Its default of 0 targets a row with id 0, so load or set
        ' the key before calling this method.
        sSql.Append(" where idintegracaoresultado=")
        sSql.Append(midintegracaoresultado & ";")
        Dim conx As New clsDados
        conx.ExecutarComando(sSql.ToString())
    End Sub
    ''' <summary>
    ''' Deletes only by midintegracaoresultado, so the same precondition as Editar applies: the key
    ''' must already be loaded or assigned.
    ''' </summary>
    Public Sub Excluir()
        Dim sSql As New System.Text.StringBuilder
        sSql.Append("Delete From jalnenex.tbintegracaoresultados ")
        sSql.Append(" where idintegracaoresultado=")
        sSql.Append(midintegracaoresultado & ";")
        Dim conx As New clsDados
        conx.ExecutarComando(sSql.ToString())
    End Sub
    ''' <summary>
    ''' Joins Campo, Parametro and Valor with spaces into the where clause as-is, so Valor must
    ''' carry its own quotes. For example ("descricao", "like", "'%soro%'") yields "where descricao
    ''' like '%soro%'". The DataSet from clsDados is returned without copying anything into the
    ''' object.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSql As New System.Text.StringBuilder
        Dim ds As DataSet
        sSql.Append("Select * From jalnenex.tbintegracaoresultados ")
        sSql.Append("where " & Campo & " ")
        sSql.Append(Parametro & " ")
        sSql.Append(Valor)
        Dim Strsql As String = sSql.ToString
        Dim conx As New clsDados
        ds = conx.RetornarDataSet(Strsql)
        Return ds
    End Function
    ''' <summary>
    ''' Same as Pesquisar, with " limit pLinhas" appended after Valor to cap the number of rows
    ''' returned. Valor may end with an order by clause, which SQL then applies before the cap.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet
        Dim sSql As New System.Text.StringBuilder
        Dim ds As DataSet
        sSql.Append("Select * From jalnenex.tbintegracaoresultados ")
        sSql.Append("where " & Campo & " ")
        sSql.Append(Parametro & " ")
        sSql.Append(Valor)
        sSql.Append(" limit " & pLinhas & " ")
        Dim Strsql As String = sSql.ToString
        Dim conx As New clsDados
        ds = conx.RetornarDataSet(Strsql)
        Return ds
    End Function
End Class
