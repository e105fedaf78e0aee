''' <summary>
''' Holds one institution record in private fields and moves it between memory and the
''' tbinstituicoes table through clsDados, which runs every statement. Buscar copies the first
''' matching row into the fields and composes a one-line address, while Gravar inserts the fields as
''' a new row and returns the id the database generated. Editar, EditarSenha and Excluir all target
''' the row whose id is in idinstituicao, so that id must be set first, usually by Buscar or by
''' assigning Gravar's return value. Pesquisar and pesquisarGrid return DataSets whose filter is
''' built from caller-supplied column, operator and value text, and BuscarCod reads the highest
''' stored id. The properties pass straight through to the fields, which the SQL builders read
''' directly.
''' </summary>
Public Class clnInstituicoes

    ''' <summary>
    ''' Key of the row used in the where clause of Editar, EditarSenha and Excluir; Gravar leaves it
    ''' out of the insert column list and does not set it afterwards.
    ''' </summary>
    Private midinstituicao As Integer
    Private mrazaosocial As String
    Private mcodigonaoperadora As String
    Private mcnes As String
    Private midconselho As Integer
    Private mnumeroconselho As String
    Private mufconselho As String
    Private mcep As String
    Private mcodmunibge As Integer
    Private mbairro As String
    ''' <summary>
    ''' Filled by Buscar from tbmunicipio.descricao through the join; Gravar and Editar never write
    ''' it back.
    ''' </summary>
    Private mmunicipio As String
    Private mtipologra As String
    Private mlogradouro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    Private memail As String
    Private mtelefonefixo As String
    Private mtelefonecelular As String
    Private midconvenio As Integer
    Private mnomecontato As String
    Private mcnpj As String
    ''' <summary>
    ''' Written as plain text by Gravar, Editar and EditarSenha, with the same backslash and quote
    ''' handling as the other text fields.
    ''' </summary>
    Private msenhaweb As String
    ''' <summary>
    ''' Built by Buscar as an image file path, not read from a column, and never written to the
    ''' table.
    ''' </summary>
    Private marquivofoto As String
    ''' <summary>
    ''' Composed by Buscar from the address fields; it has no column of its own.
    ''' </summary>
    Private mendereco As String
    ''' <summary>
    ''' Row count of the last Buscar, even though only the first row is copied into the fields.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idinstituicao As Integer
        Get
            Return Me.midinstituicao
        End Get
        Set(ByVal Value As Integer)
            Me.midinstituicao = Value
        End Set
    End Property

    Public Property razaosocial As String
        Get
            Return Me.mrazaosocial
        End Get
        Set(ByVal Value As String)
            Me.mrazaosocial = Value
        End Set
    End Property

    Public Property codigonaoperadora As String
        Get
            Return Me.mcodigonaoperadora
        End Get
        Set(ByVal Value As String)
            Me.mcodigonaoperadora = Value
        End Set
    End Property

    Public Property cnes As String
        Get
            Return Me.mcnes
        End Get
        Set(ByVal Value As String)
            Me.mcnes = Value
        End Set
    End Property

    Public Property idconselho As Integer
        Get
            Return Me.midconselho
        End Get
        Set(ByVal Value As Integer)
            Me.midconselho = Value
        End Set
    End Property

    Public Property numeroconselho As String
        Get
            Return Me.mnumeroconselho
        End Get
        Set(ByVal Value As String)
            Me.mnumeroconselho = Value
        End Set
    End Property

    Public Property ufconselho As String
        Get
            Return Me.mufconselho
        End Get
        Set(ByVal Value As String)
            Me.mufconselho = Value
        End Set
    End Property

    Public Property cep As String
        Get
            Return Me.mcep
        End Get
        Set(ByVal Value As String)
            Me.mcep = Value
        End Set
    End Property

    Public Property codmunibge As Integer
        Get
            Return Me.mcodmunibge
        End Get
        Set(ByVal Value As Integer)
            Me.mcodmunibge = Value
        End Set
    End Property

    Public Property bairro As String
        Get
            Return Me.mbairro
        End Get
        Set(ByVal Value As String)
            Me.mbairro = Value
        End Set
    End Property

    Public Property municipio As String
        Get
            Return Me.mmunicipio
        End Get
        Set(ByVal Value As String)
            Me.mmunicipio = Value
        End Set
    End Property

    Public Property tipologra As String
        Get
            Return Me.mtipologra
        End Get
        Set(ByVal Value As String)
            Me.mtipologra = Value
        End Set
    End Property

    Public Property logradouro As String
        Get
            Return Me.mlogradouro
        End Get
        Set(ByVal Value As String)
            Me.mlogradouro = Value
        End Set
    End Property

    Public Property numero As String
        Get
            Return Me.mnumero
        End Get
        Set(ByVal Value As String)
            Me.mnumero = Value
        End Set
    End Property

    Public Property complemento As String
        Get
            Return Me.mcomplemento
        End Get
        Set(ByVal Value As String)
            Me.mcomplemento = Value
        End Set
    End Property

    Public Property uf As String
        Get
            Return Me.muf
        End Get
        Set(ByVal Value As String)
            Me.muf = Value
        End Set
    End Property

    Public Property email As String
        Get
            Return Me.memail
        End Get
        Set(ByVal Value As String)
            Me.memail = Value
        End Set
    End Property

    Public Property telefonefixo As String
        Get
            Return Me.mtelefonefixo
        End Get
        Set(ByVal Value As String)
            Me.mtelefonefixo = Value
        End Set
    End Property

    Public Property telefonecelular As String
        Get
            Return Me.mtelefonecelular
        End Get
        Set(ByVal Value As String)
            Me.mtelefonecelular = Value
        End Set
    End Property

    Public Property idconvenio As Integer
        Get
            Return Me.midconvenio
        End Get
        Set(ByVal Value As Integer)
            Me.midconvenio = Value
        End Set
    End Property

    Public Property nomecontato As String
        Get
            Return Me.mnomecontato
        End Get
        Set(ByVal Value As String)
            Me.mnomecontato = Value
        End Set
    End Property

    Public Property cnpj As String
        Get
            Return Me.mcnpj
        End Get
        Set(ByVal Value As String)
            Me.mcnpj = Value
        End Set
    End Property

    Public Property senhaweb As String
        Get
            Return Me.msenhaweb
        End Get
        Set(ByVal Value As String)
            Me.msenhaweb = Value
        End Set
    End Property

    Public Property arquivofoto As String
        Get
            Return Me.marquivofoto
        End Get
        Set(ByVal Value As String)
            Me.marquivofoto = Value
        End Set
    End Property

    Public Property endereco As String
        Get
            Return Me.mendereco
        End Get
        Set(ByVal Value As String)
            Me.mendereco = Value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            Me.mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Orders the ids descending and keeps one row, so the result is the current highest id, not
    ''' the next free one: for stored ids 3, 7 and 5 it returns 7. A result of 0 from
    ''' RetornarIdNumerico is turned into 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim mSql As String
        Dim moDados As clsDados
        Dim mCod As Integer

        mSql = "select idinstituicao from tbinstituicoes order by idinstituicao " &
                    "desc limit 1"

        moDados = New clsDados
        mCod = moDados.RetornarIdNumerico(mSql)

        If mCod = 0 Then mCod = 1

        Return mCod

    End Function

    ''' <summary>
    ''' Campo is pasted into the SQL as a column name. A column found in both joined tables, such as
    ''' codmunibge, needs its table prefix to avoid an ambiguous reference.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim mSql As String
        Dim moDados As clsDados
        Dim mDs As DataSet
        Dim tipo As System.Type

        ' The runtime type picks the query form, so ValorAProcurar must not be Nothing, or GetType
        ' raises a NullReferenceException.
        tipo = ValorAProcurar.GetType
        ' String and Char values go through the @valor parameter. Any other value is written into
        ' the SQL as text: Buscar("idinstituicao", 5) produces "Where idinstituicao=5".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            mSql = "Select tbinstituicoes.*, tbmunicipio.descricao as municipio  " &
                "From tbinstituicoes left join tbmunicipio on tbmunicipio.codmunibge = tbinstituicoes.codmunibge " &
                "Where " & Campo & "=@valor"
        Else
            mSql = "Select tbinstituicoes.*, tbmunicipio.descricao as municipio " &
                "From tbinstituicoes " &
                " left join tbmunicipio on tbmunicipio.codmunibge = tbinstituicoes.codmunibge " &
                "Where " & Campo & "=" & ValorAProcurar & ""
        End If

        moDados = New clsDados
        ' The @valor parameter is passed in both branches; in the numeric branch the SQL does not
        ' refer to it.
        mDs = moDados.RetornarDataSet(mSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Only the address-related fields are cleared below. Every other field keeps its previous
        ' value when no row matches or when its column is null.
        NumRegistros = mDs.Tables(0).Rows.Count
        endereco = ""
        logradouro = ""
        numero = ""
        complemento = ""
        bairro = ""
        municipio = ""
        uf = ""

        ' With at least one match, only row 0 is read; any further rows are ignored.
        If Me.NumRegistros > 0 Then
            ' Each column is copied only when not DBNull, through an implicit conversion from
            ' Object. A null column therefore leaves the earlier value in place.
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("idinstituicao")) Then Me.idinstituicao = mDs.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("razaosocial")) Then Me.razaosocial = mDs.Tables(0).Rows(0).Item("razaosocial")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("codigonaoperadora")) Then Me.codigonaoperadora = mDs.Tables(0).Rows(0).Item("codigonaoperadora")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("cnes")) Then Me.cnes = mDs.Tables(0).Rows(0).Item("cnes")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("idconselho")) Then Me.idconselho = mDs.Tables(0).Rows(0).Item("idconselho")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("numeroconselho")) Then Me.numeroconselho = mDs.Tables(0).Rows(0).Item("numeroconselho")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("ufconselho")) Then Me.ufconselho = mDs.Tables(0).Rows(0).Item("ufconselho")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("cep")) Then Me.cep = mDs.Tables(0).Rows(0).Item("cep")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("codmunibge")) Then Me.codmunibge = mDs.Tables(0).Rows(0).Item("codmunibge")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("bairro")) Then Me.bairro = mDs.Tables(0).Rows(0).Item("bairro")
            ' Reads the municipio alias defined in the query. When the left join finds no
            ' municipality the value is null and the field stays at the empty string set above.
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("municipio")) Then Me.municipio = mDs.Tables(0).Rows(0).Item("municipio")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("tipologra")) Then Me.tipologra = mDs.Tables(0).Rows(0).Item("tipologra")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("logradouro")) Then Me.logradouro = mDs.Tables(0).Rows(0).Item("logradouro")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("numero")) Then Me.numero = mDs.Tables(0).Rows(0).Item("numero")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("complemento")) Then Me.complemento = mDs.Tables(0).Rows(0).Item("complemento")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("uf")) Then Me.uf = mDs.Tables(0).Rows(0).Item("uf")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("email")) Then Me.email = mDs.Tables(0).Rows(0).Item("email")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("telefonefixo")) Then Me.telefonefixo = mDs.Tables(0).Rows(0).Item("telefonefixo")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("telefonecelular")) Then Me.telefonecelular = mDs.Tables(0).Rows(0).Item("telefonecelular")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("idconvenio")) Then Me.idconvenio = mDs.Tables(0).Rows(0).Item("idconvenio")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("nomecontato")) Then Me.nomecontato = mDs.Tables(0).Rows(0).Item("nomecontato")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("cnpj")) Then Me.cnpj = mDs.Tables(0).Rows(0).Item("cnpj")
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("senhaweb")) Then Me.senhaweb = mDs.Tables(0).Rows(0).Item("senhaweb")

            ' Reset first so that a record without a logo does not keep the previous record's
            ' path. Only whether logo is null matters; its content is not read.
            Me.arquivofoto = ""
            If Not IsDBNull(mDs.Tables(0).Rows(0).Item("logo")) Then
                ' The path is built from the id. For id 12 it becomes vPathImagens followed by
                ' "\imginst12.jpg".
                Me.arquivofoto = vPathImagens & "\imginst" & mDs.Tables(0).Rows(0).Item("idinstituicao") & ".jpg"
            End If

            ' Only logradouro is trimmed. With logradouro "Rua A ", numero "10", no complemento,
            ' bairro "Centro", municipio "X" and uf "SP", the result is "Rua A nº 10 - Centro -
            ' X/SP".
            endereco = logradouro.Trim + " nº " + numero + " - "
            ' A complemento such as "sala 2" is inserted before the bairro with a trailing space,
            ' giving "Rua A nº 10 - sala 2 Centro - X/SP".
            If complemento <> "" Then endereco = endereco + complemento + " "
            endereco = endereco + bairro + " - " + municipio + "/" + uf

        End If
    End Sub


    ''' <summary>
    ''' Inserts 21 columns and returns the generated id. The id, municipio, arquivofoto and endereco
    ''' are not written.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim mSql As System.Text.StringBuilder
        Dim moDados As clsDados
        Dim mDs As DataSet
        Dim mId As Integer

        mSql = New System.Text.StringBuilder
        ' The values appended below must stay in exactly the same order as this column list,
        ' because they are matched by position.
        mSql.Append("insert into jalnenex.tbinstituicoes ")
        mSql.Append(" (")
        mSql.Append("razaosocial")
        mSql.Append(", ")
        mSql.Append("codigonaoperadora")
        mSql.Append(", ")
        mSql.Append("cnes")
        mSql.Append(", ")
        mSql.Append("idconselho")
        mSql.Append(", ")
        mSql.Append("numeroconselho")
        mSql.Append(", ")
        mSql.Append("ufconselho")
        mSql.Append(", ")
        mSql.Append("cep")
        mSql.Append(", ")
        mSql.Append("codmunibge")
        mSql.Append(", ")
        mSql.Append("bairro")
        mSql.Append(", ")
        mSql.Append("tipologra")
        mSql.Append(", ")
        mSql.Append("logradouro")
        mSql.Append(", ")
        mSql.Append("numero")
        mSql.Append(", ")
        mSql.Append("complemento")
        mSql.Append(", ")
        mSql.Append("uf")
        mSql.Append(", ")
        mSql.Append("email")
        mSql.Append(", ")
        mSql.Append("telefonefixo")
        mSql.Append(", ")
        mSql.Append("telefonecelular")
        mSql.Append(", ")
        mSql.Append("idconvenio")
        mSql.Append(", ")
        mSql.Append("nomecontato")
        mSql.Append(", ")
        mSql.Append("cnpj")
        mSql.Append(", ")
        mSql.Append("senhaweb")
        mSql.Append(") ")
        mSql.Append(" VALUES (")
        ' Each text value has its backslashes doubled and its single quotes removed before being
        ' wrapped in quotes, so a'b\c is stored as 'ab\\c'.
        mSql.Append("'" & Replace(Replace(mrazaosocial, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcodigonaoperadora, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcnes, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        ' Integer fields are written without quotes; a field that was never set goes in as 0.
        mSql.Append("" & midconselho & "")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mnumeroconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mufconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("" & mcodmunibge & "")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mtipologra, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("" & midconvenio & "")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mnomecontato, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")

        mSql.Append(");")

        moDados = New clsDados
        ' The insert and the last_insert_id query are both issued on the same clsDados instance
        ' between START TRANSACTION and COMMIT. The id is read before the commit.
        moDados.ExecutarComando("START TRANSACTION;") 'INICIA TRANSAÇÃO


        moDados.ExecutarComando(mSql.ToString)
        mDs = moDados.RetornarDataSet("Select last_insert_id()")

        moDados.ExecutarComando("COMMIT;") 'FINALIZA TRANSAÇÃO

        ' The id is only returned. Callers that go on to use Editar, EditarSenha or Excluir must
        ' assign it to idinstituicao themselves.
        mId = CInt(mDs.Tables(0).Rows(0).Item(0))
        mDs = Nothing

        Return mId
    End Function


    ''' <summary>
    ''' Overwrites all 21 stored columns of the row matching midinstituicao with the current field
    ''' values. A caller that changes one field should load the others first, for example with
    ''' Buscar, or the unloaded ones are written as empty or 0.
    ''' </summary>
    Public Sub Editar()
        Dim mSql As System.Text.StringBuilder
        Dim moDados As clsDados

        mSql = New System.Text.StringBuilder
        mSql.Append("Update jalnenex.tbinstituicoes ")
        mSql.Append("set ")
        mSql.Append("razaosocial=")
        mSql.Append("'" & Replace(Replace(mrazaosocial, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("codigonaoperadora=")
        mSql.Append("'" & Replace(Replace(mcodigonaoperadora, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("cnes=")
        mSql.Append("'" & Replace(Replace(mcnes, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("idconselho=")
        mSql.Append("" & midconselho & "")
        mSql.Append(", ")
        mSql.Append("numeroconselho=")
        mSql.Append("'" & Replace(Replace(mnumeroconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("ufconselho=")
        mSql.Append("'" & Replace(Replace(mufconselho, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("cep=")
        mSql.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("codmunibge=")
        mSql.Append("" & mcodmunibge & "")
        mSql.Append(", ")
        mSql.Append("bairro=")
        mSql.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("tipologra=")
        mSql.Append("'" & Replace(Replace(mtipologra, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("logradouro=")
        mSql.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("numero=")
        mSql.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("complemento=")
        mSql.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("uf=")
        mSql.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("email=")
        mSql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("telefonefixo=")
        mSql.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("telefonecelular=")
        mSql.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("idconvenio=")
        mSql.Append("" & midconvenio & "")
        mSql.Append(", ")
        mSql.Append("nomecontato=")
        mSql.Append("'" & Replace(Replace(mnomecontato, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("cnpj=")
        mSql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        mSql.Append(", ")
        mSql.Append("senhaweb=")
        mSql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")

        ' midinstituicao is appended as a number; a value of 0 targets a row with id 0.
        mSql.Append(" where idinstituicao=")
        mSql.Append(midinstituicao & ";")

        moDados = New clsDados
        moDados.ExecutarComando(mSql.ToString)

    End Sub


    ''' <summary>
    ''' Changes only senhaweb for the row matching midinstituicao and leaves every other column as
    ''' stored.
    ''' </summary>
    Sub EditarSenha()
        Dim mSql As System.Text.StringBuilder
        Dim moDados As clsDados

        mSql = New System.Text.StringBuilder
        mSql.Append("Update jalnenex.tbinstituicoes ")
        mSql.Append("set ")
        mSql.Append("senhaweb=")
        mSql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")

        mSql.Append(" where idinstituicao=")
        mSql.Append(midinstituicao & ";")

        moDados = New clsDados
        moDados.ExecutarComando(mSql.ToString)
    End Sub


    ''' <summary>
    ''' Removes the row matching midinstituicao. The object's fields are not cleared, so they still
    ''' hold the deleted record afterwards.
    ''' </summary>
    Public Sub Excluir()
        Dim mSql As System.Text.StringBuilder
        Dim moDados As clsDados

        mSql = New System.Text.StringBuilder
        mSql.Append("Delete From jalnenex.tbinstituicoes ")
        mSql.Append(" where idinstituicao=")
        mSql.Append(Me.midinstituicao & ";")

        moDados = New clsDados
        moDados.ExecutarComando(mSql.ToString)

    End Sub

    ''' <summary>
    ''' Joins Campo, Parametro and Valor with spaces after "where", so Valor must already be written
    ''' in SQL form. Pesquisar("cnpj", "=", "'123'", "") yields "... where cnpj = '123'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String,
                              ByVal Parametro As String,
                              ByVal Valor As String,
                              ByVal tipo As String) As DataSet

        Dim mSql As System.Text.StringBuilder
        Dim mCmd As String
        Dim moDados As clsDados
        Dim mDs As DataSet
        mSql = New System.Text.StringBuilder
        mSql.Append("Select * From jalnenex.tbinstituicoes ")
        ' The where keyword is always added, so Campo must not be empty for the statement to be
        ' valid.
        mSql.Append("where " & Campo & " ")
        mSql.Append(Parametro & " ")
        mSql.Append(Valor)

        mCmd = mSql.ToString

        moDados = New clsDados
        mDs = moDados.RetornarDataSet(mSql.ToString)

        Return mDs
    End Function

    ''' <summary>
    ''' Returns the eight columns shown in the grid, sorted by razaosocial. An empty or blank campo
    ''' skips the filter and returns every row.
    ''' </summary>
    Public Function pesquisarGrid(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim mSql As System.Text.StringBuilder
        Dim moDados As clsDados
        Dim mDs As DataSet

        mSql = New System.Text.StringBuilder
        ' vNomeEsquema is placed directly before the table name, so it must be empty or end with a
        ' dot, for example "jalnenex.".
        mSql.Append("select idinstituicao, razaosocial, nomecontato, cnpj, codigonaoperadora, numeroconselho, telefonefixo, telefonecelular from " & vNomeEsquema & "tbinstituicoes ")
        If campo.Trim <> "" Then
            mSql.Append("where " & campo & " ")
            mSql.Append(parametro & " ")
            ' As in Pesquisar, valor is inserted verbatim; a like search passes parametro "like"
            ' and valor "'%abc%'", with its own quotes.
            mSql.Append(valor)
        End If
        mSql.Append(" order by razaosocial")

        moDados = New clsDados
        mDs = moDados.RetornarDataSet(mSql.ToString)

        Return mDs
    End Function

End Class
