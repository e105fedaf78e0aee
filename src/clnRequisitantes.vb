Imports System.Text
Imports MySql.Data.MySqlClient


''' <summary>
''' Holds one row of jalnenex.tbrequisitantes in private fields exposed through properties, and
''' moves it to and from MySQL by building SQL text that a clsDados instance runs. Buscar and
''' BuscarNone fill the properties from the first matching row, set NumRegistros, and look up the
''' cbo text through a clnCbo loaded by idcbo. Gravar inserts the current values and returns the new
''' id. Editar and Excluir act on the row whose idrequisitante is currently held, so that id must be
''' loaded or assigned first. Pesquisar and PesquisarGrid return whole DataSets instead of filling
''' the properties, and text values pass through TextoSql before they are spliced into statements.
''' </summary>
Public Class clnRequisitantes
    Private midrequisitante As Integer
    Public Property idrequisitante() As Integer
        Get
            Return midrequisitante
        End Get
        Set(ByVal value As Integer)
            midrequisitante = value
        End Set
    End Property
    Private mnome As String
    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(ByVal value As String)
            mnome = value
        End Set
    End Property
    Private midcbo As Integer
    Public Property idcbo() As Integer
        Get
            Return midcbo
        End Get
        Set(ByVal value As Integer)
            midcbo = value
        End Set
    End Property
    Private midconselho As Integer
    Public Property idconselho() As Integer
        Get
            Return midconselho
        End Get
        Set(ByVal value As Integer)
            midconselho = value
        End Set
    End Property
    Private mnumeronoconselho As String
    Public Property numeronoconselho() As String
        Get
            Return mnumeronoconselho
        End Get
        Set(ByVal value As String)
            mnumeronoconselho = value
        End Set
    End Property
    Private mufconselhodeclasse As String
    Public Property ufconselhodeclasse() As String
        Get
            Return mufconselhodeclasse
        End Get
        Set(ByVal value As String)
            mufconselhodeclasse = value
        End Set
    End Property
    Private mrg As String
    Public Property rg() As String
        Get
            Return mrg
        End Get
        Set(ByVal value As String)
            mrg = value
        End Set
    End Property
    Private mcpf As String
    Public Property cpf() As String
        Get
            Return mcpf
        End Get
        Set(ByVal value As String)
            mcpf = value
        End Set
    End Property
    Private mdatanascimento As Date
    Public Property datanascimento() As Date
        Get
            Return mdatanascimento
        End Get
        Set(ByVal value As Date)
            mdatanascimento = value
        End Set
    End Property
    Private mcep As String
    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property
    ''' <summary>
    ''' Not a column of tbrequisitantes: Buscar and BuscarNone fill it from clnCbo using idcbo, and
    ''' Gravar and Editar never write it, so setting it by hand has no effect on the database.
    ''' </summary>
    Private mcbo As String
    Public Property cbo() As String
        Get
            Return mcbo
        End Get
        Set(ByVal value As String)
            mcbo = value
        End Set
    End Property
    Private mcodmunibge As Integer
    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property
    Private mbairro As String
    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property
    Private mlogradouro As String
    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property
    Private mnumero As String
    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property
    Private mcomplemento As String
    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property
    Private muf As String
    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property
    Private mdataatualizacao As Date
    Public Property dataatualizacao() As Date
        Get
            Return mdataatualizacao
        End Get
        Set(ByVal value As Date)
            mdataatualizacao = value
        End Set
    End Property
    Private mtelefonefixo As String
    Public Property telefonefixo() As String
        Get
            Return mtelefonefixo
        End Get
        Set(ByVal value As String)
            mtelefonefixo = value
        End Set
    End Property
    Private mtelefonecelular As String
    Public Property telefonecelular() As String
        Get
            Return mtelefonecelular
        End Get
        Set(ByVal value As String)
            mtelefonecelular = value
        End Set
    End Property
    Private memail As String
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property
    Private msenhaweb As String
    Public Property senhaweb() As String
        Get
            Return msenhaweb
        End Get
        Set(ByVal value As String)
            msenhaweb = value
        End Set
    End Property


    ''' <summary>
    ''' Row count of the last Buscar or BuscarNone query; callers test it against zero to learn
    ''' whether the properties were filled. A match on several rows still loads only the first.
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

    ''' <summary>
    ''' Turns Nothing into an empty string before escaping, so a never-assigned text property
    ''' becomes '' in SQL instead of failing. MySqlHelper.EscapeString escapes quote and backslash
    ''' characters so the value stays inside its quotes.
    ''' </summary>
    Private Shared Function TextoSql(valor As String) As String
        Return MySqlHelper.EscapeString(If(valor, ""))
    End Function

    ''' <summary>
    ''' Reads the largest idrequisitante in the table and returns it as is. Only when the helper
    ''' yields 0 does the method return 1, e.g. an empty table gives 1 and a table whose top id is
    ''' 57 gives 57.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim lId As Integer
        Dim StrSql As String
        StrSql = "select idrequisitante from tbrequisitantes order by idrequisitante desc limit 1"
        Dim cDados As New clsDados
        lId = cDados.RetornarIdNumerico(StrSql)
        ' Replaces a 0 result with 1, so callers never receive 0 from this method.
        If lId = 0 Then
            lId = 1
        End If
        Return (lId)
    End Function

    ''' <summary>
    ''' Campo is placed into the statement exactly as written, so it must be a column name of
    ''' tbrequisitantes. A ValorAProcurar of Nothing throws at GetType before any query runs.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim sqlstring As String
        Dim tipo = ValorAProcurar.GetType
        ' Chooses quoting by the runtime type name: String and Char values are escaped and wrapped
        ' in quotes. Every other type is concatenated with &, e.g. Campo "idrequisitante" with 42
        ' gives "... Where idrequisitante=42".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            sqlstring = "Select * From jalnenex.tbrequisitantes Where " & Campo & "='" & TextoSql(ValorAProcurar.ToString) & "'"
        Else
            sqlstring = "Select * From jalnenex.tbrequisitantes Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim mydataset As DataSet
        Dim cDados As New clsDados
        mydataset = cDados.RetornarDataSet(sqlstring)
        ' Set before the check below, so a search with no match leaves NumRegistros at 0 while
        ' every other property keeps its earlier value.
        NumRegistros = mydataset.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A NULL column therefore keeps
            ' whatever the property held before, e.g. from an earlier Buscar on the same instance,
            ' instead of being cleared.
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idrequisitante"))) Then idrequisitante = mydataset.Tables(0).Rows(0).Item("idrequisitante")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("nome"))) Then nome = mydataset.Tables(0).Rows(0).Item("nome")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idconselho"))) Then idconselho = mydataset.Tables(0).Rows(0).Item("idconselho")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("numeronoconselho"))) Then numeronoconselho = mydataset.Tables(0).Rows(0).Item("numeronoconselho")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("ufconselhodeclasse"))) Then ufconselhodeclasse = mydataset.Tables(0).Rows(0).Item("ufconselhodeclasse")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("rg"))) Then rg = mydataset.Tables(0).Rows(0).Item("rg")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("cpf"))) Then cpf = mydataset.Tables(0).Rows(0).Item("cpf")
            ' The value is assigned through late binding from the DataRow item, so the column must
            ' hold something convertible to Date.
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("datanascimento"))) Then datanascimento = mydataset.Tables(0).Rows(0).Item("datanascimento")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("cep"))) Then cep = mydataset.Tables(0).Rows(0).Item("cep")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("codmunibge"))) Then codmunibge = mydataset.Tables(0).Rows(0).Item("codmunibge")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("bairro"))) Then bairro = mydataset.Tables(0).Rows(0).Item("bairro")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("logradouro"))) Then logradouro = mydataset.Tables(0).Rows(0).Item("logradouro")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("numero"))) Then numero = mydataset.Tables(0).Rows(0).Item("numero")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("complemento"))) Then complemento = mydataset.Tables(0).Rows(0).Item("complemento")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("uf"))) Then uf = mydataset.Tables(0).Rows(0).Item("uf")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("dataatualizacao"))) Then dataatualizacao = mydataset.Tables(0).Rows(0).Item("dataatualizacao")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("telefonefixo"))) Then telefonefixo = mydataset.Tables(0).Rows(0).Item("telefonefixo")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("telefonecelular"))) Then telefonecelular = mydataset.Tables(0).Rows(0).Item("telefonecelular")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("email"))) Then email = mydataset.Tables(0).Rows(0).Item("email")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("senhaweb"))) Then senhaweb = mydataset.Tables(0).Rows(0).Item("senhaweb")

            ' cbo is cleared on every successful match, so it never carries text from a previous
            ' search. idcbo, by contrast, keeps its old value when the column is NULL.
            cbo = ""
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idcbo"))) Then
                idcbo = mydataset.Tables(0).Rows(0).Item("idcbo")
                Dim cCbo As New clnCbo
                cCbo.Buscar("idcbo", idcbo)
                ' cbo receives the clnCbo text only when that lookup finds at least one row.
                ' Otherwise it stays "" even though idcbo was set.
                If cCbo.NumRegistros >= 1 Then
                    cbo = cCbo.cbo
                    cCbo = Nothing
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as Buscar, with an added exact match on nome, so the row must agree on both pNome and
    ''' Campo. The property loading and the cbo lookup below follow the same rules as in Buscar.
    ''' </summary>
    Public Sub BuscarNone(pNome As String, Campo As String, ValorAProcurar As Object)
        Dim sqlstring As String
        Dim tipo = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ' pNome is always quoted and escaped. Only the second condition switches between
            ' quoted and unquoted forms by the type of ValorAProcurar.
            sqlstring = "Select * From jalnenex.tbrequisitantes Where nome = '" & TextoSql(pNome) & "' and " & Campo & "='" & TextoSql(ValorAProcurar.ToString) & "'"
        Else
            sqlstring = "Select * From jalnenex.tbrequisitantes Where nome = '" & TextoSql(pNome) & "' and " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim mydataset As DataSet
        Dim cDados As New clsDados
        mydataset = cDados.RetornarDataSet(sqlstring)
        NumRegistros = mydataset.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idrequisitante"))) Then idrequisitante = mydataset.Tables(0).Rows(0).Item("idrequisitante")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("nome"))) Then nome = mydataset.Tables(0).Rows(0).Item("nome")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idconselho"))) Then idconselho = mydataset.Tables(0).Rows(0).Item("idconselho")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("numeronoconselho"))) Then numeronoconselho = mydataset.Tables(0).Rows(0).Item("numeronoconselho")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("ufconselhodeclasse"))) Then ufconselhodeclasse = mydataset.Tables(0).Rows(0).Item("ufconselhodeclasse")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("rg"))) Then rg = mydataset.Tables(0).Rows(0).Item("rg")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("cpf"))) Then cpf = mydataset.Tables(0).Rows(0).Item("cpf")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("datanascimento"))) Then datanascimento = mydataset.Tables(0).Rows(0).Item("datanascimento")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("cep"))) Then cep = mydataset.Tables(0).Rows(0).Item("cep")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("codmunibge"))) Then codmunibge = mydataset.Tables(0).Rows(0).Item("codmunibge")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("bairro"))) Then bairro = mydataset.Tables(0).Rows(0).Item("bairro")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("logradouro"))) Then logradouro = mydataset.Tables(0).Rows(0).Item("logradouro")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("numero"))) Then numero = mydataset.Tables(0).Rows(0).Item("numero")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("complemento"))) Then complemento = mydataset.Tables(0).Rows(0).Item("complemento")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("uf"))) Then uf = mydataset.Tables(0).Rows(0).Item("uf")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("dataatualizacao"))) Then dataatualizacao = mydataset.Tables(0).Rows(0).Item("dataatualizacao")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("telefonefixo"))) Then telefonefixo = mydataset.Tables(0).Rows(0).Item("telefonefixo")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("telefonecelular"))) Then telefonecelular = mydataset.Tables(0).Rows(0).Item("telefonecelular")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("email"))) Then email = mydataset.Tables(0).Rows(0).Item("email")
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("senhaweb"))) Then senhaweb = mydataset.Tables(0).Rows(0).Item("senhaweb")

            cbo = ""
            If Not (IsDBNull(mydataset.Tables(0).Rows(0).Item("idcbo"))) Then
                idcbo = mydataset.Tables(0).Rows(0).Item("idcbo")
                Dim cCbo As New clnCbo
                cCbo.Buscar("idcbo", idcbo)
                If cCbo.NumRegistros >= 1 Then
                    cbo = cCbo.cbo
                    cCbo = Nothing
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Inserts the current property values and returns the idrequisitante that MySQL generated.
    ''' idrequisitante itself is not in the column list, and this method does not store the returned
    ''' id in midrequisitante.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim sql As New StringBuilder
        ' The column list and the VALUES list below are matched by position, so adding, removing
        ' or reordering a column must be done in both places at once.
        sql.Append("insert into jalnenex.tbrequisitantes ")
        sql.Append(" (")
        sql.Append("nome")
        sql.Append(", ")
        sql.Append("idcbo")
        sql.Append(", ")
        sql.Append("idconselho")
        sql.Append(", ")
        sql.Append("numeronoconselho")
        sql.Append(", ")
        sql.Append("ufconselhodeclasse")
        sql.Append(", ")
        sql.Append("rg")
        sql.Append(", ")
        sql.Append("cpf")
        sql.Append(", ")
        sql.Append("datanascimento")
        sql.Append(", ")
        sql.Append("cep")
        sql.Append(", ")
        sql.Append("codmunibge")
        sql.Append(", ")
        sql.Append("bairro")
        sql.Append(", ")
        sql.Append("logradouro")
        sql.Append(", ")
        sql.Append("numero")
        sql.Append(", ")
        sql.Append("complemento")
        sql.Append(", ")
        sql.Append("uf")
        sql.Append(", ")
        sql.Append("dataatualizacao")
        sql.Append(", ")
        sql.Append("telefonefixo")
        sql.Append(", ")
        sql.Append("telefonecelular")
        sql.Append(", ")
        sql.Append("email")
        sql.Append(", ")
        sql.Append("senhaweb")
        sql.Append(") ")
        sql.Append(" VALUES (")
        ' Apostrophes are removed before escaping, so a value like "D'Avila" is stored as
        ' "DAvila". The same stripping applies to every text column here and in Editar.
        sql.Append("'" & TextoSql(Replace(mnome, "'", "")) & "'")
        sql.Append(", ")
        ' Integer fields go in unquoted, and an unset one inserts 0 because Integer defaults to 0.
        sql.Append("" & midcbo & "")
        sql.Append(", ")
        sql.Append("" & midconselho & "")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mnumeronoconselho, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mufconselhodeclasse, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mrg, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mcpf, "'", "")) & "'")
        sql.Append(", ")
        ' FormatoDataSql output goes in without surrounding quotes, so it must already be a
        ' complete SQL literal. An unassigned Date field holds Date.MinValue.
        sql.Append("" & FormatoDataSql(mdatanascimento) & "")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mcep, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("" & mcodmunibge & "")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mbairro, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mlogradouro, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mnumero, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mcomplemento, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(muf, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("" & FormatoDataSql(mdataatualizacao) & "")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mtelefonefixo, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(mtelefonecelular, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(memail, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("'" & TextoSql(Replace(msenhaweb, "'", "")) & "'")
        sql.Append(");")
        Dim cDados As New clsDados
        ' The insert and the last_insert_id query run between START TRANSACTION and COMMIT. MySQL
        ' reports last_insert_id per connection, so the returned id depends on these calls sharing
        ' one connection.
        cDados.ExecutarComando("START TRANSACTION;")
        cDados.ExecutarComando(sql.ToString)
        Dim myDS As DataSet
        myDS = cDados.RetornarDataSet("Select last_insert_id()")
        cDados.ExecutarComando("COMMIT;")
        Dim id As Integer = myDS.Tables(0).Rows(0).Item(0)
        myDS = Nothing
        Return id
    End Function
    ''' <summary>
    ''' Overwrites all twenty stored columns of the row matching midrequisitante with the current
    ''' property values. Unset properties write '' or 0 rather than leaving the column untouched,
    ''' and if no row has that id nothing changes.
    ''' </summary>
    Public Sub Editar()
        Dim sql As New StringBuilder
        sql.Append("Update jalnenex.tbrequisitantes ")
        sql.Append("set ")
        sql.Append("nome=")
        sql.Append("'" & TextoSql(Replace(mnome, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("idcbo=")
        sql.Append("" & midcbo & "")
        sql.Append(", ")
        sql.Append("idconselho=")
        sql.Append("" & midconselho & "")
        sql.Append(", ")
        sql.Append("numeronoconselho=")
        sql.Append("'" & TextoSql(Replace(mnumeronoconselho, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("ufconselhodeclasse=")
        sql.Append("'" & TextoSql(Replace(mufconselhodeclasse, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("rg=")
        sql.Append("'" & TextoSql(Replace(mrg, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("cpf=")
        sql.Append("'" & TextoSql(Replace(mcpf, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("datanascimento=")
        sql.Append(FormatoDataSql(mdatanascimento))
        sql.Append(", ")
        sql.Append("cep=")
        sql.Append("'" & TextoSql(Replace(mcep, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("codmunibge=")
        sql.Append("" & mcodmunibge & "")
        sql.Append(", ")
        sql.Append("bairro=")
        sql.Append("'" & TextoSql(Replace(mbairro, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("logradouro=")
        sql.Append("'" & TextoSql(Replace(mlogradouro, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("numero=")
        sql.Append("'" & TextoSql(Replace(mnumero, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("complemento=")
        sql.Append("'" & TextoSql(Replace(mcomplemento, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("uf=")
        sql.Append("'" & TextoSql(Replace(muf, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("dataatualizacao=")
        sql.Append(FormatoDataSql(mdataatualizacao))
        sql.Append(", ")
        sql.Append("telefonefixo=")
        sql.Append("'" & TextoSql(Replace(mtelefonefixo, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("telefonecelular=")
        sql.Append("'" & TextoSql(Replace(mtelefonecelular, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("email=")
        sql.Append("'" & TextoSql(Replace(memail, "'", "")) & "'")
        sql.Append(", ")
        sql.Append("senhaweb=")
        sql.Append("'" & TextoSql(Replace(msenhaweb, "'", "")) & "'")
        ' The key is taken from midrequisitante, so this must come from a prior Buscar, BuscarNone
        ' or an id returned by Gravar.
        sql.Append(" where idrequisitante=")
        sql.Append("" & midrequisitante & "" & ";")
        Dim cDados As New clsDados
        cDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Removes the single row whose idrequisitante equals midrequisitante. With the default 0, the
    ''' statement targets id 0.
    ''' </summary>
    Public Sub Excluir()
        Dim sql As New StringBuilder
        sql.Append("Delete From jalnenex.tbrequisitantes ")
        sql.Append(" where idrequisitante=")
        sql.Append("" & midrequisitante & "" & ";")
        Dim cDados As New clsDados
        cDados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from raw text with no quoting added, so Valor must
    ''' carry its own SQL quoting. For example, "nome", "like", "'%Silva%'" yields "Select * From
    ''' jalnenex.tbrequisitantes where nome like '%Silva%'".
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim mysql As New StringBuilder

        mysql.Append("Select * From jalnenex.tbrequisitantes ")
        mysql.Append("where " & Campo & " ")
        mysql.Append(Parametro & " ")
        mysql.Append(Valor)

        Dim StrSql As String
        StrSql = mysql.ToString
        Dim mydataset As DataSet
        Dim cDados As New clsDados
        mydataset = cDados.RetornarDataSet(mysql.ToString)

        Return (mydataset)
    End Function

    ''' <summary>
    ''' Returns a summary of each requisitante together with the descricao of its CBO, for display.
    ''' Campo, Parametro and Valor are appended after the join condition with the same raw
    ''' concatenation as in Pesquisar.
    ''' </summary>
    Public Function PesquisarGrid(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim mysql As New StringBuilder

        ' The comma join with a.idcbo = b.idcbo keeps only requisitantes whose idcbo has a
        ' matching tbcbo row, so one stored with idcbo 0 and no tbcbo row 0 does not appear.
        mysql.Append("select a.idrequisitante, a.nome, a.rg, a.cpf, a.numeronoconselho, a.telefonefixo, a.telefonecelular, a.email, b.descricao " &
                     "from jalnenex.tbrequisitantes as a, jalnenex.tbcbo as b " &
                     "where (a.idcbo = b.idcbo) ")
        ' Campo is added with "and" after the join condition. A column present in both tables,
        ' such as idcbo, must be qualified with the alias, e.g. "a.idcbo", or MySQL rejects it as
        ' ambiguous.
        mysql.Append("and " & Campo & " ")
        mysql.Append(Parametro & " ")
        mysql.Append(Valor)

        Dim StrSql As String
        StrSql = mysql.ToString
        Dim mydataset As DataSet
        Dim cDados As New clsDados
        mydataset = cDados.RetornarDataSet(mysql.ToString)

        Return (mydataset)
    End Function

End Class
