Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class clnUnidades

    Private midunidade As Integer
    Public Property idunidade() As Integer
        Get
            Return midunidade
        End Get
        Set(ByVal Value As Integer)
            midunidade = Value
        End Set
    End Property

    Private mdescricao As String
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property

    Private msigla As String
    Public Property sigla() As String
        Get
            Return msigla
        End Get
        Set(ByVal Value As String)
            msigla = Value
        End Set
    End Property

    Private mfracionado As Integer
    Public Property fracionado() As Integer
        Get
            Return mfracionado
        End Get
        Set(ByVal Value As Integer)
            mfracionado = Value
        End Set
    End Property

    ''' <summary>
    ''' Row count from the most recent Buscar call; only Buscar sets it, and it counts every
    ''' matching row even though just the first one is loaded into the properties.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idunidade currently stored, not the next free one: with ids 1, 2 and 7
    ''' in the table the result is 7. When the helper yields 0 the result becomes 1, so 1 comes back
    ''' both for that case and for a table whose only id is 1.
    ''' </summary>
    Public Function BuscarCod() As Integer

        'Busca o codigo
        Dim lSQL As String
        Dim lCodigo As Integer

        lSQL = "select idunidade from tbunidades order by idunidade desc limit 1"

        '- Create object
        Dim cObjeto As New clsDados

        'Execute command
        lCodigo = cObjeto.RetornarIdNumerico(lSQL)

        If lCodigo = 0 Then
            lCodigo = 1
        End If

        'Retorno
        BuscarCod = lCodigo

    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim lSql As String
        ' The runtime type of ValorAProcurar decides how the value is written into the SQL, so
        ' passing Nothing raises a NullReferenceException here before any query runs.
        Dim tipo As System.Type = ValorAProcurar.GetType()

        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ' Text values are wrapped in single quotes after every apostrophe is removed, so "L'x"
            ' is searched as 'Lx'; Campo is inserted as given and has to be an existing column
            ' name.
            lSql = "Select * From jalnenex.tbunidades Where " & Campo & "='" & Replace(ValorAProcurar, "'", "") & "'"
        Else
            ' Numbers and other non-text values are joined through their default string
            ' conversion, so Campo "idunidade" with 5 gives "idunidade=5".
            lSql = "Select * From jalnenex.tbunidades Where " & Campo & "=" & ValorAProcurar & ""
        End If

        '- Create object
        Dim ds As DataSet
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lSql)


        NumRegistros = ds.Tables(0).Rows.Count

        ' Only the first returned row is copied; a column holding DBNull leaves its property with
        ' whatever value it had before, and zero rows leave every property unchanged.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0)("idunidade")) Then
                idunidade = ds.Tables(0).Rows(0)("idunidade")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0)("descricao")) Then
                descricao = ds.Tables(0).Rows(0)("descricao")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0)("sigla")) Then
                sigla = ds.Tables(0).Rows(0)("sigla")
            End If

            If Not IsDBNull(ds.Tables(0).Rows(0)("fracionado")) Then
                fracionado = ds.Tables(0).Rows(0)("fracionado")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a new row from the current fields; idunidade is not in the column list, so the key
    ''' of the new row is left to the table's own definition.
    ''' </summary>
    Public Sub Gravar()
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("insert into jalnenex.tbunidades ")
        lComando.Append(" (")

        lComando.Append("descricao")

        lComando.Append(", ")

        lComando.Append("sigla")

        lComando.Append(", ")

        lComando.Append("fracionado")

        lComando.Append(") ")

        lComando.Append(" VALUES (")
        ' Backslashes are doubled first and apostrophes are then stripped, so "a\b'c" is written
        ' as 'a\\bc'.
        lComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        lComando.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        ' Appending an empty string turns the integer into its decimal text, so 1 is written as 1
        ' with no quotes.
        lComando.Append(mfracionado & "")

        lComando.Append(");")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Overwrites all three data columns of the row whose key equals midunidade, so idunidade must
    ''' be set first, for example by Buscar; a key that matches no row changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Update jalnenex.tbunidades ")
        lComando.Append("set ")
        lComando.Append("descricao=")
        lComando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("sigla=")
        lComando.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("fracionado=")
        lComando.Append(mfracionado & "")

        lComando.Append(" where idunidade=")
        lComando.Append(midunidade & ";")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Deletes by midunidade alone, so the key must be loaded or assigned before calling; a key of
    ''' 0 only removes a row whose idunidade is 0.
    ''' </summary>
    Public Sub Excluir()
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Delete From jalnenex.tbunidades ")

        lComando.Append(" where idunidade=")
        lComando.Append(midunidade & ";")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces into the WHERE clause, so Valor must carry
    ''' its own quotes: ("descricao", "like", "'K%'") gives "where descricao like 'K%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Select * From jalnenex.tbunidades ")
        lComando.Append("where " & Campo & " ")
        lComando.Append(Parametro & " ")
        lComando.Append(Valor)


        Dim mComando As String = lComando.ToString()

        Dim ds As DataSet
        '- Create object
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lComando.ToString)

        Pesquisar = ds

    End Function

    ''' <summary>
    ''' Builds the filter in the same way as Pesquisar and sorts the rows by descricao for printing.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Select * From jalnenex.tbunidades ")
        lComando.Append("where " & Campo & " ")
        lComando.Append(Parametro & " ")
        lComando.Append(Valor)
        lComando.Append(" order by descricao; ")


        Dim mComando As String = lComando.ToString()

        Dim ds As DataSet
        '- Create object
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lComando.ToString)

        PesquisarImpressaoTabela = ds

    End Function


End Class
