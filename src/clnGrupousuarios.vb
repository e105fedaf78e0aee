Imports MySql.Data.MySqlClient

Public Class clnGrupousuarios

    Dim midgrupousuario As Integer
    Dim mdescricao As String
    Dim mobservacoes As String
    ''' <summary>
    ''' Row count from the most recent Buscar, stored as a Double; callers check it before trusting
    ''' the other properties.
    ''' </summary>
    Dim mNumRegistros As Double

    Property idgrupousuario As Integer
        Get
            Return midgrupousuario
        End Get
        Set(value As Integer)
            midgrupousuario = value
        End Set
    End Property

    Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property

    Property observacoes As String
        Get
            Return mobservacoes
        End Get
        Set(ByVal Value As String)
            mobservacoes = Value
        End Set
    End Property

  Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idgrupousuario currently in the table, as read by RetornarIdNumerico
    ''' from the descending query, or 1 when that call yields 0.
    ''' </summary>
    Function BuscarCod() As Integer
        'retornar o próximo código
        Dim Sql As String
        Dim Dados As New clsDados
        Dim IdCodigo As Integer

        ' The table name has no jalnenex prefix, unlike the other queries here, so it resolves
        ' against the connection's default database.
        Sql = "select idgrupousuario from tbgrupousuarios order by idgrupousuario desc limit 1"

        IdCodigo = Dados.RetornarIdNumerico(Sql)

        ' A result of 0 is turned into 1, so the caller never receives 0 as a code.
        If IdCodigo = 0 Then
            IdCodigo = 1
        End If

        Return IdCodigo
    End Function

    ''' <summary>
    ''' Loads the first row whose Campo column equals ValorAProcurar into this object's properties.
    ''' Campo is placed into the SQL as-is, so it must be a real column name of tbgrupousuarios.
    ''' </summary>
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim Sql As String
        Dim Tipo As System.Type

        ' GetType is called on the value, so a Nothing ValorAProcurar raises an exception here
        ' before any query runs.
        Tipo = ValorAProcurar.GetType
        ' String and Char values are escaped and quoted, so Buscar("descricao", "Admin") builds
        ' "Where descricao='Admin'".
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbgrupousuarios Where " & Campo & "='" & MySqlHelper.EscapeString(ValorAProcurar.ToString) & "'"
        Else
            ' Other types are concatenated unquoted, so Buscar("idgrupousuario", 3) builds "Where
            ' idgrupousuario=3".
            Sql = "Select * From jalnenex.tbgrupousuarios Where " & Campo & "=" & ValorAProcurar & ""
        End If


        Dim Ds As DataSet
        Dim Dados As New clsDados

        Ds = Dados.RetornarDataSet(Sql)

        ' The count is stored even when it is 0, so a failed search is visible through
        ' NumRegistros while the other properties keep their earlier values.
        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            ' A NULL column is skipped, leaving that property with whatever value it held before
            ' the call.
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idgrupousuario")) Then
                idgrupousuario = Ds.Tables(0).Rows(0).Item("idgrupousuario")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = Ds.Tables(0).Rows(0).Item("descricao")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("observacoes")) Then
                observacoes = Ds.Tables(0).Rows(0).Item("observacoes")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts descricao and observacoes as a new row; idgrupousuario is not part of the column
    ''' list, so midgrupousuario is never written here.
    ''' </summary>
    Public Sub Gravar()


        Dim Sql As New Text.StringBuilder

        Sql.Append("insert into jalnenex.tbgrupousuarios ")
        Sql.Append(" (")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("observacoes")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' Backslashes are doubled and single quotes are removed rather than escaped, so O'Neil\A
        ' is stored as ONeil\A.
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        Sql.Append(");")


        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Overwrites descricao and observacoes of the row identified by midgrupousuario, so the id
    ''' must be set, for example by Buscar, before calling.
    ''' </summary>
    Public Sub Editar()

        Dim Sql As New Text.StringBuilder
        Sql.Append("Update jalnenex.tbgrupousuarios ")
        Sql.Append("set ")
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("observacoes=")
        Sql.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        ' With an id of 0 (the field's default) the update matches only a row whose id is 0.
        Sql.Append(" where idgrupousuario=")
        Sql.Append(midgrupousuario & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the single row keyed by midgrupousuario; the id must be loaded or assigned first.
    ''' </summary>
    Public Sub Excluir()

        Dim Sql As New Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbgrupousuarios ")
        Sql.Append(" where idgrupousuario=")
        Sql.Append(midgrupousuario & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Runs "where Campo Parametro Valor" with the three pieces joined by spaces. Valor is appended
    ''' verbatim, so text values must arrive already quoted: ("descricao", "like", "'%adm%'") gives
    ''' "where descricao like '%adm%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Ds As DataSet
        Dim Sql As New Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbgrupousuarios ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim SqlString As String
        SqlString = Sql.ToString

        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Lists each user belonging to a group, with the group id and the user's activation, block and
    ''' password-expiry dates, filtered by the same Campo Parametro Valor pattern as Pesquisar.
    ''' </summary>
    Public Function PesquisarGridGrupo(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Ds As DataSet
        Dim Sql As New Text.StringBuilder

        Sql.Append(" SELECT tbgrupousuarios.idgrupousuario, tbusuarios.idusuario, ")
        Sql.Append("        tbusuarios.usuario, tbusuarios.dataativacao, tbusuarios.databloqueio, tbusuarios.dataexpiracaosenha ")
        Sql.Append(" FROM   jalnenex.tbgrupousuarios tbgrupousuarios ")
        ' Being an inner join, groups with no users produce no rows at all.
        Sql.Append("        INNER JOIN jalnenex.tbusuarios tbusuarios ON tbgrupousuarios.idgrupousuario=tbusuarios.idgrupousuario")
        ' idgrupousuario exists in both joined tables, so a filter on it must be written
        ' qualified, such as tbusuarios.idgrupousuario, or MySQL reports an ambiguous column.
        Sql.Append(" WHERE " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim SqlString As String
        SqlString = Sql.ToString

        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Replaces a user's permissions with a copy of a group's and moves the user into that group.
    ''' Both ids are strings placed unquoted into the SQL, so they must be numeric text.
    ''' </summary>
    Public Function atribuiPermissoes(pIdUsuario As String, pIdGrupousuario As String) As Boolean

        Dim lDados As New clsDados
        Dim lSql As String

        Try

            ' Existing rows are removed first so the copy below does not add duplicates alongside
            ' the user's old permissions.
            lSql = "delete from jalnenex.tbalcadas where idusuario = " & pIdUsuario & ""
            lDados.ExecutarComando(lSql)

            ' Copies every tbalcadasgrupo row of the group into tbalcadas, substituting the user
            ' id; a group with no rows leaves the user with no permissions.
            lSql = "insert into jalnenex.tbalcadas (idusuario, idformulario, incluir, alterar, excluir, imprimir, acessar, outro) Select " & pIdUsuario & ", idformulario, incluir, alterar, excluir, imprimir, acessar, outro from jalnenex.tbalcadasgrupo where idgrupousuario = " & pIdGrupousuario & ""
            lDados.ExecutarComando(lSql)

            ' The user's group is changed only after the permissions are copied, so if an earlier
            ' step throws, the user stays in the old group.
            lSql = "update jalnenex.tbusuarios set idgrupousuario = " & pIdGrupousuario & " where idusuario = " & pIdUsuario & ""
            lDados.ExecutarComando(lSql)

        Catch ex As Exception
            Return False
        Finally
            lDados = Nothing
        End Try

        Return True

    End Function

End Class
