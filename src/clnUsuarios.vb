Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Text

Public Class clnUsuarios

#Region "Propriedades"

    Private midusuario As Integer
    Public Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(ByVal Value As Integer)
            midusuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Login name; MudaSenha finds the row to change by this column rather than by idusuario.
    ''' </summary>
    Private musuario As String
    Public Property usuario() As String
        Get
            Return musuario
        End Get
        Set(ByVal Value As String)
            musuario = Value
        End Set
    End Property

    Private mnome As String
    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(ByVal Value As String)
            mnome = Value
        End Set
    End Property

    ''' <summary>
    ''' Profile code; PesquisarImpressaoTabela labels the values 0 to 3 and reports any other value
    ''' as 'NI'.
    ''' </summary>
    Private mperfilsistema As Integer
    Public Property perfilsistema() As Integer
        Get
            Return mperfilsistema
        End Get
        Set(ByVal Value As Integer)
            mperfilsistema = Value
        End Set
    End Property

    Private midgrupousuario As Integer
    Public Property idgrupousuario() As Integer
        Get
            Return midgrupousuario
        End Get
        Set(ByVal Value As Integer)
            midgrupousuario = Value
        End Set
    End Property

    ''' <summary>
    ''' The three DateTime fields keep DateTime's default value until they are assigned or loaded,
    ''' and Gravar and Editar always pass them through FormatoDataSql.
    ''' </summary>
    Private mdataativacao As DateTime
    Public Property dataativacao() As DateTime
        Get
            Return mdataativacao
        End Get
        Set(ByVal Value As DateTime)
            mdataativacao = Value
        End Set
    End Property

    Private mdatabloqueio As DateTime
    Public Property databloqueio() As DateTime
        Get
            Return mdatabloqueio
        End Get
        Set(ByVal Value As DateTime)
            mdatabloqueio = Value
        End Set
    End Property

    Private mmotivobloqueio As String
    Public Property motivobloqueio() As String
        Get
            Return mmotivobloqueio
        End Get
        Set(ByVal Value As String)
            mmotivobloqueio = Value
        End Set
    End Property

    Private msenhausuario As String
    Public Property senhausuario() As String
        Get
            Return msenhausuario
        End Get
        Set(ByVal Value As String)
            msenhausuario = Value
        End Set
    End Property

    Private mdataexpiracaosenha As DateTime
    Public Property dataexpiracaosenha() As DateTime
        Get
            Return mdataexpiracaosenha
        End Get
        Set(ByVal Value As DateTime)
            mdataexpiracaosenha = Value
        End Set
    End Property

    ''' <summary>
    ''' Not copied from a column: Buscar and BuscarParcial build it as a file path when foto is not
    ''' null, and none of the write methods sends it to the table.
    ''' </summary>
    Private marquivofoto As String
    Public Property arquivofoto() As String
        Get
            Return marquivofoto
        End Get
        Set(ByVal Value As String)
            marquivofoto = Value
        End Set
    End Property

    ''' <summary>
    ''' Row count from the last Buscar or BuscarParcial, counting every match even though only the
    ''' first row is loaded.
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

#End Region

    ''' <summary>
    ''' Returns the largest idusuario stored, not the next free one: with ids 3, 4 and 9 the result
    ''' is 9. When the helper yields 0 the result is forced to 1, which cannot be told apart from a
    ''' table whose highest id really is 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        'Busca o codigo
        Dim lSQL As String
        Dim lCodigo As Integer
        lSQL = "select idusuario from tbusuarios order by idusuario desc limit 1"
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
        ' The runtime type of ValorAProcurar picks between the quoted and unquoted SQL forms, so
        ' passing Nothing raises a NullReferenceException here.
        Dim tipo As System.Type = ValorAProcurar.GetType()
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ' String and Char values are quoted after their apostrophes are removed, so "d'avila"
            ' is searched as 'davila'; Campo is inserted as given.
            lSql = "Select * From jalnenex.tbusuarios Where " & Campo & "='" & Replace(ValorAProcurar, "'", "") & "'"
        Else
            ' Other types are joined through their default string conversion, so ("idusuario", 12)
            ' gives "idusuario=12".
            lSql = "Select * From jalnenex.tbusuarios Where " & Campo & "=" & ValorAProcurar & ""
        End If
        '- Create object
        Dim ds As DataSet
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lSql)
        ' All matching rows are counted, but only row 0 fills the properties; a DBNull column
        ' leaves its property with its earlier value, and zero rows change nothing except
        ' NumRegistros and arquivofoto staying as it was.
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idusuario")) Then
                idusuario = ds.Tables(0).Rows(0)("idusuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("usuario")) Then
                usuario = ds.Tables(0).Rows(0)("usuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("nome")) Then
                nome = ds.Tables(0).Rows(0)("nome")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("perfilsistema")) Then
                perfilsistema = ds.Tables(0).Rows(0)("perfilsistema")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idgrupousuario")) Then
                idgrupousuario = ds.Tables(0).Rows(0)("idgrupousuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dataativacao")) Then
                dataativacao = ds.Tables(0).Rows(0)("dataativacao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("databloqueio")) Then
                databloqueio = ds.Tables(0).Rows(0)("databloqueio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("motivobloqueio")) Then
                motivobloqueio = ds.Tables(0).Rows(0)("motivobloqueio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("senhausuario")) Then
                senhausuario = ds.Tables(0).Rows(0)("senhausuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dataexpiracaosenha")) Then
                dataexpiracaosenha = ds.Tables(0).Rows(0)("dataexpiracaosenha")
            End If
            ' Cleared before the foto check so that a path from an earlier lookup does not remain
            ' when this user has no photo.
            arquivofoto = ""
            If Not IsDBNull(ds.Tables(0).Rows(0)("foto")) Then
                ' The file name comes from the row's idusuario, not from the foto data itself:
                ' with vPathImagens "C:\img" and id 12 the path is "C:\img\imgusu12.jpg". This
                ' code does not check whether the file exists.
                arquivofoto = vPathImagens & "\imgusu" & ds.Tables(0).Rows(0)("idusuario") & ".jpg"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefix search: the value has its apostrophes removed and % appended, so "Jo" matches both
    ''' "Joana" and "Jorge". There is no ORDER BY, so which match fills the properties is left to
    ''' the database; the remaining matches are only counted in NumRegistros.
    ''' </summary>
    Public Sub BuscarParcial(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim lSql As String
        lSql = "Select * From jalnenex.tbusuarios Where " & Campo & " like '" & Replace(ValorAProcurar, "'", "") & "%'"
        '- Create object
        Dim ds As DataSet
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lSql)
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idusuario")) Then
                idusuario = ds.Tables(0).Rows(0)("idusuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("usuario")) Then
                usuario = ds.Tables(0).Rows(0)("usuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("nome")) Then
                nome = ds.Tables(0).Rows(0)("nome")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("perfilsistema")) Then
                perfilsistema = ds.Tables(0).Rows(0)("perfilsistema")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idgrupousuario")) Then
                idgrupousuario = ds.Tables(0).Rows(0)("idgrupousuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dataativacao")) Then
                dataativacao = ds.Tables(0).Rows(0)("dataativacao")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("databloqueio")) Then
                databloqueio = ds.Tables(0).Rows(0)("databloqueio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("motivobloqueio")) Then
                motivobloqueio = ds.Tables(0).Rows(0)("motivobloqueio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("senhausuario")) Then
                senhausuario = ds.Tables(0).Rows(0)("senhausuario")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dataexpiracaosenha")) Then
                dataexpiracaosenha = ds.Tables(0).Rows(0)("dataexpiracaosenha")
            End If
            ' Cleared first for the same reason as in Buscar, so a photo path from an earlier
            ' match is not kept.
            arquivofoto = ""
            If Not IsDBNull(ds.Tables(0).Rows(0)("foto")) Then
                arquivofoto = vPathImagens & "\imgusu" & ds.Tables(0).Rows(0)("idusuario") & ".jpg"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new user from the current fields; idusuario and foto are not in the column list,
    ''' so both are left to the table's own definition.
    ''' </summary>
    Public Sub Gravar()
        Dim lComando As New System.Text.StringBuilder
        lComando.Append("insert into jalnenex.tbusuarios ")
        lComando.Append(" (")
        lComando.Append("usuario")
        lComando.Append(", ")
        lComando.Append("nome")
        lComando.Append(", ")
        lComando.Append("perfilsistema")
        lComando.Append(", ")
        lComando.Append("idgrupousuario")
        lComando.Append(", ")
        lComando.Append("dataativacao")
        lComando.Append(", ")
        lComando.Append("databloqueio")
        lComando.Append(", ")
        lComando.Append("motivobloqueio")
        lComando.Append(", ")
        lComando.Append("senhausuario")
        lComando.Append(", ")
        lComando.Append("dataexpiracaosenha")
        lComando.Append(") ")

        lComando.Append(" VALUES (")
        ' Each text value has its backslashes doubled and then its apostrophes stripped, so
        ' "a\b'c" is stored as 'a\\bc'.
        lComando.Append("'" & Replace(Replace(musuario, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        lComando.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        lComando.Append(mperfilsistema & "")

        lComando.Append(", ")
        lComando.Append(midgrupousuario & "")

        lComando.Append(", ")
        ' The result of FormatoDataSql is appended as is, with no quotes added here, so any
        ' delimiters the date literal needs must come from that helper.
        lComando.Append("" & FormatoDataSql(mdataativacao) & "")

        lComando.Append(", ")
        lComando.Append("" & FormatoDataSql(mdatabloqueio) & "")

        lComando.Append(", ")
        lComando.Append("'" & Replace(Replace(mmotivobloqueio, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        ' The password goes through the same processing as the other text fields, so "a'b" is
        ' stored as "ab", and a later comparison against the typed value would differ.
        lComando.Append("'" & Replace(Replace(msenhausuario, "\", "\\"), "'", "") & "'")

        lComando.Append(", ")
        lComando.Append("" & FormatoDataSql(mdataexpiracaosenha) & "")

        lComando.Append(");")
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Overwrites every column except foto for the row whose idusuario equals midusuario, including
    ''' the password and all three dates. The object should therefore hold a full current record,
    ''' for example from Buscar, or the unset values replace the stored ones.
    ''' </summary>
    Public Sub Editar()
        Dim lComando As New System.Text.StringBuilder
        lComando.Append("Update jalnenex.tbusuarios ")
        lComando.Append("set ")
        lComando.Append("usuario=")
        lComando.Append("'" & Replace(Replace(musuario, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("nome=")
        lComando.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("perfilsistema=")
        lComando.Append(mperfilsistema & "")
        lComando.Append(", ")

        lComando.Append("idgrupousuario=")
        lComando.Append(midgrupousuario & "")
        lComando.Append(", ")

        lComando.Append("dataativacao=")
        lComando.Append(FormatoDataSql(mdataativacao))
        lComando.Append(", ")

        lComando.Append("databloqueio=")
        lComando.Append(FormatoDataSql(mdatabloqueio))
        lComando.Append(", ")

        lComando.Append("motivobloqueio=")
        lComando.Append("'" & Replace(Replace(mmotivobloqueio, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("senhausuario=")
        lComando.Append("'" & Replace(Replace(msenhausuario, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("dataexpiracaosenha=")
        lComando.Append(FormatoDataSql(mdataexpiracaosenha))

        lComando.Append(" where idusuario=")
        lComando.Append(midusuario & ";")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Changes only databloqueio and motivobloqueio, so idusuario and both block fields must be set
    ''' before calling; the other columns of the row stay as they are.
    ''' </summary>
    Public Sub Bloquear()
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Update jalnenex.tbusuarios ")
        lComando.Append("set ")

        lComando.Append("databloqueio=")
        lComando.Append(FormatoDataSql(mdatabloqueio))
        lComando.Append(", ")

        lComando.Append("motivobloqueio=")
        lComando.Append("'" & Replace(Replace(mmotivobloqueio, "\", "\\"), "'", "") & "'")

        lComando.Append(" where idusuario=")
        lComando.Append(midusuario & ";")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Deletes by midusuario alone, so the key must be loaded or assigned first; a key with no
    ''' matching row deletes nothing.
    ''' </summary>
    Public Sub Excluir()
        Dim lComando As New System.Text.StringBuilder
        lComando.Append("Delete From jalnenex.tbusuarios ")
        lComando.Append(" where idusuario=")
        lComando.Append(midusuario & ";")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces into the WHERE clause, so Valor must bring
    ''' its own quotes: ("nome", "like", "'Ana%'") gives "where nome like 'Ana%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim lComando As New System.Text.StringBuilder
        lComando.Append("Select * From jalnenex.tbusuarios ")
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
    ''' Uses the same filter rules as Pesquisar but returns only idusuario, usuario and nome, which
    ''' is enough for lists and pickers.
    ''' </summary>
    Public Function PesquisarResumido(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim lComando As New System.Text.StringBuilder
        lComando.Append("Select idusuario, usuario, nome From jalnenex.tbusuarios ")
        lComando.Append("where " & Campo & " ")
        lComando.Append(Parametro & " ")
        lComando.Append(Valor)
        Dim mComando As String = lComando.ToString()
        Dim ds As DataSet
        '- Create object
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lComando.ToString)
        PesquisarResumido = ds
    End Function

    ''' <summary>
    ''' Adds a computed column perfilsistemastr from a CASE on perfilsistema: 2 gives 'Gerente', and
    ''' 7 or NULL falls through to 'NI'. The rows are sorted by nome, and the filter is built as in
    ''' Pesquisar.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim lComando As New System.Text.StringBuilder
        lComando.Append("Select  tbusuarios.idusuario, usuario, nome, dataativacao, databloqueio, motivobloqueio, dataexpiracaosenha, foto, ")
        lComando.Append("    case")
        lComando.Append("      when tbusuarios.perfilsistema = 0 then ")
        lComando.Append("           'Usuário'")
        lComando.Append("      when tbusuarios.perfilsistema = 1 then ")
        lComando.Append(" " & vbTab & "        'Supervisor' ")
        lComando.Append("      when tbusuarios.perfilsistema = 2 then ")
        lComando.Append(" " & vbTab & "        'Gerente' ")
        lComando.Append("      when tbusuarios.perfilsistema = 3 then ")
        lComando.Append(" " & vbTab & "        'Administrador' ")
        lComando.Append("      else")
        lComando.Append("           'NI'")
        lComando.Append("    end")
        lComando.Append("    as perfilsistemastr ")
        lComando.Append(" From jalnenex.tbusuarios ")
        lComando.Append(" Where " & Campo & " ")
        lComando.Append(Parametro & " ")
        lComando.Append(Valor)
        lComando.Append(" Order by tbusuarios.nome; ")
        Dim mComando As String = lComando.ToString()
        Dim ds As DataSet
        '- Create object
        Dim cObjeto As New clsDados
        ds = cObjeto.RetornarDataSet(lComando.ToString)
        PesquisarImpressaoTabela = ds
    End Function

    ''' <summary>
    ''' The new password is taken from the senhausuario property, not from a parameter, so it must
    ''' be assigned first. The row is chosen by login name with apostrophes removed, so every row
    ''' with that login is updated. pDataExpiracao is a String handed to FormatoDataSql.
    ''' </summary>
    Public Sub MudaSenha(ByVal pUsuario As String, ByVal pDataExpiracao As String)
        Dim lComando As New System.Text.StringBuilder

        lComando.Append("Update jalnenex.tbusuarios ")
        lComando.Append("set ")

        lComando.Append("senhausuario=")
        lComando.Append("'" & Replace(Replace(msenhausuario, "\", "\\"), "'", "") & "'")
        lComando.Append(", ")

        lComando.Append("dataexpiracaosenha=")
        lComando.Append(FormatoDataSql(pDataExpiracao))
        lComando.Append(" where usuario='")
        lComando.Append(Replace(pUsuario, "'", "") & "';")
        '- Create object
        Dim cObjeto As New clsDados
        'Execute command
        cObjeto.ExecutarComando(lComando.ToString())
    End Sub

End Class
