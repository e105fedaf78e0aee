Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Holds one row of jalnenex.tbalcadas addressed by its own idalcada, plus the user, form and form
''' name. The permission columns are integers, written into SQL unquoted.
''' </summary>
Public Class clnAlcadas
    Dim midalcada As Integer
    Dim midusuario As Integer
    Dim midformulario As Integer
    Dim mnomeform As String
    Dim mincluir As Integer
    Dim malterar As Integer
    Dim mexcluir As Integer
    Dim mimprimir As Integer
    Dim macessar As Integer
    Dim moutro As Integer

    ''' <summary>
    ''' Buscar fills this with the row count. Callers test it against 0 to learn whether the last
    ''' lookup found anything.
    ''' </summary>
    Dim mNumRegistros As Double

    Public Property idalcada() As Integer
        Get
            Return midalcada
        End Get
        Set(ByVal value As Integer)
            midalcada = value
        End Set
    End Property
    Public Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(ByVal value As Integer)
            midusuario = value
        End Set
    End Property

    Public Property idformulario() As Integer
        Get
            Return midformulario
        End Get
        Set(ByVal value As Integer)
            midformulario = value
        End Set
    End Property
    Public Property nomeform() As String
        Get
            Return mnomeform
        End Get
        Set(ByVal value As String)
            mnomeform = value
        End Set
    End Property

    Public Property incluir() As Integer
        Get
            Return mincluir
        End Get
        Set(ByVal value As Integer)
            mincluir = value
        End Set
    End Property

    Public Property alterar() As Integer
        Get
            Return malterar
        End Get
        Set(ByVal value As Integer)
            malterar = value
        End Set
    End Property


    Public Property excluir() As Integer
        Get
            Return mexcluir
        End Get
        Set(ByVal value As Integer)
            mexcluir = value
        End Set
    End Property

    Public Property imprimir() As Integer
        Get
            Return mimprimir
        End Get
        Set(ByVal value As Integer)
            mimprimir = value
        End Set
    End Property

    Public Property acessar() As Integer
        Get
            Return macessar
        End Get
        Set(ByVal value As Integer)
            macessar = value
        End Set
    End Property


    Public Property outro() As Integer
        Get
            Return moutro
        End Get
        Set(ByVal value As Integer)
            moutro = value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the highest idalcada currently in tbalcadas, not the next free one.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSql As String
        vSql = "select idalcada from tbalcadas" & _
        " order by idalcada desc limit 1"
        Dim Cod As Integer
        Dim Dados As New clsDados
        Cod = Dados.RetornarIdNumerico(vSql)
        ' A result of 0 is replaced by 1, so the caller never receives 0 from this method.
        If Cod = 0 Then
            Cod = 1
        End If
        Return Cod
    End Function


    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar and idusuario equals pIdUsuario. With
    ''' no match, NumRegistros becomes 0 and every property keeps its previous value.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdUsuario As Integer)

        Dim vTypo As Type
        Dim Sql As String
        ' ValorAProcurar must not be Nothing, since GetType is called on it directly.
        vTypo = ValorAProcurar.GetType
        ' The type name chooses the literal form. Buscar("nomeform", "frmX", 3) produces
        ' "nomeform='frmX' and idusuario= 3" with the text escaped. Buscar("idformulario", 7, 3)
        ' produces "idformulario=7 and idusuario= 3", with the value converted to text as is.
        If vTypo.ToString = "System.String" Or vTypo.ToString = "System.Char" Then

            Sql = "Select * From jalnenex.tbalcadas Where " & Campo & "='" & Escapar(CStr(ValorAProcurar)) & "' and idusuario= " & pIdUsuario & ""
        Else
            Sql = "Select * From jalnenex.tbalcadas Where " & Campo & "=" & ValorAProcurar & " and idusuario= " & pIdUsuario & ""
        End If

        Dim DsAlcada As DataSet
        Dim Dados As New clsDados
        DsAlcada = Dados.RetornarDataSet(Sql)

        NumRegistros = DsAlcada.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A NULL column therefore leaves
            ' that property with whatever value it held before the call.
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("idalcada")) Then
                idalcada = DsAlcada.Tables(0).Rows(0).Item("idalcada")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("idusuario")) Then
                idusuario = DsAlcada.Tables(0).Rows(0).Item("idusuario")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("idformulario")) Then
                idformulario = DsAlcada.Tables(0).Rows(0).Item("idformulario")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("incluir")) Then
                incluir = DsAlcada.Tables(0).Rows(0).Item("incluir")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("alterar")) Then
                alterar = DsAlcada.Tables(0).Rows(0).Item("alterar")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("excluir")) Then
                excluir = DsAlcada.Tables(0).Rows(0).Item("excluir")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("imprimir")) Then
                imprimir = DsAlcada.Tables(0).Rows(0).Item("imprimir")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("acessar")) Then
                acessar = DsAlcada.Tables(0).Rows(0).Item("acessar")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("outro")) Then
                outro = DsAlcada.Tables(0).Rows(0).Item("outro")
            End If
            If Not IsDBNull(DsAlcada.Tables(0).Rows(0).Item("nomeform")) Then
                nomeform = DsAlcada.Tables(0).Rows(0).Item("nomeform")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current fields as a new row. idalcada is not among the columns written, so the
    ''' value in midalcada plays no part here.
    ''' </summary>
    Public Sub Gravar()
        Dim sql As New StringBuilder

        sql.Append("insert into jalnenex.tbalcadas ")
        sql.Append(" (")
        sql.Append("idusuario")
        sql.Append(", ")
        sql.Append("idformulario")
        sql.Append(", ")
        sql.Append("nomeform")
        sql.Append(", ")
        sql.Append("incluir")
        sql.Append(", ")
        sql.Append("alterar")
        sql.Append(", ")
        sql.Append("excluir")
        sql.Append(", ")
        sql.Append("imprimir")
        sql.Append(", ")
        sql.Append("acessar")
        sql.Append(", ")
        sql.Append("outro")
        sql.Append(") ")

        sql.Append(" VALUES (")
        sql.Append(midusuario)
        sql.Append(", ")
        sql.Append(midformulario)
        sql.Append(", ")
        ' Doubles each backslash and drops every single quote before quoting. Example: O'Br\n is
        ' written as 'OBr\\n'.
        sql.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append(mincluir)
        sql.Append(", ")
        sql.Append(malterar)
        sql.Append(", ")
        sql.Append(mexcluir)
        sql.Append(", ")
        sql.Append(mimprimir)
        sql.Append(", ")
        sql.Append(macessar)
        sql.Append(", ")
        sql.Append(moutro)
        sql.Append(");")

        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites every column of the row whose idalcada equals midalcada, so idalcada must be set
    ''' first, typically by Buscar. nomeform is cleaned the same way as in Gravar.
    ''' </summary>
    Public Sub Editar()

        Dim sql As New StringBuilder

        sql.Append("Update jalnenex.tbalcadas ")
        sql.Append("set ")
        sql.Append("idusuario=")
        sql.Append(midusuario)

        sql.Append(", ")
        sql.Append("idformulario=")
        sql.Append(midformulario)
        sql.Append(", ")
        sql.Append("nomeform=")
        sql.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("incluir=")
        sql.Append(mincluir)
        sql.Append(", ")
        sql.Append("alterar=")
        sql.Append(malterar)
        sql.Append(", ")
        sql.Append("excluir=")
        sql.Append(mexcluir)
        sql.Append(", ")
        sql.Append("imprimir=")
        sql.Append(mimprimir)
        sql.Append(", ")
        sql.Append("acessar=")
        sql.Append(macessar)
        sql.Append(", ")
        sql.Append("outro=")
        sql.Append(moutro)


        sql.Append(" where idalcada=")
        sql.Append(midalcada & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the single row addressed by midalcada. As with Editar, idalcada must be loaded
    ''' beforehand.
    ''' </summary>
    Public Sub ExcluirReg()

        Dim sql As New StringBuilder


        sql.Append("Delete From jalnenex.tbalcadas ")
        sql.Append(" where idalcada=")
        sql.Append(midalcada & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Appends Campo, Parametro and Valor verbatim after "where". Valor must already carry quotes
    ''' if it is text. For example, Pesquisar("idusuario", "=", "3", "") selects rows with idusuario
    ''' = 3.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim sSql As New StringBuilder
        sSql.Append("Select * From jalnenex.tbalcadas ")
        sSql.Append("where " & Campo & " ")
        sSql.Append(Parametro & " ")
        sSql.Append(Valor)

        Dim SqlTeste As String = sSql.ToString

        Dim Ds As DataSet
        Dim Dados As New clsDados

        Ds = Dados.RetornarDataSet(sSql.ToString)

        Return Ds
    End Function

    ''' <summary>
    ''' Joins each permission row to its form and its user to supply descriptions and the user name
    ''' for a grid. The joins are inner, so a row whose form or user is absent from those tables is
    ''' not returned.
    ''' </summary>
    Function PesquisarGridAlcada(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim sSql As New StringBuilder

        sSql.Append(" SELECT tbalcadas.idalcada, tbalcadas.idusuario, tbalcadas.idformulario, tbformularios.descricaoform, ")
        sSql.Append("        tbalcadas.acessar, tbalcadas.incluir, tbalcadas.alterar, tbalcadas.excluir, tbalcadas.imprimir, ")
        sSql.Append(" 	     tbalcadas.outro, tbformularios.descricaooutro, tbusuarios.nome, tbformularios.nomeform ")
        sSql.Append(" FROM   jalnenex.tbalcadas tbalcadas ")
        sSql.Append("        INNER JOIN jalnenex.tbformularios tbformularios ON tbalcadas.idformulario=tbformularios.idformulario")
        sSql.Append("     	 INNER JOIN jalnenex.tbusuarios tbusuarios ON tbalcadas.idusuario=tbusuarios.idusuario ")


        ' idusuario, idformulario and nomeform exist in more than one joined table. Campo must
        ' then be qualified, as in "tbalcadas.idusuario", or MySQL rejects the column as
        ' ambiguous.
        sSql.Append(" WHERE " & Campo & " ")
        sSql.Append(Parametro & " ")
        sSql.Append(Valor)

        ' Rows come back sorted by form description, whatever the filter.
        sSql.Append(" ORDER BY tbformularios.descricaoform ")

        Dim SqlTeste As String = sSql.ToString

        Dim Ds As DataSet
        Dim Dados As New clsDados

        Ds = Dados.RetornarDataSet(sSql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Updates only the permission columns and nomeform of the row given by pIdalcada, leaving
    ''' idusuario and idformulario as stored. pIdalcada is appended as given, so it must be the
    ''' numeric id text.
    ''' </summary>
    Public Sub EditarGrid(ByVal pIdalcada As String)

        Dim sql As New StringBuilder

        sql.Append("Update jalnenex.tbalcadas ")
        sql.Append("Set ")
        sql.Append("incluir=")
        sql.Append(mincluir)
        sql.Append(", ")
        sql.Append("alterar=")
        sql.Append(malterar)
        sql.Append(", ")
        sql.Append("excluir=")
        sql.Append(mexcluir)
        sql.Append(", ")
        sql.Append("imprimir=")
        sql.Append(mimprimir)
        sql.Append(", ")
        sql.Append("acessar=")
        sql.Append(macessar)
        sql.Append(", ")
        sql.Append("outro=")
        sql.Append(moutro)
        sql.Append(", ")
        sql.Append("nomeform=")
        ' Unlike Gravar and Editar, which strip single quotes, this path keeps them and escapes
        ' them through Escapar.
        sql.Append("'" & Escapar(mnomeform) & "'")


        sql.Append(" where idalcada=")
        sql.Append(pIdalcada & ";")


        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)

    End Sub

    ''' <summary>
    ''' Maps Nothing to "" and otherwise relies on MySqlHelper.EscapeString. It is used only by
    ''' Buscar and EditarGrid; Gravar and Editar use their own Replace cleaning for nomeform.
    ''' </summary>
    Private Shared Function Escapar(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(valor)
    End Function

End Class
