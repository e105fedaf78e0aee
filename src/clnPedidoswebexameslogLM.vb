''' <summary>
''' Maps one row of jalnenexmonitor.tbpedidoswebexameslog onto the private fields behind its
''' properties, and runs insert, update, delete and search statements for that table through
''' clsDados. Buscar and Buscar2 fill the fields from the first matching row and set NumRegistros to
''' the match count. Gravar inserts the current field values and returns the generated key, while
''' Editar and Excluir act on the row whose key is in idpedidoswebexameslog. That key is filled only
''' by Buscar, Buscar2 or the caller, so it has to be set before Editar or Excluir. Pesquisar and
''' PesquisarLinhas hand back a DataSet and leave the fields untouched.
''' </summary>
Public Class clnPedidoswebexameslogLM

    '/// <summary>
    '/// Propriedades
    '/// </summary>


#Region "Propriedades"

    ''' <summary>
    ''' Row key used by Editar and Excluir; Gravar returns the new key but does not store it here,
    ''' so assign it before editing or deleting a freshly inserted row.
    ''' </summary>
    Private midpedidoswebexameslog As Int32

    Public Property idpedidoswebexameslog() As Int32
        Get
            Return midpedidoswebexameslog
        End Get
        Set(ByVal value As Int32)
            midpedidoswebexameslog = value
        End Set
    End Property

    Private midpedidowebexame As Int32

    Public Property idpedidowebexame() As Int32
        Get
            Return midpedidowebexame
        End Get
        Set(ByVal value As Int32)
            midpedidowebexame = value
        End Set
    End Property

    Private mrecusado As Boolean

    Public Property recusado() As Boolean
        Get
            Return mrecusado
        End Get
        Set(ByVal value As Boolean)
            mrecusado = value
        End Set
    End Property

    Private mlog As String

    Public Property log() As String
        Get
            Return mlog
        End Get
        Set(ByVal value As String)
            mlog = value
        End Set
    End Property

    ''' <summary>
    ''' Count of rows matched by the last Buscar or Buscar2 call; it keeps its old value until one
    ''' of them runs again.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

#End Region

    Public Function BuscarCod() As Int32
        '        ''' <summary>
        '        ''' Método utilizado para buscar o último ID salvo.
        '        ''' </summary>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>


        Dim pSql As String
        Dim IdRetorno As Int32
        ' Sorting the keys in descending order and keeping one row yields the largest existing
        ' key, which need not be the row this instance wrote.
        pSql = "Select idpedidoswebexameslog From jalnenexmonitor.tbpedidoswebexameslog order by idpedidoswebexameslog desc limit 1"
        Dim aDados As New clsDados
        IdRetorno = aDados.RetornarIdNumerico(pSql)
        ' A result of 0 is replaced by 1, so this method never returns 0.
        If IdRetorno = 0 Then
            IdRetorno = 1
        End If
        Return IdRetorno

    End Function

#Region "Buscar"

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        '        ''' <summary>
        '        ''' Método utilizado para buscar um registro na tabela.
        '        ''' </summary>
        '        ''' <param name="Campo">Campo do banco de dados</param>
        '        ''' <param name="ValorAProcurar">Valor que vai ser procurado na tabela</param>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim SQL As String


        ' ValorAProcurar must not be Nothing, since calling GetType on it throws a
        ' NullReferenceException.
        Dim aTipo As System.Type = ValorAProcurar.GetType

        ' Text values go through the @valor parameter, while any other type is written straight
        ' into the statement; for example, Integer 42 with Campo "idpedidowebexame" gives "Where
        ' idpedidowebexame=42". Campo is always inserted as given.
        If aTipo.ToString = "System.String" Or aTipo.ToString = "System.Char" Then
            SQL = "Select * From jalnenexmonitor.tbpedidoswebexameslog Where " & Campo & "=@valor"
        Else
            SQL = "Select * From jalnenexmonitor.tbpedidoswebexameslog Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim dts As DataSet
        Dim aDados As New clsDados

        ' The @valor parameter is passed in both branches; in the non-text branch the statement
        ' simply has no placeholder for it.
        dts = aDados.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = dts.Tables(0).Rows.Count

        ' Only the first row is read, and a field is assigned only when its column is not null, so
        ' with no match or with null columns the properties keep their earlier values.
        If NumRegistros > 0 Then

            ' idpedidoswebexameslog int(11)
            If Not IsDBNull(dts.Tables(0).Rows(0)("idpedidoswebexameslog")) Then
                idpedidoswebexameslog = CType(dts.Tables(0).Rows(0)("idpedidoswebexameslog"), Integer)
            End If
            ' idpedidowebexame int(11)
            If Not IsDBNull(dts.Tables(0).Rows(0)("idpedidowebexame")) Then
                idpedidowebexame = CType(dts.Tables(0).Rows(0)("idpedidowebexame"), Integer)
            End If
            ' recusado 
            If Not IsDBNull(dts.Tables(0).Rows(0)("recusado")) Then
                ' CBool turns a numeric 0 into False and any other number into True.
                recusado = CBool(dts.Tables(0).Rows(0)("recusado"))
            End If
            ' log mediumtext
            If Not IsDBNull(dts.Tables(0).Rows(0)("log")) Then
                log = CType(dts.Tables(0).Rows(0)("log"), String)
            End If
        End If
    End Sub

    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        '        ''' <summary>
        '        ''' Método utilizado para buscar um registro na tabela.
        '        ''' </summary>
        '        ''' <param name="Campo">Campo do banco de dados</param>
        '        ''' <param name="ValorAProcurar">Valor que vai ser procurado na tabela</param>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim SQL As String


        Dim aTipo As System.Type = ValorAProcurar.GetType

        If aTipo.ToString = "System.String" Or aTipo.ToString = "System.Char" Then
            ' Both conditions must hold; pIdPk is joined in as text, so it must already be a
            ' numeric literal such as "15".
            SQL = "Select * From jalnenexmonitor.tbpedidoswebexameslog Where " & Campo & "=@valor and idpedidoswebexameslog = " & pIdPk & " "
        Else
            SQL = "Select * From jalnenexmonitor.tbpedidoswebexameslog Where " & Campo & "=" & ValorAProcurar & "  and idpedidoswebexameslog = " & pIdPk & " "
        End If

        Dim dts As DataSet
        Dim aDados As New clsDados

        dts = aDados.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' From here on the rows are handled exactly as in Buscar.
        NumRegistros = dts.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            ' idpedidoswebexameslog int(11)
            If Not IsDBNull(dts.Tables(0).Rows(0)("idpedidoswebexameslog")) Then
                idpedidoswebexameslog = CType(dts.Tables(0).Rows(0)("idpedidoswebexameslog"), Integer)
            End If
            ' idpedidowebexame int(11)
            If Not IsDBNull(dts.Tables(0).Rows(0)("idpedidowebexame")) Then
                idpedidowebexame = CType(dts.Tables(0).Rows(0)("idpedidowebexame"), Integer)
            End If
            ' recusado 
            If Not IsDBNull(dts.Tables(0).Rows(0)("recusado")) Then
                recusado = CBool(dts.Tables(0).Rows(0)("recusado"))
            End If
            ' log mediumtext
            If Not IsDBNull(dts.Tables(0).Rows(0)("log")) Then
                log = CType(dts.Tables(0).Rows(0)("log"), String)
            End If
        End If
    End Sub

#End Region

#Region "Gravar"

    Public Function Gravar() As Int32
        '        ''' <summary>
        '        ''' Método utilizado para incluir um registro na tabela.
        '        ''' </summary>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder

        ' The key column is left out of the column list, and its generated value is read back
        ' after the insert with last_insert_id().
        Sql.Append("insert into jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append(" (")
        Sql.Append("idpedidowebexame")
        Sql.Append(", ")
        Sql.Append("recusado")
        Sql.Append(", ")
        Sql.Append("log")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append(midpedidowebexame & "")
        Sql.Append(", ")
        ' A Boolean concatenated with "" becomes True or False, which MySQL reads as its TRUE and
        ' FALSE literals, that is 1 and 0.
        Sql.Append(mrecusado & "")
        Sql.Append(", ")
        ' Backslashes are doubled first and single quotes are then removed rather than escaped;
        ' for example, a\b'c becomes 'a\\bc' in the statement and is stored as a\bc, so the quote
        ' is lost.
        Sql.Append("'" & Replace(Replace(mlog, "\", "\\"), "'", "") & "'")
        Sql.Append(");")

        Dim aDados As New clsDados
        aDados.ExecutarComando(Sql.ToString)

        Dim dts As DataSet
        ' last_insert_id() reports the key generated by the latest insert on the connection that
        ' runs it; the value is taken from the first cell of the result.
        dts = aDados.RetornarDataSet("Select last_insert_id()")
        Dim IdRetorno As Int32
        IdRetorno = dts.Tables(0).Rows(0)(0)
        dts = Nothing

        Return IdRetorno
    End Function

#End Region

#Region "Editar"

    Public Sub Editar()
        '        ''' <summary>
        '        ''' Método utilizado para editar um registro na tabela.
        '        ''' </summary>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder
        ' Every non-key column is rewritten from the fields, so a field that was never loaded
        ' overwrites the stored value with its current content.
        Sql.Append("Update jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append("set ")
        'idpedidowebexame=
        Sql.Append("idpedidowebexame=")
        Sql.Append(midpedidowebexame & "")
        Sql.Append(", ")
        'recusado=
        Sql.Append("recusado=")
        Sql.Append(mrecusado & "")
        Sql.Append(", ")
        'log=
        Sql.Append("log=")
        ' Quotes and backslashes are handled the same way as in Gravar.
        Sql.Append("'" & Replace(Replace(mlog, "\", "\\"), "'", "") & "'")
        ' If no row has the key in midpedidoswebexameslog, the update changes nothing.
        Sql.Append(" where idpedidoswebexameslog=")
        Sql.Append(midpedidoswebexameslog & ";")

        Dim aDados As New clsDados
        aDados.ExecutarComando(Sql.ToString)
    End Sub

#End Region

#Region "Excluir"

    Public Sub Excluir()
        '        ''' <summary>
        '        ''' Este método utilizar para excluir um registro da tabela.
        '        ''' </summary>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder

        ' The filter is the key held in midpedidoswebexameslog, which must be set beforehand.
        Sql.Append("Delete From jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append(" where idpedidoswebexameslog=")
        Sql.Append(midpedidoswebexameslog & ";")

        Dim aDados As New clsDados
        aDados.ExecutarComando(Sql.ToString)
    End Sub
    Public Sub ExcluirGeral(ByVal pIdpedidowebexame As Integer)
        '        ''' <summary>
        '        ''' Este método utilizar para excluir um registro da tabela.
        '        ''' </summary>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder

        ' Unlike Excluir, this filters on idpedidowebexame, so it deletes every log row carrying
        ' that value in one statement.
        Sql.Append("Delete From jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append(" where idpedidowebexame=")
        Sql.Append(pIdpedidowebexame & ";")

        Dim aDados As New clsDados
        aDados.ExecutarComando(Sql.ToString)
    End Sub
#End Region

#Region "Pesquisar"

    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        '        ''' <summary>
        '        ''' Método utilizado para um pesquisar um registro na tabela. 
        '        ''' </summary>
        '        ''' <param name="Campo">Campo da tabela</param>
        '        ''' <param name="Parametro">Parametro a ser atendido na pesquisa</param>
        '        ''' <param name="Valor">Valor da pesquisa</param>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder
        ' Campo, Parametro and Valor are joined with spaces as raw text; for example, "recusado",
        ' "=", "1" gives "where recusado = 1", so a text Valor must bring its own quotes.
        Sql.Append("Select * From jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim QuerySql As String = Sql.ToString

        Dim dts As DataSet

        Dim aDados As New clsDados
        dts = aDados.RetornarDataSet(QuerySql)

        Return dts

    End Function

    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        '        ''' <summary>
        '        ''' Método utilizado para um pesquisar um registro na tabela. 
        '        ''' </summary>
        '        ''' <param name="Campo">Campo da tabela</param>
        '        ''' <param name="Parametro">Parametro a ser atendido na pesquisa</param>
        '        ''' <param name="Valor">Valor da pesquisa</param>
        '        ''' <remarks>Classe clnPedidoswebexameslogLM</remarks>

        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Select * From jalnenexmonitor.tbpedidoswebexameslog ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' pLinhas caps the returned rows through MySQL LIMIT; for example, 10 appends " limit 10
        ' ".
        Sql.Append(" limit " & pLinhas & " ")

        Dim QuerySql As String = Sql.ToString

        Dim dts As DataSet

        Dim aDados As New clsDados
        dts = aDados.RetornarDataSet(QuerySql)

        Return dts

    End Function

#End Region


End Class
