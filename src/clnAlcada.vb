Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Holds one row of jalnenex.tbalcadas, identified by the pair idusuario/idformulario. The
''' permission columns are kept as strings and written back inside quotes.
''' </summary>
Public Class clnAlcada
    Dim midusuario As Integer
    Dim midformulario As Integer

    Dim macessar As String
    Dim mincluir As String
    Dim malterar As String
    Dim mexcluirreg As String
    Dim mimprimir As String
    Dim moutro As String
    ''' <summary>
    ''' buscar sets this to the number of rows found. A caller checks it for 0 to know whether the
    ''' other properties were loaded or still hold their earlier values.
    ''' </summary>
    Dim mnumregistros As Integer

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


    Public Property acessar() As String
        Get
            Return macessar
        End Get
        Set(ByVal value As String)
            macessar = value
        End Set
    End Property


    Public Property incluir() As String
        Get
            Return mincluir
        End Get
        Set(ByVal value As String)
            mincluir = value
        End Set
    End Property


    Public Property alterar() As String
        Get
            Return malterar
        End Get
        Set(ByVal value As String)
            malterar = value
        End Set
    End Property

    Public Property excluirreg() As String
        Get
            Return mexcluirreg
        End Get
        Set(ByVal value As String)
            mexcluirreg = value
        End Set
    End Property

    Public Property imprimir() As String
        Get
            Return mimprimir
        End Get
        Set(ByVal value As String)
            mimprimir = value
        End Set
    End Property


    Public Property outro() As String
        Get
            Return moutro
        End Get
        Set(ByVal value As String)
            moutro = value
        End Set
    End Property

    Public Property numregistros() As Integer
        Get
            Return mnumregistros
        End Get
        Set(ByVal value As Integer)
            mnumregistros = value
        End Set
    End Property

    ''' <summary>
    ''' Resolves the form name to an id through clnFormularios, then loads the permission row for
    ''' that form and the current midusuario. midusuario must therefore be set before calling.
    ''' </summary>
    Public Sub buscar(ByVal pNomeForm As String)

        Dim vSql As String
        Dim vidForm As Integer

        Dim dsAlcada As DataSet
        Dim Dados As clsDados

        Dim OForm As New clnFormularios()
        ' 9999 is the fallback id, used unless the name lookup returns exactly one form. With zero
        ' or several matches the query runs against 9999 instead.
        vidForm = 9999
        OForm.Buscar("nomeform", pNomeForm)
        If OForm.NumRegistros = 1 Then
            vidForm = OForm.idformulario
        End If
        ' Example: with midusuario 3 and form id 12, the statement ends with "where idusuario=3
        ' and idformulario = '12'".
        vSql = "select * from jalnenex.tbalcadas " & _
              "where idusuario=" & midusuario & " " & _
              "and idformulario = '" & vidForm & "'"


        Dados = New clsDados
        dsAlcada = Dados.RetornarDataSet(vSql)
        ' This is assigned even when no row matches, so a miss leaves numregistros at 0 but the
        ' other properties unchanged.
        numregistros = dsAlcada.Tables(0).Rows.Count
        If dsAlcada.Tables(0).Rows.Count > 0 Then
            ' The columns are assigned without a DBNull check, so a NULL in any of them raises a
            ' cast error. For the string properties this happens on conversion.
            idusuario = dsAlcada.Tables(0).Rows(0).Item("idusuario")
            idformulario = dsAlcada.Tables(0).Rows(0).Item("idformulario")
            acessar = dsAlcada.Tables(0).Rows(0).Item("acessar")
            incluir = dsAlcada.Tables(0).Rows(0).Item("incluir")
            alterar = dsAlcada.Tables(0).Rows(0).Item("alterar")
            excluirreg = dsAlcada.Tables(0).Rows(0).Item("excluir")
            imprimir = dsAlcada.Tables(0).Rows(0).Item("imprimir")
            outro = dsAlcada.Tables(0).Rows(0).Item("outro")
        End If
    End Sub

    Public Function buscaridusuario() As Integer
    End Function

    ''' <summary>
    ''' Updates the row whose idusuario and idformulario equal the current fields. The SET clause
    ''' writes those same two values back, so the key pair never changes here. Text values go
    ''' through Escapar, which turns Nothing into an empty string.
    ''' </summary>
    Public Sub editar()

        Dim sql As New StringBuilder
        sql.Append("update jalnenex.tbalcadas ")
        sql.Append("set ")
        sql.Append("idusuario=")
        sql.Append(midusuario)
        sql.Append(", ")
        sql.Append("idformulario=")
        sql.Append(midformulario)
        sql.Append(", ")
        sql.Append("acessar='")
        sql.Append(Escapar(macessar))
        sql.Append("', ")
        sql.Append("incluir='")
        sql.Append(Escapar(mincluir))
        sql.Append("', ")
        sql.Append("alterar='")
        sql.Append(Escapar(malterar))
        sql.Append("', ")
        sql.Append("excluir='")
        sql.Append(Escapar(mexcluirreg))
        sql.Append("', ")
        sql.Append("imprimir='")
        sql.Append(Escapar(mimprimir))
        sql.Append("', ")
        sql.Append("outro='")
        sql.Append(Escapar(moutro))
        sql.Append("'")
        ' where
        sql.Append(" where idusuario=")
        sql.Append(midusuario & " and idformulario = " & midformulario & ";")


        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes every row matching the current idusuario/idformulario pair. If the pair is
    ''' duplicated in the table, all copies go.
    ''' </summary>
    Public Sub excluir()

        'instrução DELETE
        Dim sql As New StringBuilder
        sql.Append("delete from jalnenex.tbalcadas")
        sql.Append(" where idusuario=")
        sql.Append(midusuario)
        sql.Append(" and idformulario=")
        sql.Append(midformulario)

        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current fields. Each Nothing text field is stored as an empty
    ''' string, because Escapar maps it to "".
    ''' </summary>
    Public Sub gravar()

        'instrução INSERT
        Dim sql As New StringBuilder

        sql.Append("insert into jalnenex.tbalcadas ")
        sql.Append(" (")
        sql.Append("idusuario,")
        sql.Append("idformulario,")
        sql.Append("acessar,")
        sql.Append("incluir,")
        sql.Append("alterar,")
        sql.Append("excluir,")
        sql.Append("imprimir,")
        sql.Append("outro")
        sql.Append(") ")
        sql.Append(" values (")
        sql.Append(midusuario)
        sql.Append(", " & midformulario & "")
        sql.Append(", '" & Escapar(macessar) & "'")
        sql.Append(", '" & Escapar(mincluir) & "'")
        sql.Append(", '" & Escapar(malterar) & "'")
        sql.Append(", '" & Escapar(mexcluirreg) & "'")
        sql.Append(", '" & Escapar(mimprimir) & "'")
        sql.Append(", '" & Escapar(moutro) & "'")
        sql.Append(");")

        Dim Dados As New clsDados
        Dados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Builds "where campo parametro valor" verbatim. The caller supplies the operator, and any
    ''' quotes a text value needs. Example: pesquisar("idusuario", "=", "3", "") queries "where
    ''' idusuario = 3".
    ''' </summary>
    Function pesquisar(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet

        Dim sSql As New StringBuilder
        sSql.Append("select * from jalnenex.tbalcadas ")
        sSql.Append("where " & campo & " ")
        sSql.Append(parametro & " ")
        sSql.Append(valor)

        Dim vSql As String = sSql.ToString

        Dim Ds As DataSet
        Dim Dados As New clsDados

        Ds = Dados.RetornarDataSet(sSql.ToString)

        Return Ds
    End Function

    ''' <summary>
    ''' Maps Nothing to "" so the quoted SQL literal stays well formed. Otherwise it relies on
    ''' MySqlHelper.EscapeString to escape quotes and backslashes inside the literal.
    ''' </summary>
    Private Shared Function Escapar(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(valor)
    End Function

End Class
