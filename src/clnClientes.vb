Imports System.Text
Imports MySql.Data.MySqlClient

Public Class clnClientes
    ''' <summary>
    ''' Key of the loaded row. Editar, EditarSenha and Excluir use it as their only WHERE condition,
    ''' and Gravar leaves it out of the insert.
    ''' </summary>
    Private midcliente As Integer
    Private mnome As String
    Private mcpf As String
    Private mrg As String
    Private mnumcartaonacional As String
    Private mnomeresponsavel As String
    Private mparentesco As String
    Private mdatanascimento As Date
    Private mtelefonefixo As String
    Private mtelefonecelular As String
    Private memail As String
    ''' <summary>
    ''' Coded sex. The search methods map 0, 1 and 2 to labels, and any other value leaves sexostr
    ''' empty.
    ''' </summary>
    Private msexo As Integer
    Private mcep As String
    Private mbairro As String
    Private mcidade As String
    Private mlogradouro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    ''' <summary>
    ''' Municipality code. The search methods turn it into the city name through clnMunicipio, and
    ''' no cidade column is read from or written to tbclientes.
    ''' </summary>
    Private mcodmunibge As Integer
    Private mdatacadastro As Date
    ''' <summary>
    ''' Derived path set only by the search methods. Gravar and Editar do not write it back.
    ''' </summary>
    Private marquivofoto As String
    ''' <summary>
    ''' Both age values are computed by the search methods from datanascimento and today's date, and
    ''' neither is stored by Gravar or Editar.
    ''' </summary>
    Private midadestr As String
    Private midadeint As Integer
    ''' <summary>
    ''' Display label derived from msexo and mvet by the search methods.
    ''' </summary>
    Private msexostr As String
    Private mfumante As Integer
    Private mhipertenso As Integer
    Private mdiabetico As Integer
    Private midconvenio As Integer
    ''' <summary>
    ''' A nonzero value switches the sex labels to their animal form and is the condition used by
    ''' the pSomenteVet filters.
    ''' </summary>
    Private mvet As Integer
    Private midespecie As Integer
    Private midraca As Integer
    Private midadevet As Integer
    ''' <summary>
    ''' Written through FormatoDecimalSql, as is maltura, because the text form of a Decimal follows
    ''' the current culture.
    ''' </summary>
    Private mpeso As Decimal
    Private maltura As Decimal
    Private mrelacaoconvenio As Integer
    Private mmatriculaconvenio As String
    Private msenhaweb As String
    Private mvalidadecartao As Date
    Private mgruposanguineo As String
    Private mfatorrh As String
    Private mnomemae As String
    Private mnomesocial As String
    ''' <summary>
    ''' One-line address assembled by the search methods from the address parts and the looked-up
    ''' city name.
    ''' </summary>
    Private mendereco As String
    ''' <summary>
    ''' Number of rows returned by the last Buscar or BuscarNome query. Callers test it for a value
    ''' above 0 to know whether the properties were refreshed from the table.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idcliente() As Integer
        Get
            Return midcliente
        End Get
        Set(ByVal value As Integer)
            midcliente = value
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

    Public Property cpf() As String
        Get
            Return mcpf
        End Get
        Set(ByVal value As String)
            mcpf = value
        End Set
    End Property

    Public Property rg() As String
        Get
            Return mrg
        End Get
        Set(ByVal value As String)
            mrg = value
        End Set
    End Property

    Public Property numcartaonacional() As String
        Get
            Return mnumcartaonacional
        End Get
        Set(ByVal value As String)
            mnumcartaonacional = value
        End Set
    End Property

    Public Property nomeresponsavel() As String
        Get
            Return mnomeresponsavel
        End Get
        Set(ByVal value As String)
            mnomeresponsavel = value
        End Set
    End Property

    Public Property parentesco() As String
        Get
            Return mparentesco
        End Get
        Set(ByVal value As String)
            mparentesco = value
        End Set
    End Property

    Public Property datanascimento() As Date
        Get
            Return mdatanascimento
        End Get
        Set(ByVal value As Date)
            mdatanascimento = value
        End Set
    End Property

    Public Property telefonefixo() As String
        Get
            Return mtelefonefixo
        End Get
        Set(ByVal value As String)
            mtelefonefixo = value
        End Set
    End Property

    Public Property telefonecelular() As String
        Get
            Return mtelefonecelular
        End Get
        Set(ByVal value As String)
            mtelefonecelular = value
        End Set
    End Property

    Public Property validadecartao() As Date
        Get
            Return mvalidadecartao
        End Get
        Set(ByVal value As Date)
            mvalidadecartao = value
        End Set
    End Property

    Public Property gruposanguineo() As String
        Get
            Return mgruposanguineo
        End Get
        Set(ByVal value As String)
            mgruposanguineo = value
        End Set
    End Property

    Public Property fatorrh() As String
        Get
            Return mfatorrh
        End Get
        Set(ByVal value As String)
            mfatorrh = value
        End Set
    End Property

    Public Property nomemae() As String
        Get
            Return mnomemae
        End Get
        Set(ByVal value As String)
            mnomemae = value
        End Set
    End Property

    Public Property nomesocial() As String
        Get
            Return mnomesocial
        End Get
        Set(ByVal value As String)
            mnomesocial = value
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

    Public Property sexo() As Integer
        Get
            Return msexo
        End Get
        Set(ByVal value As Integer)
            msexo = value
        End Set
    End Property

    Public Property idadeint() As Integer
        Get
            Return midadeint
        End Get
        Set(ByVal value As Integer)
            midadeint = value
        End Set
    End Property

    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property

    Public Property cidade() As String
        Get
            Return mcidade
        End Get
        Set(ByVal value As String)
            mcidade = value
        End Set
    End Property

    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property

    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property

    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property

    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property

    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property

    Public Property datacadastro() As Date
        Get
            Return mdatacadastro
        End Get
        Set(ByVal value As Date)
            mdatacadastro = value
        End Set
    End Property

    Public Property arquivofoto() As String
        Get
            Return marquivofoto
        End Get
        Set(ByVal value As String)
            marquivofoto = value
        End Set
    End Property

    Public Property idadestr() As String
        Get
            Return midadestr
        End Get
        Set(ByVal value As String)
            midadestr = value
        End Set
    End Property

    Public Property sexostr() As String
        Get
            Return msexostr
        End Get
        Set(ByVal value As String)
            msexostr = value
        End Set
    End Property

    Public Property fumante() As Integer
        Get
            Return mfumante
        End Get
        Set(ByVal value As Integer)
            mfumante = value
        End Set
    End Property

    Public Property hipertenso() As Integer
        Get
            Return mhipertenso
        End Get
        Set(ByVal value As Integer)
            mhipertenso = value
        End Set
    End Property

    Public Property diabetico() As Integer
        Get
            Return mdiabetico
        End Get
        Set(ByVal value As Integer)
            mdiabetico = value
        End Set
    End Property

    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property

    Public Property vet() As Integer
        Get
            Return mvet
        End Get
        Set(ByVal value As Integer)
            mvet = value
        End Set
    End Property

    Public Property idespecie() As Integer
        Get
            Return midespecie
        End Get
        Set(ByVal value As Integer)
            midespecie = value
        End Set
    End Property

    Public Property idraca() As Integer
        Get
            Return midraca
        End Get
        Set(ByVal value As Integer)
            midraca = value
        End Set
    End Property

    Public Property idadevet() As Integer
        Get
            Return midadevet
        End Get
        Set(ByVal value As Integer)
            midadevet = value
        End Set
    End Property

    Public Property peso() As Decimal
        Get
            Return mpeso
        End Get
        Set(ByVal value As Decimal)
            mpeso = value
        End Set
    End Property

    Public Property altura() As Decimal
        Get
            Return maltura
        End Get
        Set(ByVal value As Decimal)
            maltura = value
        End Set
    End Property

    Public Property relacaoconvenio() As Integer
        Get
            Return mrelacaoconvenio
        End Get
        Set(ByVal value As Integer)
            mrelacaoconvenio = value
        End Set
    End Property

    Public Property matriculaconvenio() As String
        Get
            Return mmatriculaconvenio
        End Get
        Set(ByVal value As String)
            mmatriculaconvenio = value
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

    Public Property endereco() As String
        Get
            Return mendereco
        End Get
        Set(ByVal value As String)
            mendereco = value
        End Set
    End Property

    ''' <summary>
    ''' Declared without an access modifier, which makes it Public in a VB class.
    ''' </summary>
    Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the single largest idcliente (descending order, limit 1) and returns the value
    ''' RetornarIdNumerico gives back for it. No increment is applied here, so the result is the
    ''' current maximum. A result of 0 becomes 1.
    ''' </summary>
    Function BuscarCod() As Integer
        Dim sql As String
        Dim NovoCod As Integer
        sql = "select idcliente from jalnenex.tbclientes order by idcliente desc limit 1"
        Dim oDados As New clsDados
        NovoCod = oDados.RetornarIdNumerico(sql)
        If NovoCod = 0 Then NovoCod = 1
        Return NovoCod
    End Function

    ''' <summary>
    ''' Copies the first row of tbclientes where Campo equals ValorAProcurar into the properties and
    ''' sets NumRegistros to the row count. Campo goes into the SQL text unchanged, so it must be a
    ''' column name. When no row matches, every property keeps the value it had before the call.
    ''' </summary>
    Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim sql, valor As String
        Dim dr As DataSet
        Dim dados As New clsDados
        Dim t1 As System.Type

        ' ValorAProcurar must not be Nothing, because calling GetType on it raises a
        ' NullReferenceException. Its runtime type decides between a quoted and an unquoted
        ' literal.
        t1 = ValorAProcurar.GetType
        ' Type names are compared as text, so a Char is quoted in the same way as a String.
        If t1.ToString = "System.String" Or t1.ToString = "System.Char" Then
            ' Doubled single quotes are first collapsed to one, then MySqlHelper.EscapeString
            ' escapes the text for a single-quoted literal. A value that was already doubled for
            ' SQL is therefore not escaped twice.
            valor = MySqlHelper.EscapeString(Replace(CStr(ValorAProcurar), "''", "'"))
            sql = "Select * From jalnenex.tbclientes Where " & Campo & "='" & valor & "'"
        Else
            ' Numbers and other non-string values are joined with VB's default string conversion
            ' and no quotes. For example, Campo "idcliente" with 15 gives "Where idcliente=15".
            sql = "Select * From jalnenex.tbclientes Where " & Campo & "=" & ValorAProcurar & ""
        End If

        dr = dados.RetornarDataSet(sql)

        ' The count covers every matching row, even though only row 0 is copied.
        NumRegistros = dr.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A null column leaves its property
            ' holding whatever it had, which may come from an earlier search on the same instance.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idcliente")) Then idcliente = dr.Tables(0).Rows(0).Item("idcliente")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nome")) Then nome = dr.Tables(0).Rows(0).Item("nome")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("cpf")) Then cpf = dr.Tables(0).Rows(0).Item("cpf")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("rg")) Then rg = dr.Tables(0).Rows(0).Item("rg")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("numcartaonacional")) Then numcartaonacional = dr.Tables(0).Rows(0).Item("numcartaonacional")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomeresponsavel")) Then nomeresponsavel = dr.Tables(0).Rows(0).Item("nomeresponsavel")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("parentesco")) Then parentesco = dr.Tables(0).Rows(0).Item("parentesco")
            ' vet is read before sexo because the sex label below depends on it.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("vet")) Then vet = dr.Tables(0).Rows(0).Item("vet")
            ' The age values are reset first, so a row without a birth date shows an empty age and
            ' 0 instead of the previous record's values.
            idadestr = ""
            idadeint = 0

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("datanascimento")) Then
                datanascimento = dr.Tables(0).Rows(0).Item("datanascimento")
                ' Both age values use Date.Today as the reference, so they can change from day to
                ' day for the same stored row.
                idadestr = CalcularIdade(dr.Tables(0).Rows(0).Item("datanascimento"), Date.Today)
                idadeint = CalcularIdadeDias(dr.Tables(0).Rows(0).Item("datanascimento"), Date.Today)
            End If

            sexostr = ""
            ' Traced examples: sexo 1 with vet 0 gives "Feminino", sexo 1 with vet 3 gives
            ' "Fêmea", and sexo 2 gives "Não informado" whatever vet is. Codes outside 0 to 2 keep
            ' the empty string set above.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("sexo")) Then
                sexo = dr.Tables(0).Rows(0).Item("sexo")
                If sexo = 0 Then
                    sexostr = IIf(vet = 0, "Masculino", "Macho")
                ElseIf sexo = 1 Then
                    sexostr = IIf(vet = 0, "Feminino", "Fêmea")
                ElseIf sexo = 2 Then
                    sexostr = "Não informado"
                End If
            End If

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("telefonefixo")) Then telefonefixo = dr.Tables(0).Rows(0).Item("telefonefixo")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("telefonecelular")) Then telefonecelular = dr.Tables(0).Rows(0).Item("telefonecelular")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("email")) Then email = dr.Tables(0).Rows(0).Item("email")
            ' The address parts are cleared before reading, so a null column produces an empty
            ' piece in endereco rather than text left from an earlier record.
            endereco = ""
            cep = ""
            bairro = ""
            logradouro = ""
            numero = ""
            complemento = ""
            uf = ""
            cidade = ""

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("cep")) Then cep = dr.Tables(0).Rows(0).Item("cep")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("bairro")) Then bairro = dr.Tables(0).Rows(0).Item("bairro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("logradouro")) Then logradouro = dr.Tables(0).Rows(0).Item("logradouro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("numero")) Then numero = dr.Tables(0).Rows(0).Item("numero")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("complemento")) Then complemento = dr.Tables(0).Rows(0).Item("complemento")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("uf")) Then uf = dr.Tables(0).Rows(0).Item("uf")
            ' The city name comes from a lookup by codmunibge and is kept only when that lookup
            ' reports exactly one row. Otherwise it stays empty.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("codmunibge")) Then
                codmunibge = dr.Tables(0).Rows(0).Item("codmunibge")
                Dim oMunicipio As New clnMunicipio
                oMunicipio.Buscar("codmunibge", codmunibge)
                If oMunicipio.NumRegistros = 1 Then
                    cidade = oMunicipio.descricao
                Else
                    cidade = ""
                End If
                oMunicipio = Nothing

            End If

            ' Produces the form "L nº N - B - C/U" from logradouro, numero, bairro, trimmed cidade
            ' and uf. Any exception raised while building it is swallowed, and endereco then keeps
            ' the empty string set earlier.
            Try
                endereco = logradouro.Trim & " nº " & numero & " - " & bairro & " - " & cidade.Trim & "/" & uf
            Catch ex As Exception

            End Try

            ' These fields were not reset above, so a null column keeps the previous value.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("datacadastro")) Then datacadastro = dr.Tables(0).Rows(0).Item("datacadastro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("fumante")) Then fumante = dr.Tables(0).Rows(0).Item("fumante")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("hipertenso")) Then hipertenso = dr.Tables(0).Rows(0).Item("hipertenso")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("diabetico")) Then diabetico = dr.Tables(0).Rows(0).Item("diabetico")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idconvenio")) Then idconvenio = dr.Tables(0).Rows(0).Item("idconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idespecie")) Then idespecie = dr.Tables(0).Rows(0).Item("idespecie")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idraca")) Then idraca = dr.Tables(0).Rows(0).Item("idraca")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idadevet")) Then idadevet = dr.Tables(0).Rows(0).Item("idadevet")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("peso")) Then peso = dr.Tables(0).Rows(0).Item("peso")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("altura")) Then altura = dr.Tables(0).Rows(0).Item("altura")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("relacaoconvenio")) Then relacaoconvenio = dr.Tables(0).Rows(0).Item("relacaoconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("matriculaconvenio")) Then matriculaconvenio = dr.Tables(0).Rows(0).Item("matriculaconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("senhaweb")) Then senhaweb = dr.Tables(0).Rows(0).Item("senhaweb")

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("validadecartao")) Then validadecartao = dr.Tables(0).Rows(0).Item("validadecartao")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("gruposanguineo")) Then gruposanguineo = dr.Tables(0).Rows(0).Item("gruposanguineo")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("fatorrh")) Then fatorrh = dr.Tables(0).Rows(0).Item("fatorrh")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomemae")) Then nomemae = dr.Tables(0).Rows(0).Item("nomemae")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomesocial")) Then nomesocial = dr.Tables(0).Rows(0).Item("nomesocial")
            ' arquivofoto depends only on whether the foto column is non-null, and the column's
            ' content is not used. The path joins vPathImagens with the row's id; for example, id
            ' 42 gives vPathImagens & "\imgclie42.jpg".
            arquivofoto = ""
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("foto")) Then arquivofoto = vPathImagens & "\imgclie" & dr.Tables(0).Rows(0).Item("idcliente") & ".jpg"
        End If
    End Sub

    ''' <summary>
    ''' Loads a row in the same way as Buscar, but the row must also have nome equal to pnome. A
    ''' pnome of Nothing is treated as an empty string.
    ''' </summary>
    Sub BuscarNome(pnome As String, Campo As String, ValorAProcurar As Object)
        Dim sql, valor, nomeValor As String
        Dim dr As DataSet
        Dim dados As New clsDados
        Dim t1 As System.Type

        ' As in Buscar, a Nothing ValorAProcurar fails here, and the type name picks quoted or
        ' unquoted form for the second condition.
        t1 = ValorAProcurar.GetType

        ' The name is always quoted and escaped, whatever the type of ValorAProcurar, using the
        ' same collapse-then-escape steps as the string branch.
        nomeValor = MySqlHelper.EscapeString(Replace(If(pnome, ""), "''", "'"))

        If t1.ToString = "System.String" Or t1.ToString = "System.Char" Then
            valor = MySqlHelper.EscapeString(Replace(CStr(ValorAProcurar), "''", "'"))
            sql = "Select * From jalnenex.tbclientes Where nome = '" & nomeValor & "' and  " & Campo & "='" & valor & "'"
        Else
            sql = "Select * From jalnenex.tbclientes Where nome = '" & nomeValor & "' and " & Campo & "=" & ValorAProcurar & ""
        End If

        dr = dados.RetornarDataSet(sql)

        ' NumRegistros counts every row matching both conditions, but only row 0 is copied.
        NumRegistros = dr.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idcliente")) Then idcliente = dr.Tables(0).Rows(0).Item("idcliente")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nome")) Then nome = dr.Tables(0).Rows(0).Item("nome")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("cpf")) Then cpf = dr.Tables(0).Rows(0).Item("cpf")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("rg")) Then rg = dr.Tables(0).Rows(0).Item("rg")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("numcartaonacional")) Then numcartaonacional = dr.Tables(0).Rows(0).Item("numcartaonacional")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomeresponsavel")) Then nomeresponsavel = dr.Tables(0).Rows(0).Item("nomeresponsavel")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("parentesco")) Then parentesco = dr.Tables(0).Rows(0).Item("parentesco")
            ' vet must be loaded before the sex label is chosen below.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("vet")) Then vet = dr.Tables(0).Rows(0).Item("vet")
            ' Resetting the age values keeps a row with a null birth date from showing a previous
            ' record's age.
            idadestr = ""
            idadeint = 0

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("datanascimento")) Then
                datanascimento = dr.Tables(0).Rows(0).Item("datanascimento")
                idadestr = CalcularIdade(dr.Tables(0).Rows(0).Item("datanascimento"), Date.Today)
                idadeint = CalcularIdadeDias(dr.Tables(0).Rows(0).Item("datanascimento"), Date.Today)
            End If

            sexostr = ""
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("sexo")) Then
                sexo = dr.Tables(0).Rows(0).Item("sexo")
                If sexo = 0 Then
                    sexostr = IIf(vet = 0, "Masculino", "Macho")
                ElseIf sexo = 1 Then
                    sexostr = IIf(vet = 0, "Feminino", "Fêmea")
                ElseIf sexo = 2 Then
                    sexostr = "Não informado"
                End If
            End If
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("telefonefixo")) Then telefonefixo = dr.Tables(0).Rows(0).Item("telefonefixo")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("telefonecelular")) Then telefonecelular = dr.Tables(0).Rows(0).Item("telefonecelular")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("email")) Then email = dr.Tables(0).Rows(0).Item("email")
            ' Cleared first, as in Buscar, so null address columns yield empty parts.
            endereco = ""
            cep = ""
            bairro = ""
            logradouro = ""
            numero = ""
            complemento = ""
            uf = ""
            cidade = ""

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("cep")) Then cep = dr.Tables(0).Rows(0).Item("cep")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("bairro")) Then bairro = dr.Tables(0).Rows(0).Item("bairro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("logradouro")) Then logradouro = dr.Tables(0).Rows(0).Item("logradouro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("numero")) Then numero = dr.Tables(0).Rows(0).Item("numero")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("complemento")) Then complemento = dr.Tables(0).Rows(0).Item("complemento")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("uf")) Then uf = dr.Tables(0).Rows(0).Item("uf")

            ' City lookup by codmunibge, kept only when exactly one municipality row is found.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("codmunibge")) Then
                codmunibge = dr.Tables(0).Rows(0).Item("codmunibge")
                Dim oMunicipio As New clnMunicipio
                oMunicipio.Buscar("codmunibge", codmunibge)
                If oMunicipio.NumRegistros = 1 Then
                    cidade = oMunicipio.descricao
                Else
                    cidade = ""
                End If
                oMunicipio = Nothing
            End If

            ' Unlike Buscar, this line has no Try, so an exception here reaches the caller. cidade
            ' is also not trimmed here.
            endereco = logradouro.Trim & " nº " & numero & " - " & bairro & " - " & cidade & "/" & uf
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("datacadastro")) Then datacadastro = dr.Tables(0).Rows(0).Item("datacadastro")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("fumante")) Then fumante = dr.Tables(0).Rows(0).Item("fumante")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("hipertenso")) Then hipertenso = dr.Tables(0).Rows(0).Item("hipertenso")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("diabetico")) Then diabetico = dr.Tables(0).Rows(0).Item("diabetico")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idconvenio")) Then idconvenio = dr.Tables(0).Rows(0).Item("idconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idespecie")) Then idespecie = dr.Tables(0).Rows(0).Item("idespecie")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idraca")) Then idraca = dr.Tables(0).Rows(0).Item("idraca")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("idadevet")) Then idadevet = dr.Tables(0).Rows(0).Item("idadevet")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("peso")) Then peso = dr.Tables(0).Rows(0).Item("peso")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("altura")) Then altura = dr.Tables(0).Rows(0).Item("altura")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("relacaoconvenio")) Then relacaoconvenio = dr.Tables(0).Rows(0).Item("relacaoconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("matriculaconvenio")) Then matriculaconvenio = dr.Tables(0).Rows(0).Item("matriculaconvenio")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("senhaweb")) Then senhaweb = dr.Tables(0).Rows(0).Item("senhaweb")

            If Not IsDBNull(dr.Tables(0).Rows(0).Item("validadecartao")) Then validadecartao = dr.Tables(0).Rows(0).Item("validadecartao")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("gruposanguineo")) Then gruposanguineo = dr.Tables(0).Rows(0).Item("gruposanguineo")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("fatorrh")) Then fatorrh = dr.Tables(0).Rows(0).Item("fatorrh")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomemae")) Then nomemae = dr.Tables(0).Rows(0).Item("nomemae")
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("nomesocial")) Then nomesocial = dr.Tables(0).Rows(0).Item("nomesocial")
            arquivofoto = ""
            ' Same photo path rule as Buscar: it depends on foto being non-null and is built from
            ' vPathImagens and idcliente.
            If Not IsDBNull(dr.Tables(0).Rows(0).Item("foto")) Then arquivofoto = vPathImagens & "\imgclie" & dr.Tables(0).Rows(0).Item("idcliente") & ".jpg"
        End If
    End Sub


    ''' <summary>
    ''' Inserts the current property values as a new tbclientes row in a single statement.
    ''' midcliente is not among the columns, so the stored id is left to the table.
    ''' </summary>
    Sub Gravar()
        Dim sql As New StringBuilder
        sql.Append("insert into jalnenex.tbclientes ")
        sql.Append(" (")
        ' Column names here and values after VALUES are paired by position. Adding or moving a
        ' column means changing both lists at the same place.
        sql.Append("nome")
        sql.Append(", ")
        sql.Append("cpf")
        sql.Append(", ")
        sql.Append("rg")
        sql.Append(", ")
        sql.Append("numcartaonacional")
        sql.Append(", ")
        sql.Append("nomeresponsavel")
        sql.Append(", ")
        sql.Append("parentesco")
        sql.Append(", ")
        sql.Append("datanascimento")
        sql.Append(", ")
        sql.Append("telefonefixo")
        sql.Append(", ")
        sql.Append("telefonecelular")
        sql.Append(", ")
        sql.Append("email")
        sql.Append(", ")
        sql.Append("sexo")
        sql.Append(", ")
        sql.Append("cep")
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
        sql.Append("codmunibge")
        sql.Append(", ")
        sql.Append("datacadastro")
        sql.Append(", ")
        sql.Append("fumante")
        sql.Append(", ")
        sql.Append("hipertenso")
        sql.Append(", ")
        sql.Append("diabetico")
        sql.Append(", ")
        sql.Append("idconvenio")
        sql.Append(", ")
        sql.Append("vet")
        sql.Append(", ")
        sql.Append("idespecie")
        sql.Append(", ")
        sql.Append("idraca")
        sql.Append(", ")
        sql.Append("idadevet")
        sql.Append(", ")
        sql.Append("peso")
        sql.Append(", ")
        sql.Append("altura")
        sql.Append(", ")
        sql.Append("relacaoconvenio")
        sql.Append(", ")
        sql.Append("matriculaconvenio")
        sql.Append(", ")
        sql.Append("senhaweb")
        sql.Append(", ")
        sql.Append("validadecartao")
        sql.Append(", ")
        sql.Append("gruposanguineo")
        sql.Append(", ")
        sql.Append("fatorrh")
        sql.Append(", ")
        sql.Append("nomemae")
        sql.Append(", ")
        sql.Append("nomesocial")
        sql.Append(") ")
        sql.Append(" VALUES (")
        ' Encoding used for every text column: backslashes are doubled and single quotes are
        ' deleted, not escaped, and the result is wrapped in quotes. For example, a'b\c becomes
        ' 'ab\\c'.
        sql.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mcpf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mrg, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mnumcartaonacional, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mnomeresponsavel, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mparentesco, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        ' The result of FormatoDataSql is appended with no quotes around it, so whatever it
        ' returns goes into the statement exactly as text.
        sql.Append("" & "" & FormatoDataSql(mdatanascimento) & "")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        ' Integer fields are appended through VB's default conversion as unquoted numbers.
        sql.Append("" & "" & msexo & "")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("" & "" & mcodmunibge & "")
        sql.Append(", ")
        sql.Append("" & "" & FormatoDataSql(mdatacadastro) & "")
        sql.Append(", ")
        sql.Append("" & "" & mfumante & "")
        sql.Append(", ")
        sql.Append("" & "" & mhipertenso & "")
        sql.Append(", ")
        sql.Append("" & "" & mdiabetico & "")
        sql.Append(", ")
        sql.Append("" & "" & midconvenio & "")
        sql.Append(", ")
        sql.Append("" & "" & mvet & "")
        sql.Append(", ")
        sql.Append("" & "" & midespecie & "")
        sql.Append(", ")
        sql.Append("" & "" & midraca & "")
        sql.Append(", ")
        sql.Append("" & "" & midadevet & "")
        sql.Append(", ")
        ' Decimal.ToString follows the current culture, so 72.5 can come out as "72,5". That text
        ' goes through FormatoDecimalSql before it is appended unquoted.
        Dim ds As String = mpeso.ToString
        ds = FormatoDecimalSql(ds)
        sql.Append("" & "" & ds & "")
        sql.Append(", ")
        Dim da As String = maltura.ToString
        da = FormatoDecimalSql(da)
        sql.Append("" & "" & da & "")
        sql.Append(", ")
        sql.Append("" & "" & mrelacaoconvenio & "")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mmatriculaconvenio, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("" & "" & FormatoDataSql(mvalidadecartao) & "")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mgruposanguineo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mfatorrh, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mnomemae, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mnomesocial, "\", "\\"), "'", "") & "'")
        ' Closes the VALUES list. The column count and value count must stay equal.
        sql.Append(");")

        Dim oDados As New clsDados
        ' The statement is passed to ExecutarComando as text. This method returns nothing about
        ' the new id or the rows affected.
        oDados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every stored column of the row whose idcliente equals midcliente, using the same
    ''' encoding as Gravar. Properties never loaded or set are written as well, with defaults such
    ''' as 0 for integers, so the row is normally loaded with Buscar first.
    ''' </summary>
    Sub Editar()
        Dim sql As New StringBuilder
        sql.Append("Update jalnenex.tbclientes ")
        sql.Append("set ")
        sql.Append("nome=")
        sql.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("cpf=")
        sql.Append("'" & Replace(Replace(mcpf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("rg=")
        sql.Append("'" & Replace(Replace(mrg, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("numcartaonacional=")
        sql.Append("'" & Replace(Replace(mnumcartaonacional, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("nomeresponsavel=")
        sql.Append("'" & Replace(Replace(mnomeresponsavel, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("parentesco=")
        sql.Append("'" & Replace(Replace(mparentesco, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("datanascimento=")
        ' Dates are appended unquoted, as in Gravar, so the text FormatoDataSql returns is placed
        ' directly after the equals sign.
        sql.Append(FormatoDataSql(mdatanascimento))
        sql.Append(", ")
        sql.Append("telefonefixo=")
        sql.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("telefonecelular=")
        sql.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("email=")
        sql.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("sexo=")
        sql.Append("" & "" & msexo & "")
        sql.Append(", ")
        sql.Append("cep=")
        sql.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("bairro=")
        sql.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("logradouro=")
        sql.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("numero=")
        sql.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("complemento=")
        sql.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("uf=")
        sql.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("codmunibge=")
        sql.Append("" & "" & mcodmunibge & "")
        sql.Append(", ")
        sql.Append("datacadastro=")
        sql.Append(FormatoDataSql(mdatacadastro))
        sql.Append(", ")
        sql.Append("fumante=")
        sql.Append("" & "" & mfumante & "")
        sql.Append(", ")
        sql.Append("hipertenso=")
        sql.Append("" & "" & mhipertenso & "")
        sql.Append(", ")
        sql.Append("diabetico=")
        sql.Append("" & "" & mdiabetico & "")
        sql.Append(", ")
        sql.Append("idconvenio=")
        sql.Append("" & "" & midconvenio & "")
        sql.Append(", ")
        sql.Append("vet=")
        sql.Append("" & "" & mvet & "")
        sql.Append(", ")
        sql.Append("idespecie=")
        sql.Append("" & "" & midespecie & "")
        sql.Append(", ")
        sql.Append("idraca=")
        sql.Append("" & "" & midraca & "")
        sql.Append(", ")
        sql.Append("idadevet=")
        sql.Append("" & midadevet & "")
        sql.Append(", ")
        ' Weight and height follow the same culture-dependent text path as in Gravar before being
        ' appended unquoted.
        Dim ds As String = mpeso.ToString
        ds = FormatoDecimalSql(ds)
        sql.Append("peso=")
        sql.Append("" & ds & "")
        sql.Append(", ")
        Dim da As String = maltura.ToString
        da = FormatoDecimalSql(da)
        sql.Append("altura=")
        sql.Append("" & da & "")
        sql.Append(", ")
        sql.Append("relacaoconvenio=")
        sql.Append("" & "" & mrelacaoconvenio & "")
        sql.Append(", ")
        sql.Append("matriculaconvenio=")
        sql.Append("'" & Replace(Replace(mmatriculaconvenio, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("senhaweb=")
        sql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("validadecartao=")
        sql.Append(FormatoDataSql(mvalidadecartao))
        sql.Append(", ")
        sql.Append("gruposanguineo=")
        sql.Append("'" & Replace(Replace(mgruposanguineo, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("fatorrh=")
        sql.Append("'" & Replace(Replace(mfatorrh, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("nomemae=")
        sql.Append("'" & Replace(Replace(mnomemae, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("nomesocial=")
        sql.Append("'" & Replace(Replace(mnomesocial, "\", "\\"), "'", "") & "'")
        ' The WHERE clause uses only midcliente. If it still holds the Integer default of 0, the
        ' statement targets idcliente 0.
        sql.Append(" where idcliente=")
        sql.Append(midcliente & ";")

        Dim oDados As New clsDados
        oDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Changes only senhaweb for the row keyed by midcliente and leaves every other column as
    ''' stored. Both senhaweb and idcliente must be set before the call.
    ''' </summary>
    Sub EditarSenha()
        Dim sql As New StringBuilder
        sql.Append("Update jalnenex.tbclientes ")
        sql.Append("set ")
        sql.Append("senhaweb=")
        sql.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        sql.Append(" where idcliente=")
        sql.Append(midcliente & ";")

        Dim oDados As New clsDados
        oDados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the client's rows in tbpedidos first and then the client row, both keyed by
    ''' midcliente. This order means no tbpedidos row is left pointing at the removed idcliente. The
    ''' two statements go to ExecutarComando as separate calls.
    ''' </summary>
    Sub Excluir()
        Dim sql As New StringBuilder
        Dim oDados As New clsDados
        sql.Append("Delete From jalnenex.tbpedidos ")
        sql.Append(" where idcliente=")
        sql.Append(midcliente & ";")
        oDados.ExecutarComando(sql.ToString)
        ' Clearing the builder stops the second statement from being appended to the first.
        sql.Clear()

        sql.Append("Delete From jalnenex.tbclientes ")
        sql.Append(" where idcliente=")
        sql.Append(midcliente & ";")
        oDados.ExecutarComando(sql.ToString)
    End Sub

    ''' <summary>
    ''' Returns all tbclientes columns for rows matching "where Campo Parametro Valor", joined with
    ''' single spaces. Nothing here is quoted or escaped, so Valor must already be SQL text. For
    ''' example, "nome", "like", "'A%'" gives "where nome like 'A%'".
    ''' </summary>
    Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim sql As New StringBuilder
        sql.Append("Select * From jalnenex.tbclientes ")
        sql.Append("where " & Campo & " ")
        sql.Append(Parametro & " ")
        sql.Append(Valor)
        Dim xsql As String = sql.ToString()

        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Uses the same condition format as Pesquisar, but rows come from an inner join with
    ''' tbetiquetastmp. Only clients with at least one row there are returned, once for each
    ''' matching tbetiquetastmp row. Campo is prefixed with "a.", so it must be a tbclientes column.
    ''' </summary>
    Function PesquisarEtique(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim sql As New StringBuilder

        sql.Append("Select a.*, b.* From jalnenex.tbclientes a inner join jalnenex.tbetiquetastmp b on a.idcliente = b.idcliente ")
        sql.Append("where a." & Campo & " ")
        sql.Append(Parametro & " ")
        sql.Append(Valor)

        Dim xsql As String = sql.ToString()

        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the columns a list grid shows, ordered by nome. vNomeEsquema is placed directly
    ''' before tbclientes, so it must be empty or end with the dot between schema and table. A blank
    ''' campo drops the WHERE clause and returns every client, while a Nothing campo raises an
    ''' exception on Trim.
    ''' </summary>
    Function pesquisarGrid(campo As String, parametro As String, valor As String, tipo As String) As DataSet
        Dim sql As New StringBuilder
        sql.Append("select idcliente, Nome, CPF, telefonefixo, telefonecelular, nomeresponsavel from " & vNomeEsquema & "tbclientes ")
        If campo.Trim <> "" Then
            sql.Append("where " & campo & " ")
            sql.Append(parametro & " ")
            sql.Append(valor)
        End If
        ' ORDER BY comes after the optional WHERE, so it must stay the last clause here.
        sql.Append(" order by nome")
        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Like pesquisarGrid but also returns datanascimento. Results are capped at pLinhas rows by
    ''' LIMIT and, if pSomenteVet is set, restricted to rows with vet &lt;&gt; 0.
    ''' </summary>
    Function pesquisarGridLinhas(campo As String, parametro As String, valor As String, tipo As String, pLinhas As Integer, Optional pSomenteVet As Boolean = False) As DataSet
        Dim sql As New StringBuilder
        sql.Append("select idcliente, Nome, datanascimento, CPF, telefonefixo, telefonecelular, nomeresponsavel from " & vNomeEsquema & "tbclientes ")
        If campo.Trim <> "" Then
            sql.Append("where " & campo & " ")
            sql.Append(parametro & " ")
            sql.Append(valor)
            ' The vet filter joins with "and" when a condition exists and opens its own "where"
            ' otherwise. For example, a blank campo with pSomenteVet and 50 lines gives "...
            ' tbclientes  where vet <> 0  order by nome limit 50".
            If pSomenteVet Then sql.Append(" and vet <> 0 ")
        Else
            If pSomenteVet Then sql.Append(" where vet <> 0 ")
        End If
        sql.Append(" order by nome")
        sql.Append(" limit " & pLinhas & " ")

        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Returns one page of clients ordered by nome, using MySQL's "limit offset, count" form. The
    ''' filter rules match pesquisarGridLinhas.
    ''' </summary>
    Function pesquisarGridPg(campo As String, parametro As String, valor As String, tipo As String, pRegistrosPorPagina As Integer, pPagina As Integer, Optional pSomenteVet As Boolean = False) As DataSet
        Dim sql As New StringBuilder
        Dim pinicio As Integer = 0
        Dim pPaginaCalc As Integer = 0
        If pPagina = 1 Then pPaginaCalc = 0
        ' The offset is (pPagina - 1) * pRegistrosPorPagina, so pages are numbered from 1. For
        ' example, page 3 with 20 per page gives "limit 40, 20".
        pPaginaCalc = pPagina - 1
        pinicio = (pPaginaCalc * pRegistrosPorPagina)

        sql.Append("select idcliente, Nome, datanascimento, nomeresponsavel, CPF, telefonefixo, telefonecelular, matriculaconvenio from " & vNomeEsquema & "tbclientes ")
        If campo.Trim <> "" Then
            sql.Append("where " & campo & " ")
            sql.Append(parametro & " ")
            sql.Append(valor)
            If pSomenteVet Then sql.Append(" and vet <> 0 ")
        Else
            If pSomenteVet Then sql.Append(" where vet <> 0 ")
        End If
        sql.Append(" order by nome")
        ' A page number of 0 or below gives a negative offset, which is clamped to 0 here so the
        ' first page is returned.
        If pinicio < 0 Then pinicio = 0
        sql.Append(" limit  " & pinicio & ", " & pRegistrosPorPagina & "; ")

        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)

        Return ds
    End Function

    ''' <summary>
    ''' Counts the rows that pesquisarGridPg pages through. WHERE and the vet filter are built the
    ''' same way but without ORDER BY or LIMIT, so the count covers all pages. The two filter blocks
    ''' must be kept in step when either changes.
    ''' </summary>
    Function pesquisarGridPgNumRegistros(campo As String, parametro As String, valor As String, tipo As String, pRegistrosPorPagina As Integer, pPagina As Integer, Optional pSomenteVet As Boolean = False) As Integer
        Dim sql As New StringBuilder
        Dim qtdregistros As Integer = 0

        sql.Append("select count(idcliente) as qtdregistros from " & vNomeEsquema & "tbclientes ")

        If campo.Trim <> "" Then
            sql.Append("where " & campo & " ")
            sql.Append(parametro & " ")
            sql.Append(valor)
            If pSomenteVet Then sql.Append(" and vet <> 0 ")
        Else
            If pSomenteVet Then sql.Append(" where vet <> 0 ")
        End If

        Dim dados As New clsDados
        Dim ds As DataSet = dados.RetornarDataSet(sql.ToString)

        'Esta consulta retorna uma linha com 1 coluna contendo o qdade de registros
        If ds.Tables(0).Rows.Count > 0 Then
            ' The single counted value is converted to Integer on assignment. If the DataSet has
            ' no row, the method returns 0.
            qtdregistros = ds.Tables(0).Rows(0).Item(0)
        End If
        Return qtdregistros
    End Function

    ''' <summary>
    ''' Removes rows of tbetiquetastmp whose idetiquetatmp and idcliente are both positive, which
    ''' clears what PesquisarEtique would join to. result is never changed, so the return is True
    ''' whenever ExecutarComando returns without throwing.
    ''' </summary>
    Function apagatiquetastemp() As Boolean
        Dim result As Boolean = True
        Dim odados As New clsDados
        odados.ExecutarComando("delete from jalnenex.tbetiquetastmp where idetiquetatmp > 0 and idcliente > 0;")
        odados = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Adds one tbetiquetastmp row with idpedidoexame, idpedido, idcliente and qtd. PesquisarEtique
    ''' joins on that idcliente. All four arguments are Integers appended as unquoted numbers, and
    ''' the method returns True unless ExecutarComando throws.
    ''' </summary>
    Function geraetiquetastemp(pidpedidoexame As Integer, pidpedido As Integer, pidcliente As Integer, pQtd As Integer) As Boolean
        Dim result As Boolean = True
        Dim sql As New StringBuilder
        Dim oDados As New clsDados
        sql.Append("insert into jalnenex.tbetiquetastmp (idpedidoexame, idpedido, idcliente, qtd) values (" & pidpedidoexame & ", " & pidpedido & ", " & pidcliente & ", " & pQtd & "); ")
        oDados.ExecutarComando(sql.ToString)
        Return result
    End Function

End Class
