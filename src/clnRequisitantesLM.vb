''' <summary>
''' Maps one row of jalnenexmonitor.tbrequisitantes onto private fields exposed as properties, and
''' builds SQL text that it hands to clsDados to read, insert, update or delete rows. Buscar and
''' Buscar2 copy the first matching row into the properties and set NumRegistros to the match count.
''' Gravar, Editar, Excluir and AtualizarUsuario read the properties back into statements, so the
''' properties must be set, or loaded by a search, before those calls. Pesquisar and PesquisarLinhas
''' return a DataSet and leave the properties untouched. Every query except BuscarCod and the link
''' insert in Gravar also filters or writes idempresa.
''' </summary>
Public Class clnRequisitantesLM

#Region "Atributos"
    ''' <summary>
    ''' Each field backs the property of the same name without the leading m. Editar, Excluir and
    ''' AtualizarUsuario locate the row by idrequisitante together with idempresa.
    ''' </summary>
    Private midrequisitante As Integer
    Private mnome As String
    Private midusuario As Integer
    Private mprofissao As String
    Private mnomeconselho As String
    Private mnumeronoconselho As String
    Private mufconselhodeclasse As String
    Private memail As String
    Private mcnse As String
    Private msenhaweb As String
    Private midempresa As Integer
    ''' <summary>
    ''' This is not a table column. It holds the row count from the last Buscar or Buscar2 as a
    ''' Double.
    ''' </summary>
    Private mNumRegistros As Double
#End Region

#Region "Propriedades"
    Public Property idrequisitante() As Integer
        Get
            Return midrequisitante
        End Get
        Set(ByVal value As Integer)
            midrequisitante = value
        End Set
    End Property
    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(ByVal value As String)
            mnome = value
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
    Public Property profissao() As String
        Get
            Return mprofissao
        End Get
        Set(ByVal value As String)
            mprofissao = value
        End Set
    End Property
    Public Property nomeconselho() As String
        Get
            Return mnomeconselho
        End Get
        Set(ByVal value As String)
            mnomeconselho = value
        End Set
    End Property
    Public Property numeronoconselho() As String
        Get
            Return mnumeronoconselho
        End Get
        Set(ByVal value As String)
            mnumeronoconselho = value
        End Set
    End Property
    Public Property ufconselhodeclasse() As String
        Get
            Return mufconselhodeclasse
        End Get
        Set(ByVal value As String)
            mufconselhodeclasse = value
        End Set
    End Property
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property
    Public Property cnse() As String
        Get
            Return mcnse
        End Get
        Set(ByVal value As String)
            mcnse = value
        End Set
    End Property
    Public Property senhaweb() As String
        Get
            Return msenhaweb
        End Get
        Set(ByVal value As String)
            msenhaweb = value
        End Set
    End Property
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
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
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Returns the highest idrequisitante in the whole table, with no company filter, not the next
    ''' free value. For example, if the highest stored id is 42, it returns 42.
    ''' </summary>
    Public Function BuscarCod() As Integer

        Dim Sql As String = "Select idrequisitante From jalnenexmonitor.tbrequisitantes order by idrequisitante desc limit 1"
        Dim Obj As New clsDados
        Dim Cod As Integer = Obj.RetornarIdNumerico(Sql)

        ' For an Integer, Nothing equals 0, so a zero result becomes 1. A zero result happens, for
        ' example, when the table is empty.
        If Cod = Nothing Then
            Cod = 1
        End If

        Return Cod
    End Function

    ''' <summary>
    ''' A null or empty value is returned unchanged. Concatenating Nothing between quotes then
    ''' yields ''. Any other value passes through MySqlHelper.EscapeString, which escapes characters
    ''' such as quotes and backslashes before the callers wrap it in single quotes.
    ''' </summary>
    Private Shared Function EscaparTexto(ByVal pValor As String) As String
        If String.IsNullOrEmpty(pValor) Then Return pValor
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(pValor)
    End Function

    ''' <summary>
    ''' Buscar registro
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdempresa As Integer)

        'Instrução SQL utilizada
        Dim Sql As String

        ' GetType on Nothing throws a NullReferenceException, so callers must pass a value.
        Dim TipoCampo As Type = ValorAProcurar.GetType

        ' The quoting depends on the runtime type name. String and Char values are escaped and
        ' quoted. Any other value is appended through its string conversion with no quotes. Campo
        ' is inserted as written and must be a column name. For example, ("idusuario", 7, 3) gives
        ' "...Where idusuario=7 And idempresa = 3;".
        If TipoCampo.ToString = "System.String" Or TipoCampo.ToString = "System.Char" Then
            Sql = "Select * From jalnenexmonitor.tbrequisitantes Where " & Campo & "='" & EscaparTexto(CStr(ValorAProcurar)) & "'"
        Else
            Sql = "Select * From jalnenexmonitor.tbrequisitantes Where " & Campo & "=" & ValorAProcurar & ""
        End If
        ' The company filter is added to both branches, so a match in another company is never
        ' loaded.
        Sql = Sql & " And idempresa = " & pIdempresa.ToString & ";"

        Dim Ds As DataSet
        Dim obj As New clsDados
        Ds = obj.RetornarDataSet(Sql)

        ' Only the first row is copied, but NumRegistros reports how many rows matched.
        Me.NumRegistros = Ds.Tables(0).Rows.Count

        ' With zero rows, every property keeps its earlier value, so callers must check
        ' NumRegistros. A DBNull column is skipped in the same way and also leaves the old value
        ' in place.
        If Me.NumRegistros > 0 Then

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idrequisitante")) Then
                ' These assignments rely on implicit conversion from the Object held in the
                ' DataRow to the property type.
                Me.idrequisitante = Ds.Tables(0).Rows(0)("idrequisitante")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nome")) Then
                Me.nome = Ds.Tables(0).Rows(0)("nome")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idusuario")) Then
                Me.idusuario = Ds.Tables(0).Rows(0)("idusuario")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("profissao")) Then
                Me.profissao = Ds.Tables(0).Rows(0)("profissao")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nomeconselho")) Then
                Me.nomeconselho = Ds.Tables(0).Rows(0)("nomeconselho")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("numeronoconselho")) Then
                Me.numeronoconselho = Ds.Tables(0).Rows(0)("numeronoconselho")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("ufconselhodeclasse")) Then
                Me.ufconselhodeclasse = Ds.Tables(0).Rows(0)("ufconselhodeclasse")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("email")) Then
                Me.email = Ds.Tables(0).Rows(0)("email")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("cnse")) Then
                Me.cnse = Ds.Tables(0).Rows(0)("cnse")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("senhaweb")) Then
                Me.senhaweb = Ds.Tables(0).Rows(0)("senhaweb")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idempresa")) Then
                Me.idempresa = Ds.Tables(0).Rows(0)("idempresa")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Buscar registros
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String, ByVal Idempresa As Integer)

        'Instrução SQL utilizada
        Dim Sql As String

        ' As in Buscar, a Nothing ValorAProcurar throws here.
        Dim TipoCampo As Type = ValorAProcurar.GetType

        If TipoCampo.ToString = "System.String" Or TipoCampo.ToString = "System.Char" Then
            ' Adds a second condition on idrequisitante, with pIdPk escaped and quoted as text;
            ' MySQL converts it for the numeric comparison. For example, ("nome", "Ana", "5", 2)
            ' gives "Where nome='Ana' and idrequisitante = '5'  And idempresa = 2;".
            Sql = "Select * From jalnenexmonitor.tbrequisitantes Where " & Campo & "='" & EscaparTexto(CStr(ValorAProcurar)) & "' and idrequisitante = '" & EscaparTexto(pIdPk) & "' "
        Else
            Sql = "Select * From jalnenexmonitor.tbrequisitantes Where " & Campo & "=" & ValorAProcurar & "  and idrequisitante = '" & EscaparTexto(pIdPk) & "' "
        End If
        Sql = Sql & " And idempresa = " & Idempresa.ToString & ";"

        Dim Ds As DataSet
        Dim obj As New clsDados
        Ds = obj.RetornarDataSet(Sql)

        ' The row count and the copy rules are the same as in Buscar, including keeping old values
        ' on zero rows or on DBNull columns.
        Me.NumRegistros = Ds.Tables(0).Rows.Count

        If Me.NumRegistros > 0 Then

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idrequisitante")) Then
                Me.idrequisitante = Ds.Tables(0).Rows(0)("idrequisitante")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nome")) Then
                Me.nome = Ds.Tables(0).Rows(0)("nome")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idusuario")) Then
                Me.idusuario = Ds.Tables(0).Rows(0)("idusuario")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("profissao")) Then
                Me.profissao = Ds.Tables(0).Rows(0)("profissao")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nomeconselho")) Then
                Me.nomeconselho = Ds.Tables(0).Rows(0)("nomeconselho")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("numeronoconselho")) Then
                Me.numeronoconselho = Ds.Tables(0).Rows(0)("numeronoconselho")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("ufconselhodeclasse")) Then
                Me.ufconselhodeclasse = Ds.Tables(0).Rows(0)("ufconselhodeclasse")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("email")) Then
                Me.email = Ds.Tables(0).Rows(0)("email")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("cnse")) Then
                Me.cnse = Ds.Tables(0).Rows(0)("cnse")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("senhaweb")) Then
                Me.senhaweb = Ds.Tables(0).Rows(0)("senhaweb")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("idempresa")) Then
                Me.idempresa = Ds.Tables(0).Rows(0)("idempresa")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a new row from the current properties and returns its generated id. idrequisitante
    ''' is not in the column list, so the database assigns it. When pIdInstituicao is greater than
    ''' zero, it also links the new row to that institution.
    ''' </summary>
    Public Function Gravar(Optional pIdInstituicao As Integer = 0) As Integer

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("insert into jalnenexmonitor.tbrequisitantes ")
        Sql.Append(" (")
        Sql.Append("nome")
        Sql.Append(", ")
        Sql.Append("idusuario")
        Sql.Append(", ")
        Sql.Append("profissao")
        Sql.Append(", ")
        Sql.Append("nomeconselho")
        Sql.Append(", ")
        Sql.Append("numeronoconselho")
        Sql.Append(", ")
        Sql.Append("ufconselhodeclasse")
        Sql.Append(", ")
        Sql.Append("email")
        Sql.Append(", ")
        Sql.Append("cnse")
        Sql.Append(", ")
        Sql.Append("senhaweb")
        Sql.Append(", ")
        Sql.Append("idempresa")
        Sql.Append(") ")

        Sql.Append(" VALUES (")

        ' Apostrophes are removed before escaping, so "D'Ávila" is stored as "DÁvila". A Nothing
        ' property ends up as an empty quoted string.
        Sql.Append("'" & EscaparTexto(Replace(Me.nome, "'", "")) & "'")
        Sql.Append(", ")
        ' Numeric properties are turned into text by concatenation and are not quoted.
        Sql.Append(Me.idusuario & "")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.profissao, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.nomeconselho, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.numeronoconselho, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.ufconselhodeclasse, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.email, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.cnse, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append("'" & EscaparTexto(Replace(Me.senhaweb, "'", "")) & "'")
        Sql.Append(", ")
        Sql.Append(Me.idempresa & "")

        Sql.Append(");")

        Dim Obj As New clsDados

        'Retornar insert no OBJ
        Obj.ExecutarComando("START TRANSACTION;")
        ' The insert runs inside the transaction that was just started, before COMMIT.
        Obj.ExecutarComando(Sql.ToString())

        ' MySQL's last_insert_id() reports the id generated on the same connection. This step
        ' therefore depends on clsDados running these statements on one connection, and it reads
        ' the id before COMMIT.
        Dim Ds As DataSet = Obj.RetornarDataSet("Select last_insert_id()")
        Obj.ExecutarComando("COMMIT;")

        ' Converts the first cell of the result to Integer; this becomes the method's return
        ' value.
        Dim idrequisitante As Integer = Ds.Tables(0).Rows(0)(0)
        Ds = Nothing

        ' The link row is written after COMMIT, so it falls outside the transaction above. It is
        ' stored with ativo set to -1.
        If pIdInstituicao > 0 Then
            ' Associar o requisitante à instituição
            Obj.ExecutarComando(String.Format("insert into jalnenexmonitor.tbinstituicoesrequisitantes (idinstituicao, idrequisitante, ativo) values ({0}, {1}, -1)", pIdInstituicao, idrequisitante))
        End If

        Return idrequisitante

    End Function

    ''' <summary>
    ''' Rewrites every column except idrequisitante and idempresa from the current properties, using
    ''' the same apostrophe removal and escaping as Gravar. If the id and company pair matches no
    ''' row, the statement changes nothing.
    ''' </summary>
    Public Sub Editar()

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Update jalnenexmonitor.tbrequisitantes ")
        Sql.Append("set ")

        Sql.Append("nome=")
        Sql.Append("'" & EscaparTexto(Replace(Me.nome, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("idusuario=")
        Sql.Append(Me.idusuario & "")
        Sql.Append(", ")

        Sql.Append("profissao=")
        Sql.Append("'" & EscaparTexto(Replace(Me.profissao, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("nomeconselho=")
        Sql.Append("'" & EscaparTexto(Replace(Me.nomeconselho, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("numeronoconselho=")
        Sql.Append("'" & EscaparTexto(Replace(Me.numeronoconselho, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("ufconselhodeclasse=")
        Sql.Append("'" & EscaparTexto(Replace(Me.ufconselhodeclasse, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("email=")
        Sql.Append("'" & EscaparTexto(Replace(Me.email, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("cnse=")
        Sql.Append("'" & EscaparTexto(Replace(Me.cnse, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("senhaweb=")
        Sql.Append("'" & EscaparTexto(Replace(Me.senhaweb, "'", "")) & "'")

        ' The WHERE clause requires both the id and the company. A row from another company with
        ' the same id is not touched.
        Sql.Append(" where idrequisitante=")
        Sql.Append(Me.idrequisitante & " And ")
        Sql.Append("idempresa=")
        Sql.Append(Me.idempresa & "")

        Dim Obj As New clsDados
        Obj.ExecutarComando(Sql.ToString())

    End Sub

    ''' <summary>
    ''' Deletes the row matching idrequisitante and idempresa. Both properties must be set first,
    ''' for example by Buscar.
    ''' </summary>
    Public Sub Excluir()

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Delete From jalnenexmonitor.tbrequisitantes ")
        Sql.Append(" where idrequisitante=")
        Sql.Append(Me.idrequisitante & " And ")
        Sql.Append("idempresa=")
        Sql.Append(Me.idempresa & "")

        Dim Obj As New clsDados
        Obj.ExecutarComando(Sql.ToString())

    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor and idempresa = N", with all three texts appended as
    ''' given. The caller supplies operators, quotes and wildcards. For example, ("nome", "like",
    ''' "'Ana%'", 4) gives "where nome like 'Ana%' and idempresa = 4".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal Idempresa As Integer) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenexmonitor.tbrequisitantes ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Sql.Append(" and idempresa = " & Idempresa & " ")

        'Atribuindo a string o comando Select
        Dim Consulta As String = Sql.ToString

        'Retornando um objeto DataSet com o resultado da pesquisa
        Dim Ds As DataSet
        Dim obj As New clsDados
        Ds = obj.RetornarDataSet(Consulta)
        Return Ds

    End Function

    ''' <summary>
    ''' Same filter as Pesquisar, plus "limit pLinhas" to cap the number of rows returned. A pLinhas
    ''' of 0 returns an empty table.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal Idempresa As Integer) As DataSet

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Select * From jalnenexmonitor.tbrequisitantes ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Sql.Append(" and idempresa = " & Idempresa & " ")
        Sql.Append(" limit " & pLinhas & " ")

        'Atribuindo a string o comando Select
        Dim Consulta As String = Sql.ToString

        'Retornando um objeto DataSet com o resultado da pesquisa
        Dim Ds As DataSet
        Dim obj As New clsDados
        Ds = obj.RetornarDataSet(Consulta)
        Return Ds

    End Function

    ''' <summary>
    ''' Changes only idusuario on the row matching idrequisitante and idempresa, leaving every other
    ''' stored column as it was.
    ''' </summary>
    Public Sub AtualizarUsuario()

        Dim Sql As New System.Text.StringBuilder

        Sql.Append("Update jalnenexmonitor.tbrequisitantes ")
        Sql.Append("set ")

        Sql.Append("idusuario=")
        Sql.Append(Me.idusuario & "")

        Sql.Append(" where idrequisitante = ")
        Sql.Append(Me.idrequisitante & " and ")
        Sql.Append("idempresa = ")
        Sql.Append(Me.idempresa & "")

        Dim Obj As New clsDados
        Obj.ExecutarComando(Sql.ToString())

    End Sub
#End Region

End Class
