Imports MySql.Data.MySqlClient

Public Class clnImagens

    Dim midimagem As Integer
    Dim mimagem As Byte
    Dim mtipoimagem As String
    Dim mtitulo As String
    Dim marquivoimagem As String
    Dim mimagempadrao As String
    Dim mentidade As String
    Dim midentidade As Integer
    Dim mordem As Integer
    ''' <summary>
    ''' Row count from the latest Buscar or BuscarIMG, held as a Double.
    ''' </summary>
    Dim mNumRegistros As Double

    Property idimagem As Integer
        Get
            Return midimagem
        End Get
        Set(value As Integer)
            midimagem = value
        End Set
    End Property

    Property imagem As Byte
        Get
            Return mimagem
        End Get
        Set(ByVal Value As Byte)
            mimagem = Value
        End Set
    End Property

    Property tipoimagem As String
        Get
            Return mtipoimagem
        End Get
        Set(ByVal Value As String)
            mtipoimagem = Value
        End Set
    End Property

    Property titulo As String
        Get
            Return mtitulo
        End Get
        Set(ByVal Value As String)
            mtitulo = Value
        End Set
    End Property

    Property imagempadrao As String
        Get
            Return mimagempadrao
        End Get
        Set(ByVal Value As String)
            mimagempadrao = Value
        End Set
    End Property

    Property entidade As String
        Get
            Return mentidade
        End Get
        Set(ByVal Value As String)
            mentidade = Value
        End Set
    End Property

    Property identidade As Integer
        Get
            Return midentidade
        End Get
        Set(ByVal Value As Integer)
            midentidade = Value
        End Set
    End Property

    Property ordem As Integer
        Get
            Return mordem
        End Get
        Set(ByVal Value As Integer)
            mordem = Value
        End Set
    End Property

    Property arquivoimagem As String
        Get
            Return marquivoimagem
        End Get
        Set(ByVal Value As String)
            marquivoimagem = Value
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
    ''' Returns the highest idimagem as read by RetornarIdNumerico from the descending query, or 1
    ''' when that call yields 0.
    ''' </summary>
    Function BuscarCod() As Integer
        'retornar o próximo código
        Dim Sql As String
        Dim Dados As New clsDados
        Dim IdCodigo As Integer

        ' No jalnenex prefix here, so the query depends on the connection's default database.
        Sql = "select idimagem from tbimagens order by idimagem desc limit 1"

        IdCodigo = Dados.RetornarIdNumerico(Sql)

        If IdCodigo = 0 Then
            IdCodigo = 1
        End If

        Return IdCodigo
    End Function

    ''' <summary>
    ''' Loads idimagem, tipoimagem and titulo from the first row where Campo equals ValorAProcurar;
    ''' other properties are untouched. Campo is inserted verbatim and must name a column.
    ''' </summary>
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim Sql As String
        Dim Tipo As System.Type

        ' String and Char values are escaped and quoted ("titulo", "Logo" gives titulo='Logo');
        ' other types are appended bare ("idimagem", 7 gives idimagem=7). A Nothing value throws
        ' at GetType.
        Tipo = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbimagens Where " & Campo & "='" & MySqlHelper.EscapeString(CStr(ValorAProcurar)) & "'"
        Else
            Sql = "Select * From jalnenex.tbimagens Where " & Campo & "=" & ValorAProcurar & ""
        End If


        Dim Ds As DataSet
        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(Sql)

        ' Set even when zero; then no property is changed, so stale values remain from earlier
        ' loads.
        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idimagem")) Then
                idimagem = Ds.Tables(0).Rows(0).Item("idimagem")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("tipoimagem")) Then
                tipoimagem = Ds.Tables(0).Rows(0).Item("tipoimagem")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("titulo")) Then
                titulo = Ds.Tables(0).Rows(0).Item("titulo")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds the image stored for a given entity, entity id and position, and loads its id, file
    ''' path, entity fields and default image path.
    ''' </summary>
    Sub BuscarIMG(ByVal pEntidade As String, ByVal pIdEntidade As Integer, _
                  ByVal pOrdem As Integer, ByVal pNomeHash As Boolean)

        Dim Sql As String
        Dim Ds As DataSet
        Dim Dados As New clsDados

        ' Single quotes are stripped from pEntidade, not escaped; the two integers need no
        ' quoting.
        Sql = "Select * From jalnenex.tbimagens Where entidade ='" & Replace(pEntidade, "'", "") & "' and identidade = " & pIdEntidade & " and ordem = " & pOrdem & ";"

        Ds = Dados.RetornarDataSet(Sql)

        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idimagem")) Then
                idimagem = Ds.Tables(0).Rows(0).Item("idimagem")
            End If


            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("arquivoimagem")) Then
                arquivoimagem = Ds.Tables(0).Rows(0).Item("arquivoimagem")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("entidade")) Then
                entidade = Ds.Tables(0).Rows(0).Item("entidade")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("identidade")) Then
                identidade = Ds.Tables(0).Rows(0).Item("identidade")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("ordem")) Then
                ordem = Ds.Tables(0).Rows(0).Item("ordem")
            End If

            ' Both paths are cleared before being re-read, so a NULL column ends as an empty
            ' string instead of a value left over from a previous lookup.
            imagempadrao = ""

            arquivoimagem = ""

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("imagempadrao")) Then
                imagempadrao = Ds.Tables(0).Rows(0).Item("imagempadrao")
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("arquivoimagem")) Then
                arquivoimagem = Ds.Tables(0).Rows(0).Item("arquivoimagem")
            End If


        End If

    End Sub

    ''' <summary>
    ''' Inserts a new image row; idimagem is not in the column list.
    ''' </summary>
    Public Sub Gravar()

        'tratando path de imagem padrao
        mimagempadrao = If(Replace(mimagempadrao, "\", "/"), "")

        Dim Sql As New Text.StringBuilder

        Sql.Append("insert into jalnenex.tbimagens ")
        Sql.Append(" (")
        ' The same condition controls the column name here and its value below, keeping the column
        ' and value counts equal; a blank imagempadrao leaves arquivoimagem out of the insert.
        If mimagempadrao.Trim <> "" Then
            Sql.Append(" arquivoimagem, ")
        End If
        Sql.Append("imagem")
        Sql.Append(", ")
        Sql.Append("tipoimagem")
        Sql.Append(", ")
        Sql.Append("entidade, ")
        Sql.Append("identidade, ")
        Sql.Append("ordem, ")
        Sql.Append("titulo")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        ' imagempadrao is written into the arquivoimagem column, escaped with
        ' MySqlHelper.EscapeString rather than by quote removal.
        If mimagempadrao.Trim <> "" Then
            Sql.Append(" '" & MySqlHelper.EscapeString(mimagempadrao) & "', ")
        End If
        Sql.Append("'" & Replace(Replace(mimagem, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mtipoimagem, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        ' Text fields double backslashes and drop single quotes, while identidade and ordem are
        ' appended as bare numbers.
        Sql.Append("'" & Replace(Replace(mentidade, "\", "\\"), "'", "") & "', ")
        Sql.Append(midentidade & ",")
        Sql.Append(ordem)
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mtitulo, "\", "\\"), "'", "") & "'")
        Sql.Append(");")

        Dim Dados As New clsDados

        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites every descriptive column of the row keyed by midimagem, so the id must be loaded or
    ''' assigned before calling.
    ''' </summary>
    Public Sub Editar()

        Dim Sql As New Text.StringBuilder

        Sql.Append("Update jalnenex.tbimagens ")
        Sql.Append("set ")
        Sql.Append("tipoimagem=")
        Sql.Append("'" & Replace(Replace(mtipoimagem, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("titulo=")
        Sql.Append("'" & Replace(Replace(mtitulo, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("entidade='")
        Sql.Append(Replace(Replace(mentidade, "\", "\\"), "'", ""))
        Sql.Append("', ")
        Sql.Append("identidade=")
        Sql.Append(midentidade)
        Sql.Append(", ")
        Sql.Append("ordem=")
        Sql.Append(mordem)
        Sql.Append(", ")
        Sql.Append("arquivoimagem='")
        ' A Nothing file path is written as an empty string, clearing the column rather than
        ' failing.
        Sql.Append(MySqlHelper.EscapeString(If(marquivoimagem, "")))
        Sql.Append("'")
        Sql.Append(" where idimagem=")
        Sql.Append(midimagem & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the one row keyed by midimagem.
    ''' </summary>
    Public Sub Excluir()

        Dim Sql As New Text.StringBuilder

        Sql.Append("Delete From jalnenex.tbimagens ")
        Sql.Append(" where idimagem=")
        Sql.Append(midimagem & ";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Deletes by entity, entity id and position instead of by id, removing every row that matches
    ''' all three values; quotes are stripped from pEntidade as in BuscarIMG.
    ''' </summary>
    Public Sub Excluir2(pEntidade As String, pIdEntidade As Integer, pOrdem As Integer)

        Dim Sql As New Text.StringBuilder

        Sql.Append("Delete From jalnenex.tbimagens ")
        Sql.Append(" Where entidade ='" & Replace(pEntidade, "'", "") & "'" & " and identidade = " & pIdEntidade & " and ordem = " & pOrdem & "")
        Sql.Append(";")

        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Runs "where Campo Parametro Valor" with the pieces joined by spaces; Valor is appended as
    ''' given, so strings must already carry their quotes, as in ("ordem", "&gt;", "2").
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim Ds As DataSet
        Dim Sql As New Text.StringBuilder

        Sql.Append("Select * From jalnenex.tbimagens ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)

        Dim SqlString As String
        SqlString = Sql.ToString

        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

End Class
