''' <summary>
''' Maps one row of the tbestatisticaexames table to a set of properties and moves it to and from
''' the database through clsDados. Buscar or Buscar2 fill the properties from the first matching row
''' and record the match count in NumRegistros. Gravar inserts the current values as a new row and
''' returns the key the database generated. Editar and Excluir act on the row whose key is held in
''' idestatisticaexame, so that key must be loaded or set before calling them. The Pesquisar
''' functions return whole DataSets for a caller-built condition and leave the properties untouched.
''' </summary>
Public Class clnEstatisticaexames
    ''' <summary>
    ''' Primary key of the row. Gravar never writes it, and Editar and Excluir use it as their only
    ''' row filter.
    ''' </summary>
    Private midestatisticaexame As Integer
    Private midexame As Integer
    Private mIdexamelaudo As Integer
    Private midexamelaudopropriedade_imprimir As Integer
    Private mrotulo As String
    Private midexamelaudopropriedade_condicao As Integer
    Private moperador As String
    Private mcondicao As String
    Private midestatistica As Integer
    Public Property idestatisticaexame() As Integer
        Get
            Return Me.midestatisticaexame
        End Get
        Set(ByVal Value As Integer)
            Me.midestatisticaexame = Value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return Me.midexame
        End Get
        Set(ByVal Value As Integer)
            Me.midexame = Value
        End Set
    End Property
    Public Property Idexamelaudo() As Integer
        Get
            Return Me.mIdexamelaudo
        End Get
        Set(ByVal Value As Integer)
            Me.mIdexamelaudo = Value
        End Set
    End Property
    Public Property idexamelaudopropriedade_imprimir() As Integer
        Get
            Return Me.midexamelaudopropriedade_imprimir
        End Get
        Set(ByVal Value As Integer)
            Me.midexamelaudopropriedade_imprimir = Value
        End Set
    End Property
    Public Property rotulo() As String
        Get
            Return Me.mrotulo
        End Get
        Set(ByVal Value As String)
            Me.mrotulo = Value
        End Set
    End Property
    Public Property idexamelaudopropriedade_condicao() As Integer
        Get
            Return Me.midexamelaudopropriedade_condicao
        End Get
        Set(ByVal Value As Integer)
            Me.midexamelaudopropriedade_condicao = Value
        End Set
    End Property
    Public Property operador() As String
        Get
            Return Me.moperador
        End Get
        Set(ByVal Value As String)
            Me.moperador = Value
        End Set
    End Property
    Public Property condicao() As String
        Get
            Return Me.mcondicao
        End Get
        Set(ByVal Value As String)
            Me.mcondicao = Value
        End Set
    End Property
    Public Property idestatistica() As Integer
        Get
            Return Me.midestatistica
        End Get
        Set(ByVal Value As Integer)
            Me.midestatistica = Value
        End Set
    End Property
    ''' <summary>
    ''' Row count from the last Buscar or Buscar2 call. It keeps its previous value until one of
    ''' them runs.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the highest idestatisticaexame by sorting descending with limit 1. When
    ''' RetornarIdNumerico yields 0, the result is forced to 1, so the caller gets 1 both in that
    ''' case and when the top key really is 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSql As String
        Dim retorno As Integer
        strSql = "Select idestatisticaexame From jalnenex.tbestatisticaexames " &
                 "order by idestatisticaexame desc limit 1"
        Dim MyDados As New clsDados()
        retorno = MyDados.RetornarIdNumerico(strSql)
        If retorno = 0 Then retorno = 1
        Return retorno
    End Function
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim strSql As String
        Dim rs As DataSet
        Dim tipo As System.Type
        ' The runtime type of the search value picks the query form, so a Nothing value raises an
        ' error here before any query is built.
        tipo = ValorAProcurar.GetType()
        ' Strings and chars are bound through the @valor parameter. Any other type is written into
        ' the text, so an Integer 5 with Campo "idexame" gives idexame=5. Campo is always inserted
        ' verbatim as a column name.
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            strSql = "Select * From jalnenex.tbestatisticaexames Where " & Campo & "=@valor"
        Else
            strSql = "Select * From jalnenex.tbestatisticaexames Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim MyDados As New clsDados()
        ' The @valor parameter is passed in both cases, although in the numeric form the query
        ' text has no placeholder for it.
        rs = MyDados.RetornarDataSet(strSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' NumRegistros gets the full match count, but only the first row is copied into the
        ' properties below.
        NumRegistros = rs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' A DBNull column is skipped, so that property keeps whatever value it had before this
            ' call rather than being reset.
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idestatisticaexame")) Then Me.idestatisticaexame = CType(rs.Tables(0).Rows(0).Item("idestatisticaexame"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexame")) Then Me.idexame = CType(rs.Tables(0).Rows(0).Item("idexame"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = CType(rs.Tables(0).Rows(0).Item("Idexamelaudo"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_imprimir")) Then Me.idexamelaudopropriedade_imprimir = CType(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_imprimir"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("rotulo")) Then Me.rotulo = CType(rs.Tables(0).Rows(0).Item("rotulo"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_condicao")) Then Me.idexamelaudopropriedade_condicao = CType(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_condicao"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("operador")) Then Me.operador = CType(rs.Tables(0).Rows(0).Item("operador"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("condicao")) Then Me.condicao = CType(rs.Tables(0).Rows(0).Item("condicao"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idestatistica")) Then Me.idestatistica = CType(rs.Tables(0).Rows(0).Item("idestatistica"), Integer)
        End If
    End Sub
    ''' <summary>
    ''' Runs the same lookup as Buscar with an extra idestatisticaexame filter. pIdPk is inserted as
    ''' text, so with pIdPk "7" the condition ends in idestatisticaexame = 7 and returns at most the
    ''' row with that key.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)
        Dim strSql As String
        Dim rs As DataSet
        Dim tipo As System.Type
        tipo = ValorAProcurar.GetType()
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            strSql = "Select * From jalnenex.tbestatisticaexames Where " & Campo & "=@valor and idestatisticaexame = " & pIdPk & " "
        Else
            strSql = "Select * From jalnenex.tbestatisticaexames Where " & Campo & "=" & ValorAProcurar & "  and idestatisticaexame = " & pIdPk & " "
        End If
        Dim MyDados As New clsDados()
        rs = MyDados.RetornarDataSet(strSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = rs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idestatisticaexame")) Then Me.idestatisticaexame = CType(rs.Tables(0).Rows(0).Item("idestatisticaexame"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexame")) Then Me.idexame = CType(rs.Tables(0).Rows(0).Item("idexame"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("Idexamelaudo")) Then Me.Idexamelaudo = CType(rs.Tables(0).Rows(0).Item("Idexamelaudo"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_imprimir")) Then Me.idexamelaudopropriedade_imprimir = CType(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_imprimir"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("rotulo")) Then Me.rotulo = CType(rs.Tables(0).Rows(0).Item("rotulo"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_condicao")) Then Me.idexamelaudopropriedade_condicao = CType(rs.Tables(0).Rows(0).Item("idexamelaudopropriedade_condicao"), Integer)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("operador")) Then Me.operador = CType(rs.Tables(0).Rows(0).Item("operador"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("condicao")) Then Me.condicao = CType(rs.Tables(0).Rows(0).Item("condicao"), String)
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idestatistica")) Then Me.idestatistica = CType(rs.Tables(0).Rows(0).Item("idestatistica"), Integer)
        End If
    End Sub
    ''' <summary>
    ''' Builds an insert for every column except idestatisticaexame, which the database supplies,
    ''' then reads last_insert_id() and returns it as the new key. The instance's own
    ''' idestatisticaexame is left unchanged.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("insert into jalnenex.tbestatisticaexames ")
        strSql.Append(" (")
        strSql.Append("idexame")
        strSql.Append(", ")
        strSql.Append("Idexamelaudo")
        strSql.Append(", ")
        strSql.Append("idexamelaudopropriedade_imprimir")
        strSql.Append(", ")
        strSql.Append("rotulo")
        strSql.Append(", ")
        strSql.Append("idexamelaudopropriedade_condicao")
        strSql.Append(", ")
        strSql.Append("operador")
        strSql.Append(", ")
        strSql.Append("condicao")
        strSql.Append(", ")
        strSql.Append("idestatistica")
        strSql.Append(") ")
        strSql.Append(" VALUES (")
        ' Integer fields are appended as their decimal text, so a field that was never set goes in
        ' as 0.
        strSql.Append(midexame & "")
        strSql.Append(", ")
        strSql.Append(mIdexamelaudo & "")
        strSql.Append(", ")
        strSql.Append(midexamelaudopropriedade_imprimir & "")
        strSql.Append(", ")
        ' Text fields are quoted after doubling each backslash and deleting every single quote, so
        ' a label written as it's is stored as its.
        strSql.Append("'" & Replace(Replace(mrotulo, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append(midexamelaudopropriedade_condicao & "")
        strSql.Append(", ")
        strSql.Append("'" & Replace(Replace(moperador, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("'" & Replace(Replace(mcondicao, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append(midestatistica & "")
        strSql.Append(");")
        Dim MyDados As New clsDados()
        Dim ds As DataSet
        MyDados.ExecutarComando((strSql.ToString))
        ' MySQL's last_insert_id() is tracked per connection, so this value matches the insert
        ' above only if clsDados runs both statements on the same connection.
        ds = MyDados.RetornarDataSet("Select last_insert_id()")
        Gravar = CType(ds.Tables(0).Rows(0).Item(0), Integer)
        ds = Nothing
    End Function
    ''' <summary>
    ''' Overwrites every non-key column of the row keyed by idestatisticaexame with the current
    ''' properties. Any field that was not loaded or set is written with its default value. When the
    ''' key is 0, the update matches only a row whose key is 0.
    ''' </summary>
    Public Sub Editar()
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Update jalnenex.tbestatisticaexames ")
        strSql.Append("set ")
        strSql.Append("idexame=" & midexame & "")
        strSql.Append(", ")
        strSql.Append("Idexamelaudo=" & mIdexamelaudo & "")
        strSql.Append(", ")
        strSql.Append("idexamelaudopropriedade_imprimir=" & midexamelaudopropriedade_imprimir & "")
        strSql.Append(", ")
        strSql.Append("rotulo=")
        strSql.Append("'" & Replace(Replace(mrotulo, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("idexamelaudopropriedade_condicao=" & midexamelaudopropriedade_condicao & "")
        strSql.Append(", ")
        strSql.Append("operador=")
        strSql.Append("'" & Replace(Replace(moperador, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("condicao=")
        strSql.Append("'" & Replace(Replace(mcondicao, "\", "\\"), "'", "") & "'")
        strSql.Append(", ")
        strSql.Append("idestatistica=" & midestatistica & "")
        strSql.Append(" where idestatisticaexame=")
        strSql.Append(midestatisticaexame & ";")
        Dim MyDados As New clsDados()
        MyDados.ExecutarComando((strSql.ToString))
    End Sub
    ''' <summary>
    ''' Removes only the row whose idestatisticaexame equals the held key; the other properties play
    ''' no part.
    ''' </summary>
    Public Sub Excluir()
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Delete From jalnenex.tbestatisticaexames ")
        strSql.Append(" where idestatisticaexame=")
        strSql.Append(midestatisticaexame & ";")
        Dim MyDados As New clsDados()
        MyDados.ExecutarComando((strSql.ToString))
    End Sub
    ''' <summary>
    ''' Joins Campo, Parametro and Valor into the where clause exactly as given, separated by
    ''' spaces. For example, Campo "idestatistica", Parametro "=" and Valor "3" yield where
    ''' idestatistica = 3. Valor must already carry any quotes that a text comparison needs.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Select * From jalnenex.tbestatisticaexames ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        Dim strConsulta As String
        strConsulta = strSql.ToString
        Dim MyDados As New clsDados()
        Dim ds As DataSet
        ds = MyDados.RetornarDataSet(strConsulta)
        Return ds
    End Function
    ''' <summary>
    ''' Uses the same condition building as Pesquisar, but over each row joined to tbexames,
    ''' tbexameslaudos and tbexameslaudospropriedades. The inner joins drop any row whose idexame,
    ''' Idexamelaudo or idexamelaudopropriedade_imprimir has no match, and distinct removes
    ''' duplicate result rows.
    ''' </summary>
    Public Function PesquisarGrid(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim strSql As New System.Text.StringBuilder
        strSql.Append(" Select distinct")
        strSql.Append("   a.*,")
        strSql.Append("   b.descricao as exame,")
        strSql.Append("   c.descricao as leiaute,")
        strSql.Append("   d.idexamelaudopropriedade,")
        strSql.Append("   a.rotulo,")
        strSql.Append("   a.condicao")
        strSql.Append(" From")
        strSql.Append("   jalnenex.tbestatisticaexames a inner join")
        strSql.Append("   jalnenex.tbexames b on b.idexame = a.idexame inner join")
        strSql.Append("   jalnenex.tbexameslaudos c on c.idexamelaudo = a.Idexamelaudo inner join")
        strSql.Append("   jalnenex.tbexameslaudospropriedades d on d.idexamelaudopropriedade = a.idexamelaudopropriedade_imprimir")
        ' The condition applies to the joined result, so a column name found in more than one
        ' table, such as idexame, needs an alias prefix like a.idexame to avoid an ambiguity
        ' error.
        strSql.Append(" Where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        Dim strConsulta As String
        strConsulta = strSql.ToString
        Dim MyDados As New clsDados()
        Dim ds As DataSet
        ds = MyDados.RetornarDataSet(strConsulta)
        Return ds
    End Function
    ''' <summary>
    ''' Works like Pesquisar with a limit appended after the condition. With pLinhas 10 it returns
    ''' at most 10 rows, in whatever order the server yields, because there is no order by.
    ''' </summary>
    Public Function PesquisarLinhas(Campo As String, Parametro As String, Valor As String, tipo As String, ByVal pLinhas As Integer) As DataSet
        Dim strSql As New System.Text.StringBuilder
        strSql.Append("Select * From jalnenex.tbestatisticaexames ")
        strSql.Append("where " & Campo & " ")
        strSql.Append(Parametro & " ")
        strSql.Append(Valor)
        strSql.Append(" limit " & pLinhas & " ")
        Dim strConsulta As String
        strConsulta = strSql.ToString
        Dim MyDados As New clsDados()
        Dim ds As DataSet
        ds = MyDados.RetornarDataSet(strConsulta)
        Return ds
    End Function
End Class
