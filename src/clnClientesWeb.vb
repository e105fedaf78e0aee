''' <summary>
''' Holds one client row of the tbclientes table, in the schema named by
''' modJalnenex.vNomeEsquemaWeb, as properties over private backing fields, and moves it to and from
''' the database through clsDados. Buscar fills the properties from the first row that matches one
''' column, and also derives an age text, an age value from CalcularIdadeDias, a sex label and a
''' one-line address that are not table columns. Gravar inserts, Editar updates and Excluir deletes
''' by reading the backing fields directly, so whatever was last assigned is what gets written. The
''' search functions return DataSets without touching the instance. Each SQL statement is built by
''' string concatenation, and each call creates its own clsDados.
''' </summary>
Public Class clnClientesWeb

    ''' <summary>
    ''' Key of the loaded client. Gravar writes it as the first inserted value, and Editar and
    ''' Excluir use it as their only where condition, so it must hold the intended id before they
    ''' run (for example after Buscar, or after assigning a value taken from BuscarCod).
    ''' </summary>
    Private midcliente As Integer
    ''' <summary>
    ''' idcliente (Compo chave da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property idcliente() As Integer
        Get
            idcliente = midcliente
        End Get

        Set(ByVal value As Integer)
            midcliente = value
        End Set
    End Property


    Private mnome As String
    ''' <summary>
    ''' nome (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property nome() As String
        Get
            nome = mnome
        End Get

        Set(ByVal value As String)
            mnome = value
        End Set
    End Property


    Private mcpf As String
    ''' <summary>
    ''' cpf (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property cpf() As String
        Get
            cpf = mcpf
        End Get

        Set(ByVal value As String)
            mcpf = value
        End Set
    End Property


    Private mrg As String
    ''' <summary>
    ''' rg (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property rg() As String
        Get
            rg = mrg
        End Get

        Set(ByVal value As String)
            mrg = value
        End Set
    End Property


    Private mnumcartaonacional As String
    ''' <summary>
    ''' numcartaonacional (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property numcartaonacional() As String
        Get
            numcartaonacional = mnumcartaonacional
        End Get

        Set(ByVal value As String)
            mnumcartaonacional = value
        End Set
    End Property


    Private mnomeresponsavel As String
    ''' <summary>
    ''' nomeresponsavel (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property nomeresponsavel() As String
        Get
            nomeresponsavel = mnomeresponsavel
        End Get

        Set(ByVal value As String)
            mnomeresponsavel = value
        End Set
    End Property


    Private mparentesco As String
    ''' <summary>
    ''' parentesco (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property parentesco() As String
        Get
            parentesco = mparentesco
        End Get

        Set(ByVal value As String)
            mparentesco = value
        End Set
    End Property


    ''' <summary>
    ''' Date fields start as Date.MinValue until assigned. Buscar leaves them unchanged when the
    ''' column is null. Gravar and Editar pass the stored value to modJalnenex.FormatoDataSql
    ''' whatever it is, so an unset date is written in whatever form that helper gives
    ''' Date.MinValue.
    ''' </summary>
    Private mdatanascimento As Date
    ''' <summary>
    ''' datanascimento (Campo da tabela .: tbclientes) --> "Date"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Date</returns>
    ''' <remarks></remarks>
    Public Property datanascimento() As Date
        Get
            datanascimento = mdatanascimento
        End Get

        Set(ByVal value As Date)
            mdatanascimento = value
        End Set
    End Property


    Private mtelefonefixo As String
    ''' <summary>
    ''' telefonefixo (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property telefonefixo() As String
        Get
            telefonefixo = mtelefonefixo
        End Get

        Set(ByVal value As String)
            mtelefonefixo = value
        End Set
    End Property


    Private mtelefonecelular As String
    ''' <summary>
    ''' telefonecelular (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property telefonecelular() As String
        Get
            telefonecelular = mtelefonecelular
        End Get

        Set(ByVal value As String)
            mtelefonecelular = value
        End Set
    End Property


    Private mvalidadecartao As Date
    ''' <summary>
    ''' validadecartao (Campo da tabela .: tbclientes) --> "Date"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Date</returns>
    ''' <remarks></remarks>
    Public Property validadecartao() As Date
        Get
            validadecartao = mvalidadecartao
        End Get

        Set(ByVal value As Date)
            mvalidadecartao = value
        End Set
    End Property


    Private mgruposanguineo As String
    ''' <summary>
    ''' gruposanguineo (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property gruposanguineo() As String
        Get
            gruposanguineo = mgruposanguineo
        End Get

        Set(ByVal value As String)
            mgruposanguineo = value
        End Set
    End Property


    Private mfatorrh As String
    ''' <summary>
    ''' fatorrh (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property fatorrh() As String
        Get
            fatorrh = mfatorrh
        End Get

        Set(ByVal value As String)
            mfatorrh = value
        End Set
    End Property


    Private memail As String
    ''' <summary>
    ''' email (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property email() As String
        Get
            email = memail
        End Get

        Set(ByVal value As String)
            memail = value
        End Set
    End Property


    ''' <summary>
    ''' Integer code that Buscar turns into the sexostr label: 0, 1 and 2 are recognised. Gravar and
    ''' Editar write the number unquoted.
    ''' </summary>
    Private msexo As Integer
    ''' <summary>
    ''' sexo (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property sexo() As Integer
        Get
            sexo = msexo
        End Get

        Set(ByVal value As Integer)
            msexo = value
        End Set
    End Property

    ''' <summary>
    ''' Not a tbclientes column: Buscar sets it from modJalnenex.CalcularIdadeDias(datanascimento,
    ''' today), and resets it to 0 first when the birth date is null. Gravar and Editar never write
    ''' it.
    ''' </summary>
    Private midadeint As Integer

    Public Property idadeint() As Integer
        Get
            idadeint = midadeint
        End Get

        Set(ByVal value As Integer)
            midadeint = value
        End Set
    End Property


    Private mcep As String
    ''' <summary>
    ''' cep (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property cep() As String
        Get
            cep = mcep
        End Get

        Set(ByVal value As String)
            mcep = value
        End Set
    End Property


    Private mbairro As String
    ''' <summary>
    ''' bairro (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property bairro() As String
        Get
            bairro = mbairro
        End Get

        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property


    Private mcidade As String
    ''' <summary>
    ''' cidade (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property cidade() As String
        Get
            cidade = mcidade
        End Get

        Set(ByVal value As String)
            mcidade = value
        End Set
    End Property


    Private mlogradouro As String
    ''' <summary>
    ''' logradouro (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property logradouro() As String
        Get
            logradouro = mlogradouro
        End Get

        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property


    Private mnumero As String
    ''' <summary>
    ''' numero (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property numero() As String
        Get
            numero = mnumero
        End Get

        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property


    Private mcomplemento As String
    ''' <summary>
    ''' complemento (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property complemento() As String
        Get
            complemento = mcomplemento
        End Get

        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property


    Private muf As String
    ''' <summary>
    ''' uf (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property uf() As String
        Get
            uf = muf
        End Get

        Set(ByVal value As String)
            muf = value
        End Set
    End Property


    Private mcodmunibge As Integer
    ''' <summary>
    ''' codmunibge (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property codmunibge() As Integer
        Get
            codmunibge = mcodmunibge
        End Get

        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property


    Private mdatacadastro As Date
    ''' <summary>
    ''' datacadastro (Campo da tabela .: tbclientes) --> "Date"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Date</returns>
    ''' <remarks></remarks>
    Public Property datacadastro() As Date
        Get
            datacadastro = mdatacadastro
        End Get

        Set(ByVal value As Date)
            mdatacadastro = value
        End Set
    End Property


    Private marquivofoto As String
    ''' <summary>
    ''' arquivofoto (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property arquivofoto() As String
        Get
            arquivofoto = marquivofoto
        End Get

        Set(ByVal value As String)
            marquivofoto = value
        End Set
    End Property


    ''' <summary>
    ''' Display text from modJalnenex.CalcularIdade, filled only by Buscar. It is reset to "" so
    ''' that a client with a null birth date does not keep the previous client's age.
    ''' </summary>
    Private midadestr As String
    Public Property idadestr() As String
        Get
            idadestr = midadestr
        End Get

        Set(ByVal value As String)
            midadestr = value
        End Set
    End Property

    ''' <summary>
    ''' Label derived in Buscar from sexo. It stays "" when sexo is null or outside 0..2, and it is
    ''' never saved.
    ''' </summary>
    Private msexostr As String
    Public Property sexostr() As String
        Get
            sexostr = msexostr
        End Get

        Set(ByVal value As String)
            msexostr = value
        End Set
    End Property


    Private mfumante As Integer
    ''' <summary>
    ''' fumante (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property fumante() As Integer
        Get
            fumante = mfumante
        End Get

        Set(ByVal value As Integer)
            mfumante = value
        End Set
    End Property


    Private mhipertenso As Integer
    ''' <summary>
    ''' hipertenso (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property hipertenso() As Integer
        Get
            hipertenso = mhipertenso
        End Get

        Set(ByVal value As Integer)
            mhipertenso = value
        End Set
    End Property


    Private mdiabetico As Integer
    ''' <summary>
    ''' diabetico (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property diabetico() As Integer
        Get
            diabetico = mdiabetico
        End Get

        Set(ByVal value As Integer)
            mdiabetico = value
        End Set
    End Property


    Private midconvenio As Integer
    ''' <summary>
    ''' idconvenio (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property idconvenio() As Integer
        Get
            idconvenio = midconvenio
        End Get

        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property


    ''' <summary>
    ''' Gravar and Editar convert this with ToString, which follows the current culture, and then
    ''' pass the text through modJalnenex.FormatoDecimalSql before it goes unquoted into the SQL.
    ''' altura goes through the same path.
    ''' </summary>
    Private mpeso As Decimal
    ''' <summary>
    ''' peso (Campo da tabela .: tbclientes) --> "Decimal"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Decimal</returns>
    ''' <remarks></remarks>
    Public Property peso() As Decimal
        Get
            peso = mpeso
        End Get

        Set(ByVal value As Decimal)
            mpeso = value
        End Set
    End Property


    Private maltura As Decimal
    ''' <summary>
    ''' altura (Campo da tabela .: tbclientes) --> "Decimal"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Decimal</returns>
    ''' <remarks></remarks>
    Public Property altura() As Decimal
        Get
            altura = maltura
        End Get

        Set(ByVal value As Decimal)
            maltura = value
        End Set
    End Property


    Private mrelacaoconvenio As Integer
    ''' <summary>
    ''' relacaoconvenio (Campo da tabela .: tbclientes) --> "Int"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>Int</returns>
    ''' <remarks></remarks>
    Public Property relacaoconvenio() As Integer
        Get
            relacaoconvenio = mrelacaoconvenio
        End Get

        Set(ByVal value As Integer)
            mrelacaoconvenio = value
        End Set
    End Property


    Private mmatriculaconvenio As String
    ''' <summary>
    ''' matriculaconvenio (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property matriculaconvenio() As String
        Get
            matriculaconvenio = mmatriculaconvenio
        End Get

        Set(ByVal value As String)
            mmatriculaconvenio = value
        End Set
    End Property


    Private msenhaweb As String
    ''' <summary>
    ''' senhaweb (Campo da tabela .: tbclientes) --> "VarChar"
    ''' </summary>
    ''' <value>Valor pode ser atribuido e retornado</value>
    ''' <returns>VarChar</returns>
    ''' <remarks></remarks>
    Public Property senhaweb() As String
        Get
            senhaweb = msenhaweb
        End Get

        Set(ByVal value As String)
            msenhaweb = value
        End Set
    End Property

    ''' <summary>
    ''' Composed address text, built only by Buscar from logradouro, numero, bairro, cidade and uf.
    ''' It is not a column, so changing it has no effect on Gravar or Editar.
    ''' </summary>
    Private mendereco As String
    Public Property endereco() As String
        Get
            endereco = mendereco
        End Get

        Set(ByVal value As String)
            mendereco = value
        End Set
    End Property


    Private mNumRegistros As Double
    ''' <summary>
    ''' Numero de registros retornados do comando SELECT seja de qualquer tabela seja a primaria esta classe ou associativa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>OBS.:
    ''' Esta variavel sera informada apenas a partir do comando Buscar desta classe primaria.
    ''' Para obtencao da contagem de registros do comando Pesquisar usar a funcao RecordCount
    ''' </remarks>
    Public Property NumRegistros() As Double
        Get
            NumRegistros = mNumRegistros
        End Get

        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idcliente in the table by sorting descending and taking one row. It
    ''' reads only and does not reserve or increment anything, so two callers running at the same
    ''' time can get the same number.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String
        Dim vRetorno As Integer
        Dim vClsDados = New clsDados

        vSQL = "select idcliente from " + modJalnenex.vNomeEsquemaWeb + ".tbclientes order by idcliente desc limit 1"

        ' RetornarIdNumerico runs the single-value query. Its handling of an empty result is its
        ' own concern; this method only reacts to a 0.
        vRetorno = vClsDados.RetornarIdNumerico(vSQL)

        ' A 0 result is turned into 1, so the caller never receives 0 from here. A table whose
        ' highest id is 7 gives 7, and 0 gives 1.
        If vRetorno = 0 Then
            vRetorno = 1
        End If

        Return vRetorno
    End Function

    ''' <summary>
    ''' Loads the first tbclientes row where Campo equals ValorAProcurar into this instance and sets
    ''' NumRegistros to the number of matching rows. Campo is inserted as written, so it must be a
    ''' real column name. When nothing matches, only NumRegistros changes and every other property
    ''' keeps its old value.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vTipoDeDado As Type
        Dim vSQL As String
        Dim vDtSet As DataSet
        Dim vCls As clsDados
        ' The runtime type picks the quoting. A Nothing value fails here, because GetType cannot
        ' be called on Nothing.
        vTipoDeDado = ValorAProcurar.GetType
        ' Only String and Char are quoted. Every other type, numbers included, is concatenated
        ' bare.
        If vTipoDeDado.ToString = "System.String" Or vTipoDeDado.ToString = "System.Char" Then
            ' Apostrophes are deleted before quoting. Buscar("cpf", "123'45") builds ... Where
            ' cpf='12345'.
            vSQL = "Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbclientes Where " + Campo + "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            ' Buscar("idcliente", 42) builds ... Where idcliente=42. The value's own text
            ' conversion is used unchanged.
            vSQL = "Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbclientes Where " + Campo + "=" & ValorAProcurar & ""
        End If

        vCls = New clsDados
        vDtSet = vCls.RetornarDataSet(vSQL)

        ' Every matching row is counted, but only Rows(0) is copied below. Which row is first
        ' follows the database's order, because the query has no order by.
        Me.NumRegistros = vDtSet.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A null column therefore keeps
            ' whatever value the property held before, for example from an earlier Buscar on the
            ' same instance. A column name that is missing from the result makes the DataRow
            ' indexer throw.
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("idcliente")) Then Me.idcliente = CInt(vDtSet.Tables(0).Rows(0)("idcliente"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("nome")) Then Me.nome = CStr(vDtSet.Tables(0).Rows(0)("nome"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("cpf")) Then Me.cpf = CStr(vDtSet.Tables(0).Rows(0)("cpf"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("rg")) Then Me.rg = CStr(vDtSet.Tables(0).Rows(0)("rg"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("numcartaonacional")) Then Me.numcartaonacional = CStr(vDtSet.Tables(0).Rows(0)("numcartaonacional"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("nomeresponsavel")) Then Me.nomeresponsavel = CStr(vDtSet.Tables(0).Rows(0)("nomeresponsavel"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("parentesco")) Then Me.parentesco = CStr(vDtSet.Tables(0).Rows(0)("parentesco"))

            ' Both age fields are cleared before the birth-date check, so a null datanascimento
            ' yields "" and 0 rather than stale values. datanascimento itself is not cleared.
            idadestr = ""
            idadeint = 0
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("datanascimento")) Then
                Me.datanascimento = CDate(vDtSet.Tables(0).Rows(0)("datanascimento"))

                ' Both age values use the same stored birth date and Date.Today, so they refer to
                ' the same moment.
                idadestr = modJalnenex.CalcularIdade(CDate(vDtSet.Tables(0).Rows(0)("datanascimento")), Date.Today)
                idadeint = modJalnenex.CalcularIdadeDias(CDate(vDtSet.Tables(0).Rows(0)("datanascimento")), Date.Today)
            End If

            ' The label is cleared first. sexo = 1 gives "Feminino" and sexo = 5 leaves "". A null
            ' sexo leaves the sexo property unchanged and the label empty.
            sexostr = ""
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("sexo")) Then
                Me.sexo = CInt(vDtSet.Tables(0).Rows(0)("sexo"))
                If Me.sexo = 0 Then
                    sexostr = "Masculino"
                ElseIf Me.sexo = 1 Then
                    sexostr = "Feminino"
                ElseIf Me.sexo = 2 Then
                    sexostr = "Não informado"
                End If
            End If

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("telefonefixo")) Then Me.telefonefixo = CStr(vDtSet.Tables(0).Rows(0)("telefonefixo"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("telefonecelular")) Then Me.telefonecelular = CStr(vDtSet.Tables(0).Rows(0)("telefonecelular"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("email")) Then Me.email = CStr(vDtSet.Tables(0).Rows(0)("email"))

            ' Every address part is blanked before reading, so endereco below is built only from
            ' this row. Null columns become "" here instead of keeping old values as the other
            ' fields do.
            endereco = ""
            cep = ""
            bairro = ""
            logradouro = ""
            numero = ""
            complemento = ""
            uf = ""
            cidade = ""
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("cep")) Then Me.cep = CStr(vDtSet.Tables(0).Rows(0)("cep"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("bairro")) Then Me.bairro = CStr(vDtSet.Tables(0).Rows(0)("bairro"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("logradouro")) Then Me.logradouro = CStr(vDtSet.Tables(0).Rows(0)("logradouro"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("numero")) Then Me.numero = CStr(vDtSet.Tables(0).Rows(0)("numero"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("complemento")) Then Me.complemento = CStr(vDtSet.Tables(0).Rows(0)("complemento"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("uf")) Then Me.uf = CStr(vDtSet.Tables(0).Rows(0)("uf"))

            ' Only codmunibge is taken from this branch; cidade is set to "" here and is not read
            ' from the row anywhere in this method.
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("codmunibge")) Then
                Me.codmunibge = CInt(vDtSet.Tables(0).Rows(0)("codmunibge"))
                cidade = ""

            End If
            ' Only logradouro is trimmed. With logradouro "Rua A ", numero "10", bairro "Centro",
            ' uf "SP" and cidade "", the result is "Rua A nº 10 - Centro - /SP". If every part is
            ' empty, the result is " nº  -  - /".
            endereco = logradouro.Trim + " nº " + numero + " - " + bairro + " - " + cidade + "/" + uf

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("datacadastro")) Then Me.datacadastro = CDate(vDtSet.Tables(0).Rows(0)("datacadastro"))

            ' fumante, hipertenso and diabetico are read with CInt and copied as numbers, with no
            ' mapping to labels.
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("fumante")) Then Me.fumante = CInt(vDtSet.Tables(0).Rows(0)("fumante"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("hipertenso")) Then Me.hipertenso = CInt(vDtSet.Tables(0).Rows(0)("hipertenso"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("diabetico")) Then Me.diabetico = CInt(vDtSet.Tables(0).Rows(0)("diabetico"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("idconvenio")) Then Me.idconvenio = CInt(vDtSet.Tables(0).Rows(0)("idconvenio"))

            ' peso and altura are read with CDec. Gravar and Editar later turn them back into text
            ' through FormatoDecimalSql.
            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("peso")) Then Me.peso = CDec(vDtSet.Tables(0).Rows(0)("peso"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("altura")) Then Me.altura = CDec(vDtSet.Tables(0).Rows(0)("altura"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("relacaoconvenio")) Then Me.relacaoconvenio = CInt(vDtSet.Tables(0).Rows(0)("relacaoconvenio"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("matriculaconvenio")) Then Me.matriculaconvenio = CStr(vDtSet.Tables(0).Rows(0)("matriculaconvenio"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("validadecartao")) Then Me.validadecartao = CDate(vDtSet.Tables(0).Rows(0)("validadecartao"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("senhaweb")) Then Me.senhaweb = CStr(vDtSet.Tables(0).Rows(0)("senhaweb"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("gruposanguineo")) Then Me.gruposanguineo = CStr(vDtSet.Tables(0).Rows(0)("gruposanguineo"))

            If Not IsDBNull(vDtSet.Tables(0).Rows(0)("fatorrh")) Then Me.fatorrh = CStr(vDtSet.Tables(0).Rows(0)("fatorrh"))

            arquivofoto = ""

        End If
    End Sub

    ''' <summary>
    ''' Inserts a new tbclientes row from the backing fields and returns True. It returns False when
    ''' anything inside the Try throws, which includes building the text and running it, and the
    ''' exception itself is discarded. idcliente is inserted explicitly from midcliente and not
    ''' generated here.
    ''' </summary>
    Public Function Gravar() As Boolean
        Dim vresultado As Boolean
        ' The result starts as True, and only the Catch below turns it to False.
        vresultado = True
        Try

            Dim vSQL As New System.Text.StringBuilder
            ' The column list below and the VALUES list must name fields in the same order, 33 on
            ' each side. Inserting or moving a column on one side only would shift every later
            ' value into the wrong column.
            vSQL.Append("insert into " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
            vSQL.Append(" (")
            vSQL.Append("idcliente")
            vSQL.Append(", ")
            vSQL.Append("nome")
            vSQL.Append(", ")
            vSQL.Append("cpf")
            vSQL.Append(", ")
            vSQL.Append("rg")
            vSQL.Append(", ")
            vSQL.Append("numcartaonacional")
            vSQL.Append(", ")
            vSQL.Append("nomeresponsavel")
            vSQL.Append(", ")
            vSQL.Append("parentesco")
            vSQL.Append(", ")
            vSQL.Append("datanascimento")
            vSQL.Append(", ")
            vSQL.Append("telefonefixo")
            vSQL.Append(", ")
            vSQL.Append("telefonecelular")
            vSQL.Append(", ")
            vSQL.Append("email")
            vSQL.Append(", ")
            vSQL.Append("sexo")
            vSQL.Append(", ")
            vSQL.Append("cep")
            vSQL.Append(", ")
            vSQL.Append("bairro")
            vSQL.Append(", ")
            vSQL.Append("logradouro")
            vSQL.Append(", ")
            vSQL.Append("numero")
            vSQL.Append(", ")
            vSQL.Append("complemento")
            vSQL.Append(", ")
            vSQL.Append("uf")
            vSQL.Append(", ")
            vSQL.Append("codmunibge")
            vSQL.Append(", ")
            vSQL.Append("datacadastro")
            vSQL.Append(", ")
            vSQL.Append("fumante")
            vSQL.Append(", ")
            vSQL.Append("hipertenso")
            vSQL.Append(", ")
            vSQL.Append("diabetico")
            vSQL.Append(", ")
            vSQL.Append("idconvenio")
            vSQL.Append(", ")
            vSQL.Append("peso")
            vSQL.Append(", ")
            vSQL.Append("altura")
            vSQL.Append(", ")
            vSQL.Append("relacaoconvenio")
            vSQL.Append(", ")
            vSQL.Append("matriculaconvenio")
            vSQL.Append(", ")
            vSQL.Append("senhaweb")
            vSQL.Append(", ")
            vSQL.Append("validadecartao")
            vSQL.Append(", ")
            vSQL.Append("gruposanguineo")
            vSQL.Append(", ")
            vSQL.Append("fatorrh")
            vSQL.Append(") ")
            vSQL.Append(" VALUES (")
            ' Integer fields are written unquoted through their default text form. Here midcliente
            ' 0, the default when it was never set, is inserted as 0.
            vSQL.Append("" & midcliente & "")
            vSQL.Append(", ")
            ' Text values are written by doubling backslashes, then deleting apostrophes, then
            ' wrapping the result in single quotes. For example, a value containing D'Ávila\B
            ' becomes 'DÁvila\\B'. The same pattern is repeated for every string column.
            vSQL.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mcpf, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mrg, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mnumcartaonacional, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mnomeresponsavel, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mparentesco, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            ' No quotes are added around dates here, so the text returned by FormatoDataSql is
            ' placed into the statement exactly as it comes back.
            vSQL.Append("" & modJalnenex.FormatoDataSql(mdatanascimento) & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & msexo & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & mcodmunibge & "")
            vSQL.Append(", ")
            vSQL.Append("" & modJalnenex.FormatoDataSql(mdatacadastro) & "")
            vSQL.Append(", ")
            vSQL.Append("" & mfumante & "")
            vSQL.Append(", ")
            vSQL.Append("" & mhipertenso & "")
            vSQL.Append(", ")
            vSQL.Append("" & mdiabetico & "")
            vSQL.Append(", ")
            vSQL.Append("" & midconvenio & "")
            vSQL.Append(", ")
            ' The decimal goes through its current-culture text form and then FormatoDecimalSql.
            ' The result is appended unquoted, so it must already be a valid SQL number.
            Dim vpeso As String = mpeso.ToString
            vpeso = modJalnenex.FormatoDecimalSql(vpeso)

            vSQL.Append("" & vpeso & "")
            vSQL.Append(", ")
            Dim valtura As String = maltura.ToString
            valtura = modJalnenex.FormatoDecimalSql(valtura)

            vSQL.Append("" & valtura & "")
            vSQL.Append(", ")
            vSQL.Append("" & mrelacaoconvenio & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mmatriculaconvenio, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & modJalnenex.FormatoDataSql(mvalidadecartao) & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mgruposanguineo, "\", "\\"), "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Replace(mfatorrh, "\", "\\"), "'", "") & "'")
            ' One complete statement ending in a semicolon is sent. No parameters are used, and
            ' every value is already embedded in the text.
            vSQL.Append(");")

            Dim vCls As clsDados
            vCls = New clsDados
            ' Any exception raised while running the statement is caught below and reported only
            ' as False.
            vCls.ExecutarComando(vSQL.ToString)

        Catch ex As Exception
            ' The exception is not rethrown or logged here, so callers see only the Boolean
            ' result.
            vresultado = False
        End Try

        Return vresultado
    End Function

    ''' <summary>
    ''' Updates every stored column of the row whose idcliente equals midcliente, using the same
    ''' escaping, date and decimal conversions as Gravar. There is no Try here, so any failure
    ''' reaches the caller, and the method reports nothing on success or when no row matches.
    ''' </summary>
    Public Sub Editar()

        ' The set list mirrors the Gravar column order without idcliente, so the key itself can
        ' never be changed through this method.
        Dim vSQL As New System.Text.StringBuilder
        vSQL.Append("Update " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
        vSQL.Append("set ")
        vSQL.Append("nome=")
        vSQL.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("cpf=")
        vSQL.Append("'" & Replace(Replace(mcpf, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("rg=")
        vSQL.Append("'" & Replace(Replace(mrg, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("numcartaonacional=")
        vSQL.Append("'" & Replace(Replace(mnumcartaonacional, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("nomeresponsavel=")
        vSQL.Append("'" & Replace(Replace(mnomeresponsavel, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("parentesco=")
        vSQL.Append("'" & Replace(Replace(mparentesco, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("datanascimento=")
        vSQL.Append(modJalnenex.FormatoDataSql(mdatanascimento))
        vSQL.Append(", ")
        vSQL.Append("telefonefixo=")
        vSQL.Append("'" & Replace(Replace(mtelefonefixo, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("telefonecelular=")
        vSQL.Append("'" & Replace(Replace(mtelefonecelular, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("email=")
        vSQL.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("sexo=")
        vSQL.Append("" & msexo & "")
        vSQL.Append(", ")
        vSQL.Append("cep=")
        vSQL.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("bairro=")
        vSQL.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("logradouro=")
        vSQL.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("numero=")
        vSQL.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("complemento=")
        vSQL.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("uf=")
        vSQL.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("codmunibge=")
        vSQL.Append("" & mcodmunibge & "")
        vSQL.Append(", ")
        vSQL.Append("datacadastro=")
        vSQL.Append(modJalnenex.FormatoDataSql(mdatacadastro))
        vSQL.Append(", ")
        vSQL.Append("fumante=")
        vSQL.Append("" & mfumante & "")
        vSQL.Append(", ")
        vSQL.Append("hipertenso=")
        vSQL.Append("" & mhipertenso & "")
        vSQL.Append(", ")
        vSQL.Append("diabetico=")
        vSQL.Append("" & mdiabetico & "")
        vSQL.Append(", ")
        vSQL.Append("idconvenio=")
        vSQL.Append("" & midconvenio & "")
        vSQL.Append(", ")
        Dim vpeso As String = mpeso.ToString
        vpeso = modJalnenex.FormatoDecimalSql(vpeso)
        vSQL.Append("peso=")
        vSQL.Append("" & vpeso & "")
        vSQL.Append(", ")

        Dim valtura As String = maltura.ToString
        valtura = modJalnenex.FormatoDecimalSql(valtura)
        vSQL.Append("altura=")
        vSQL.Append("" & valtura & "")
        vSQL.Append(", ")
        vSQL.Append("relacaoconvenio=")
        vSQL.Append("" & mrelacaoconvenio & "")
        vSQL.Append(", ")
        vSQL.Append("matriculaconvenio=")
        vSQL.Append("'" & Replace(Replace(mmatriculaconvenio, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("senhaweb=")
        vSQL.Append("'" & Replace(Replace(msenhaweb, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("validadecartao=")
        ' validadecartao goes through the same FormatoDataSql path as the other dates, so an unset
        ' value is written the same way.
        vSQL.Append(modJalnenex.FormatoDataSql(mvalidadecartao))
        vSQL.Append(", ")
        vSQL.Append("gruposanguineo=")
        vSQL.Append("'" & Replace(Replace(mgruposanguineo, "\", "\\"), "'", "") & "'")
        vSQL.Append(", ")
        vSQL.Append("fatorrh=")
        vSQL.Append("'" & Replace(Replace(mfatorrh, "\", "\\"), "'", "") & "'")
        ' The row is chosen only by midcliente. If midcliente was never assigned it is 0, and only
        ' a row with id 0 would be updated.
        vSQL.Append(" where idcliente=")
        vSQL.Append(midcliente & ";")

        Dim vCls As clsDados
        vCls = New clsDados
        ' A new clsDados runs the single update statement, and nothing is read back afterwards.
        vCls.ExecutarComando(vSQL.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the client identified by midcliente, removing that client's tbpedidos rows first and
    ''' then the tbclientes row, in two separate statements on one clsDados. No transaction is
    ''' opened here, so the two deletes are not tied together.
    ''' </summary>
    Public Sub Excluir()
        Dim vSQL As New System.Text.StringBuilder
        Dim vCls As clsDados
        vCls = New clsDados

        ' Orders are removed before the client row, so no tbpedidos row is left referencing the
        ' deleted idcliente.
        vSQL.Append("Delete From " + modJalnenex.vNomeEsquemaWeb + ".tbpedidos ")
        vSQL.Append(" where idcliente=")
        vSQL.Append(midcliente & ";")

        vCls.ExecutarComando(vSQL.ToString)

        ' The builder is cleared and reused, so the second statement contains only the client
        ' delete.
        vSQL.Clear()
        vSQL.Append("Delete From " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
        vSQL.Append(" where idcliente=")
        vSQL.Append(midcliente & ";")

        vCls.ExecutarComando(vSQL.ToString)

    End Sub

    ''' <summary>
    ''' Returns every tbclientes column for rows matching "Campo Parametro Valor", with the three
    ''' pieces joined by spaces as given. The caller supplies the operator and any quoting. For
    ''' example, ("nome", "like", "'Ana%'", ...) builds where nome like 'Ana%', and ("idcliente",
    ''' "&gt;", "10", ...) builds where idcliente &gt; 10.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim vDs As DataSet

        Dim vSQL As New System.Text.StringBuilder
        vSQL.Append("Select * From " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
        vSQL.Append("where " & Campo & " ")
        vSQL.Append(Parametro & " ")
        vSQL.Append(Valor)

        Dim vsSQL As String = vSQL.ToString
        Dim vCls As clsDados
        vCls = New clsDados
        ' The DataSet from RetornarDataSet is returned as-is, without counting rows or updating
        ' NumRegistros.
        vDs = vCls.RetornarDataSet(vSQL.ToString)

        Return vDs

    End Function

    ''' <summary>
    ''' Same filtering as Pesquisar, but it returns each client joined with its tbetiquetastmp rows.
    ''' Because it is an inner join, clients with no row in that table are excluded, and a client
    ''' with several such rows appears once for each.
    ''' </summary>
    Public Function PesquisarEtique(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim vDs As DataSet

        Dim vSQL As New System.Text.StringBuilder
        ' a.* and b.* are both selected, so a column name present in both tables, idcliente at
        ' least, appears twice in the result.
        vSQL.Append("Select a.*, b.* From " + modJalnenex.vNomeEsquemaWeb + ".tbclientes a inner join " + modJalnenex.vNomeEsquemaWeb + ".tbetiquetastmp b on a.idcliente = b.idcliente ")
        ' The a. prefix applies Campo to the tbclientes side of the join. A Campo naming a column
        ' that exists only in tbetiquetastmp would not match.
        vSQL.Append("where a." & Campo & " ")
        vSQL.Append(Parametro & " ")
        vSQL.Append(Valor)

        Dim vsSQL As String = vSQL.ToString
        Dim vCls As clsDados
        vCls = New clsDados
        vDs = vCls.RetornarDataSet(vSQL.ToString)

        Return vDs

    End Function

    ''' <summary>
    ''' Returns only the columns needed for a list (idcliente, Nome, CPF and both phones), sorted by
    ''' name. The filter is built the same way as in Pesquisar, with caller-supplied operator and
    ''' quoting.
    ''' </summary>
    Public Function pesquisarGrid(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim vDs As DataSet

        Dim vSQL As New System.Text.StringBuilder
        vSQL.Append("select idcliente, Nome, CPF, telefonefixo, telefonecelular from " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
        ' A blank or whitespace-only campo skips the where clause and returns every client. A
        ' Nothing campo fails on Trim.
        If campo.Trim <> "" Then
            vSQL.Append("where " & campo & " ")
            vSQL.Append(parametro & " ")
            vSQL.Append(valor)
        End If
        ' The sort is appended after any filter, so valor must not contain its own order by or a
        ' trailing clause that would clash with it.
        vSQL.Append(" order by nome")

        Dim vClsDados = New clsDados
        vDs = vClsDados.RetornarDataSet(vSQL.ToString)

        Return vDs

    End Function

    ''' <summary>
    ''' Same as pesquisarGrid, plus the datanascimento column and a row cap taken from pLinhas.
    ''' </summary>
    Public Function pesquisarGridLinhas(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet
        Dim vDs As DataSet

        Dim vSQL As New System.Text.StringBuilder
        vSQL.Append("select idcliente, Nome, datanascimento, CPF, telefonefixo, telefonecelular from " + modJalnenex.vNomeEsquemaWeb + ".tbclientes ")
        If campo.Trim <> "" Then
            vSQL.Append("where " & campo & " ")
            vSQL.Append(parametro & " ")
            vSQL.Append(valor)
        End If
        vSQL.Append(" order by nome")
        ' The limit comes after the sort, so pLinhas = 50 returns the first 50 clients by name
        ' that pass the filter. pLinhas is written as a bare integer, and its range is checked
        ' only by the database.
        vSQL.Append(" limit " & pLinhas & " ")

        Dim vClsDados = New clsDados
        vDs = vClsDados.RetornarDataSet(vSQL.ToString)

        Return vDs

    End Function

End Class
