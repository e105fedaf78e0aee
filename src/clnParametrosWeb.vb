Partial Public Class clnParametrosWeb
    ' local variable(s) to hold property value(s)
    Private midparametro As Integer
    ''' <summary>
    ''' Until assigned, each field holds its language default: Nothing for String, 0 for Integer,
    ''' Decimal and Double, and False for Boolean. A fresh instance therefore returns Nothing for
    ''' text, not an empty string.
    ''' </summary>
    Private mnomerazao As String
    ''' <summary>
    ''' The text fields from here through muf are independent Strings. Nothing trims, pads or
    ''' changes the case of a value on the way in or out, so " X" and "X" are stored, returned and
    ''' compared as different values.
    ''' </summary>
    Private mnomefantasia As String
    ''' <summary>
    ''' mcnpj is text, so any punctuation or spacing a caller includes is kept. Two values with the
    ''' same digits but different separators are not equal under the = operator.
    ''' </summary>
    Private mcnpj As String
    Private mlogradouro As String
    Private mnumero As String
    Private mbairro As String
    Private mcomplemento As String
    Private mpontoreferencia As String
    Private mmunicipio As String
    ''' <summary>
    ''' mcep is held as a String, so leading zeros survive. The same digits parsed into an Integer
    ''' would lose them: "0123" would come back as 123.
    ''' </summary>
    Private mcep As String
    Private muf As String
    Private mtelefone As String
    Private mcelular As String
    Private mfax As String
    Private minscestadual As String
    Private minscmunicipal As String
    ''' <summary>
    ''' memailprincipal is separate from memail and musuarioemail below. Assigning any one of the
    ''' three leaves the other two as they were.
    ''' </summary>
    Private memailprincipal As String
    Private msiteweb As String
    ''' <summary>
    ''' Both version fields are text. A plain string comparison orders them character by character,
    ''' so "10" sorts before "9", and a caller that needs numeric order must split and parse them
    ''' itself.
    ''' </summary>
    Private mversaosistema As String
    Private mversaobanco As String
    ''' <summary>
    ''' Boolean fields start as False. A newly created instance therefore reports every switch as
    ''' off until something assigns it.
    ''' </summary>
    Private mvalidarcpfcnpj As Boolean
    ''' <summary>
    ''' Integer fields such as this one start at 0. Because 0 can also be assigned on purpose, this
    ''' class alone cannot tell "never loaded" apart from "set to 0".
    ''' </summary>
    Private mprazovalidadeorcamento As Integer
    Private mperfil As Integer
    ''' <summary>
    ''' The mail server, port, address, user, password and display name fields from here to
    ''' mnomeusuarioemail are separate Strings. Nothing checks that they are filled in together or
    ''' that they agree with each other.
    ''' </summary>
    Private msmtpserver As String
    Private mportasmtp As String
    Private memail As String
    Private musuarioemail As String
    Private msenhaemail As String
    Private mnomeusuarioemail As String
    ''' <summary>
    ''' mchaveproduto is a plain String. No format or checksum is applied when it is stored or read.
    ''' </summary>
    Private mchaveproduto As String
    ''' <summary>
    ''' The four colour fields are text. Any conversion of that text to a colour happens in the code
    ''' that reads them, and an unconvertible value is stored here without error.
    ''' </summary>
    Private mcorfundoformularios As String
    Private mcorfundoformulariopesquisa As String
    Private mcordestaquecampo As String
    Private mcorpadraocampo As String
    ''' <summary>
    ''' mqtdws is an Integer with no bounds, so 0 and negative counts are accepted like any other.
    ''' </summary>
    Private mqtdws As Integer
    ''' <summary>
    ''' Each of these Boolean fields has its own property, and none of them reads or changes
    ''' another. Any combination of True and False can therefore be held at once.
    ''' </summary>
    Private maberturacaixa As Boolean
    Private musarssl As Boolean
    Private mtrabsabados As Boolean
    Private mtrabdomingos As Boolean
    Private matualizarcaixa As Boolean
    Private mtrabferiados As Boolean
    Private meassinatura As Boolean
    Private musarcabecalho As Boolean
    Private mfichamestreporsecao As Boolean
    Private mfichamestreresumo As Boolean
    Private mmostrafotocabecalho As Boolean
    ''' <summary>
    ''' These id fields hold Integer keys only. A value of 0, the default, is stored and returned
    ''' like any other, and this class never looks an id up.
    ''' </summary>
    Private midpostocoletapadrao As Integer
    Private mprazovenctoaposentrega As Integer
    Private mlogaracesso As Boolean
    Private midcontabil As Integer
    Private midetiqueta As Integer
    Private midconveniopadrao As Integer
    ''' <summary>
    ''' The two message fields hold free text. Line breaks and length are kept exactly as assigned.
    ''' </summary>
    Private mmsgrodapelaudos As String
    Private mmsgrodaperecibopedido As String
    ''' <summary>
    ''' mjurospadrao is Decimal rather than Double, like mmultapadrao below. The jurospadrao
    ''' property shows what that keeps intact.
    ''' </summary>
    Private mjurospadrao As Decimal
    Private mmultapadrao As Decimal
    ''' <summary>
    ''' mcnes and mnumeroconselho are text, while midconselho and midsus are Integer. A caller
    ''' moving a value between these fields must convert it explicitly.
    ''' </summary>
    Private mcnes As String
    Private midconselho As Integer
    Private midsus As Integer
    Private mnumeroconselho As String
    Private mufconselho As String
    Private marquivofoto As String
    ''' <summary>
    ''' mendereco is one text field standing apart from mlogradouro, mnumero, mbairro and the other
    ''' parts. Setting those parts does not rebuild it, and setting it does not split it.
    ''' </summary>
    Private mendereco As String
    Private midfuncionariort As Integer
    ''' <summary>
    ''' The two agrupar fields are Integer, not Boolean. Values other than 0 and 1 can be stored and
    ''' are returned unchanged.
    ''' </summary>
    Private magruparassinaturas As Integer
    Private magruparendereco As Integer
    ''' <summary>
    ''' This field is kept as text even though the etiquetapadrao property exposes it as Integer.
    ''' The property converts on every read and write.
    ''' </summary>
    Private metiquetapadrao As String
    ''' <summary>
    ''' The fields from here to mnascimento are Integer codes with no enumeration attached. Any
    ''' Integer is accepted, and its meaning comes from the code that reads it.
    ''' </summary>
    Private mmodosimplificado As Integer
    Private mdigitarprimeiroexame As Integer
    Private mimprimirliberacao As Integer
    Private mmostrarcod As Integer
    Private mordemimpressaoexames As Integer
    Private msaidapadrao As Integer
    ''' <summary>
    ''' mlarguracupom is Integer while mimpcupom below is String. The two fields are stored and read
    ''' independently.
    ''' </summary>
    Private mlarguracupom As Integer
    Private mnascimento As Integer
    ''' <summary>
    ''' The four margin fields are Decimal and start at 0 each.
    ''' </summary>
    Private mmargemesquerda As Decimal
    Private mmargemdireita As Decimal
    Private mmargemtopo As Decimal
    Private mmargeminferior As Decimal
    Private mcnae As String
    Private mdriverpdf As String
    ''' <summary>
    ''' mhorarioentrega is text, not DateTime. No time parsing or checking happens when it is
    ''' stored.
    ''' </summary>
    Private mhorarioentrega As String
    ''' <summary>
    ''' The folder fields hold paths as text. No trailing separator is added or removed, which
    ''' matters when a caller joins them by plain concatenation instead of Path.Combine, since
    ''' Path.Combine inserts a separator only when one is needed.
    ''' </summary>
    Private mpastautilbackup As String
    Private mpastaexportacao As String
    ''' <summary>
    ''' The FTP fields and the web database fields further down are separate Strings, the two
    ''' password fields included. Each one is stored exactly as assigned.
    ''' </summary>
    Private mftpserver As String
    Private musuarioftp As String
    Private msenhaftp As String
    Private mlinkpaginaresultados As String
    Private mimpcupom As String
    Private mpastaarquivosservidor As String
    Private mnomewebsiteresultados As String
    Private mcaminhoraizftp As String
    Private mipserverweb As String
    Private mportabaseweb As String
    Private muserbancoweb As String
    Private mpswbancoweb As String
    Private mdatabasenameweb As String
    ''' <summary>
    ''' When never assigned, this holds DateTime.MinValue, which is earlier than any real date. A
    ''' comparison with the current date treats an unset value as already past.
    ''' </summary>
    Private mvalidade As DateTime
    ''' <summary>
    ''' Every position field is Decimal and starts at 0. An item whose pair was never loaded
    ''' therefore sits at 0,0, the same spot as every other unloaded item.
    ''' </summary>
    Private mlinhalogo As Decimal
    Private mcolunalogo As Decimal
    Private mlinhafantasia As Decimal
    Private mcolunafantasia As Decimal
    Private mlinhaendereco As Decimal
    Private mcolunaendereco As Decimal
    Private mlinhatelefone As Decimal
    Private mcolunatelefone As Decimal
    Private mlinhart As Decimal
    Private mcolunart As Decimal
    Private mlinharegistro As Decimal
    Private mcolunaregistro As Decimal
    Private mlinhapaciente As Decimal
    Private mcolunapaciente As Decimal
    ''' <summary>
    ''' Each rotulo field is an Integer kept beside the position pair of the same item. mrotulorg
    ''' and mrotulomatricula, further down, follow the same Integer pattern.
    ''' </summary>
    Private mrotulopaciente As Integer
    ''' <summary>
    ''' mimpfantasia sits among the position fields but is an Integer option, not a coordinate.
    ''' </summary>
    Private mimpfantasia As Integer
    Private mlinhaidade As Decimal
    Private mcolunaidade As Decimal
    Private mrotuloidade As Integer
    Private mlinhacodigo As Decimal
    Private mcolunacodigo As Decimal
    Private mrotulocodigo As Integer
    Private mlinhamedico As Decimal
    Private mcolunamedico As Decimal
    Private mrotulomedico As Integer
    Private mlinhasexo As Decimal
    Private mcolunasexo As Decimal
    Private mrotulosexo As Integer
    Private mlinhadata As Decimal
    Private mcolunadata As Decimal
    Private mrotulodata As Integer
    Private mlinhaconvenio As Decimal
    Private mcolunaconvenio As Decimal
    Private mrotuloconvenio As Integer
    Private mrotulorg As Integer
    Private mrotulomatricula As Integer
    ''' <summary>
    ''' The tamfont fields are Integer, so a size such as 8.5 cannot be kept. Under Option Strict
    ''' Off, assigning 8.5 converts through CInt, which rounds half to even and stores 8. Under
    ''' Option Strict On the same assignment does not compile.
    ''' </summary>
    Private mtamfontassinatura As Integer
    Private mtamfontfantasia As Integer
    Private mtamfontendereco As Integer
    Private mtamfonttelefone As Integer
    Private mtamfontrt As Integer
    Private mtamfontnumreg As Integer
    Private mtamfontidentificacao As Integer
    Private mlinhaplano As Decimal
    Private mcolunaplano As Decimal
    Private mrotuloplano As Integer
    ''' <summary>
    ''' mimpnomeabaixologo is an Integer option placed among the layout fields, not a position.
    ''' </summary>
    Private mimpnomeabaixologo As Integer
    ''' <summary>
    ''' The logradouro, bairrocidadeuf, cep, pontoref, site and email items each get a Decimal linha
    ''' and coluna pair here. Their Integer font sizes follow in the next block.
    ''' </summary>
    Private mlinhalogradouro As Decimal
    Private mcolunalogradouro As Decimal
    Private mlinhabairrocidadeuf As Decimal
    Private mcolunabairrocidadeuf As Decimal
    Private mlinhacep As Decimal
    Private mcolunacep As Decimal
    Private mlinhapontoref As Decimal
    Private mcolunapontoref As Decimal
    Private mlinhasite As Decimal
    Private mcolunasite As Decimal
    Private mlinhaemail As Decimal
    Private mcolunaemail As Decimal
    Private mtamfontlogradouro As Integer
    Private mtamfontbairrocidadeuf As Integer
    Private mtamfontcep As Integer
    Private mtamfontpontoref As Integer
    Private mtamfontsite As Integer
    Private mtamfontemail As Integer
    ''' <summary>
    ''' mespacoaposcab and mqtdhistorico are Integer counts that start at 0.
    ''' </summary>
    Private mespacoaposcab As Integer
    Private mqtdhistorico As Integer
    ''' <summary>
    ''' The cnpj, rg and matricula positions use the same Decimal linha and coluna form as the
    ''' earlier pairs, each defaulting to 0.
    ''' </summary>
    Private mlinhacnpj As Decimal
    Private mcolunacnpj As Decimal
    Private mlinharg As Decimal
    Private mcolunarg As Decimal
    Private mlinhamatricula As Decimal
    Private mcolunamatricula As Decimal
    Private mtamfontecnpj As Integer
    ''' <summary>
    ''' mmetodoarmazenamento is declared among the photo fields and holds 0 until assigned.
    ''' </summary>
    Private mmetodoarmazenamento As Integer
    ''' <summary>
    ''' mtmpfoto01 is text and starts as Nothing.
    ''' </summary>
    Private mtmpfoto01 As String
    Private marquivofoto1 As String
    Private marquivofoto2 As String
    Private marquivofoto3 As String
    Private marquivofoto4 As String
    ''' <summary>
    ''' The four mfoto fields are Integer and sit apart from the four marquivofoto text fields just
    ''' above. Each starts at 0.
    ''' </summary>
    Private mfoto01 As Integer
    Private mfoto02 As Integer
    Private mfoto03 As Integer
    Private mfoto04 As Integer
    ''' <summary>
    ''' mNumRegistros is a Double and starts at 0.0.
    ''' </summary>
    Private mNumRegistros As Double
    ''' <summary>
    ''' The four SMS text fields and mcelularempresasms are plain Strings that start as Nothing.
    ''' </summary>
    Private msmsorcamento As String
    Private msmscobranca As String
    Private msmscoleta As String
    Private msmsentrega As String
    Private mcelularempresasms As String
    ''' <summary>
    ''' mcopiasms and mpaginarconsultapedidos are Boolean switches that start as False.
    ''' </summary>
    Private mcopiasms As Boolean
    Private mpaginarconsultapedidos As Boolean
    ''' <summary>
    ''' mintervalosms is Decimal and starts at 0.
    ''' </summary>
    Private mintervalosms As Decimal
    ''' <summary>
    ''' mmetodoenviosms is an Integer code, stored the same way as mmetodoarmazenamento.
    ''' </summary>
    Private mmetodoenviosms As Integer
    ''' <summary>
    ''' There are three Strings per numbered set, nine in all, from mchavesms1 to msenhausuariosms3.
    ''' Each starts as Nothing.
    ''' </summary>
    Private mchavesms1 As String
    Private mchavesms2 As String
    Private mchavesms3 As String
    Private musuariosms1 As String
    Private musuariosms2 As String
    Private musuariosms3 As String
    Private msenhausuariosms1 As String
    Private msenhausuariosms2 As String
    Private msenhausuariosms3 As String
    ''' <summary>
    ''' menviarsms is a Boolean and starts as False.
    ''' </summary>
    Private menviarsms As Boolean
    ''' <summary>
    ''' mportasms is text rather than a number, like the other port fields in this class.
    ''' </summary>
    Private mportasms As String

    ''' <summary>
    ''' midadepacienteemanos is a Boolean and starts as False.
    ''' </summary>
    Private midadepacienteemanos As Boolean
    ''' <summary>
    ''' mnumerosmsc is a String and starts as Nothing.
    ''' </summary>
    Private mnumerosmsc As String

    ''' <summary>
    ''' Every property below stores and returns its value unchanged. There are no range, format or
    ''' null checks here, so callers must validate before saving.
    ''' </summary>
    Public Property idparametro() As Integer
        Get
            ' The getter assigns to the property's own name, which VB treats as the return value.
            ' Every getter in this class uses this form, and it behaves the same as Return
            ' midparametro.
            idparametro = midparametro
        End Get
        Set(ByVal value As Integer)
            ' The setter parameter is ByVal, so the setter works on a copy of the caller's
            ' Integer. Later changes to the caller's variable do not reach midparametro.
            midparametro = value
        End Set
    End Property
    ''' <summary>
    ''' .NET strings are immutable, so storing the reference is enough. A caller that later
    ''' reassigns its own variable does not change what nomerazao returns.
    ''' </summary>
    Public Property nomerazao() As String
        Get
            nomerazao = mnomerazao
        End Get
        Set(ByVal value As String)
            mnomerazao = value
        End Set
    End Property
    Public Property nomefantasia() As String
        Get
            ' On a new instance nomefantasia returns Nothing. Calling .Length or .Trim() on the
            ' result before it has been assigned throws NullReferenceException.
            nomefantasia = mnomefantasia
        End Get
        Set(ByVal value As String)
            mnomefantasia = value
        End Set
    End Property
    Public Property cnpj() As String
        Get
            ' cnpj comes back exactly as stored, separators included. A caller that needs only the
            ' digits must strip the rest itself.
            cnpj = mcnpj
        End Get
        Set(ByVal value As String)
            mcnpj = value
        End Set
    End Property
    Public Property logradouro() As String
        Get
            ' logradouro, numero, bairro and complemento are each returned on their own. No getter
            ' in this class joins them into a single address string.
            logradouro = mlogradouro
        End Get
        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property
    Public Property numero() As String
        Get
            ' numero is text, so values containing letters or ranges are accepted as they are.
            ' Sorting numero values compares characters, not amounts, so "12" sorts before "9".
            numero = mnumero
        End Get
        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property
    Public Property bairro() As String
        Get
            bairro = mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property
    Public Property complemento() As String
        Get
            ' complemento is Nothing until assigned. No getter here substitutes a default text.
            complemento = mcomplemento
        End Get
        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property
    Public Property pontoreferencia() As String
        Get
            pontoreferencia = mpontoreferencia
        End Get
        Set(ByVal value As String)
            mpontoreferencia = value
        End Set
    End Property
    Public Property municipio() As String
        Get
            ' municipio and uf are independent. Nothing here checks that a uf value matches a
            ' municipio.
            municipio = mmunicipio
        End Get
        Set(ByVal value As String)
            mmunicipio = value
        End Set
    End Property
    Public Property cep() As String
        Get
            cep = mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property
    Public Property uf() As String
        Get
            ' uf has no length limit. A value of any length is stored and returned as given.
            uf = muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property
    ''' <summary>
    ''' arquivofoto has no number suffix and is separate from arquivofoto1 through arquivofoto4
    ''' further down. Assigning it does not fill any of those four slots.
    ''' </summary>
    Public Property arquivofoto() As String
        Get
            arquivofoto = marquivofoto
        End Get
        Set(ByVal value As String)
            marquivofoto = value
        End Set
    End Property

    Public Property telefone() As String
        Get
            ' telefone, celular and fax are text, so leading zeros, spaces and punctuation stay as
            ' entered.
            telefone = mtelefone
        End Get
        Set(ByVal value As String)
            mtelefone = value
        End Set
    End Property
    Public Property celular() As String
        Get
            celular = mcelular
        End Get
        Set(ByVal value As String)
            mcelular = value
        End Set
    End Property
    Public Property fax() As String
        Get
            fax = mfax
        End Get
        Set(ByVal value As String)
            mfax = value
        End Set
    End Property
    Public Property inscestadual() As String
        Get
            ' inscestadual and inscmunicipal are text, so any characters are accepted. No check
            ' digit is computed on store or read.
            inscestadual = minscestadual
        End Get
        Set(ByVal value As String)
            minscestadual = value
        End Set
    End Property
    Public Property inscmunicipal() As String
        Get
            inscmunicipal = minscmunicipal
        End Get
        Set(ByVal value As String)
            minscmunicipal = value
        End Set
    End Property
    Public Property emailprincipal() As String
        Get
            ' emailprincipal is stored without any format check. A value with no @ is kept and
            ' returned like any other.
            emailprincipal = memailprincipal
        End Get
        Set(ByVal value As String)
            memailprincipal = value
        End Set
    End Property
    Public Property siteweb() As String
        Get
            ' siteweb is text. No scheme, host check or trailing slash is added or removed.
            siteweb = msiteweb
        End Get
        Set(ByVal value As String)
            msiteweb = value
        End Set
    End Property
    Public Property versaosistema() As String
        Get
            ' versaosistema and versaobanco are never compared with each other in this class. Each
            ' property only hands back its own field.
            versaosistema = mversaosistema
        End Get
        Set(ByVal value As String)
            mversaosistema = value
        End Set
    End Property
    Public Property versaobanco() As String
        Get
            versaobanco = mversaobanco
        End Get
        Set(ByVal value As String)
            mversaobanco = value
        End Set
    End Property
    Public Property validarcpfcnpj() As Boolean
        Get
            ' validarcpfcnpj only reports the stored flag. Reading or setting it does not examine
            ' the cnpj value.
            validarcpfcnpj = mvalidarcpfcnpj
        End Get
        Set(ByVal value As Boolean)
            mvalidarcpfcnpj = value
        End Set
    End Property
    Public Property prazovalidadeorcamento() As Integer
        Get
            ' prazovalidadeorcamento accepts any Integer, including 0 and negatives, and returns
            ' it unchanged.
            prazovalidadeorcamento = mprazovalidadeorcamento
        End Get
        Set(ByVal value As Integer)
            mprazovalidadeorcamento = value
        End Set
    End Property
    Public Property perfil() As Integer
        Get
            ' perfil is an Integer with no enumeration behind it, so any value is stored.
            perfil = mperfil
        End Get
        Set(ByVal value As Integer)
            mperfil = value
        End Set
    End Property
    Public Property smtpserver() As String
        Get
            ' smtpserver is text. A host name, an address or Nothing is accepted as given.
            smtpserver = msmtpserver
        End Get
        Set(ByVal value As String)
            msmtpserver = value
        End Set
    End Property
    ''' <summary>
    ''' The port is held as text. A caller must convert it to a number before opening a connection,
    ''' and nothing here ensures that it parses.
    ''' </summary>
    Public Property portasmtp() As String
        Get
            portasmtp = mportasmtp
        End Get
        Set(ByVal value As String)
            mportasmtp = value
        End Set
    End Property
    Public Property email() As String
        Get
            ' email, usuarioemail and nomeusuarioemail are three separate text fields. A caller
            ' that wants the address to double as the user name must copy it across itself.
            email = memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property
    Public Property usuarioemail() As String
        Get
            usuarioemail = musuarioemail
        End Get
        Set(ByVal value As String)
            musuarioemail = value
        End Set
    End Property
    ''' <summary>
    ''' The password is returned exactly as it was set. This class applies no encoding of its own.
    ''' </summary>
    Public Property senhaemail() As String
        Get
            senhaemail = msenhaemail
        End Get
        Set(ByVal value As String)
            msenhaemail = value
        End Set
    End Property
    Public Property nomeusuarioemail() As String
        Get
            nomeusuarioemail = mnomeusuarioemail
        End Get
        Set(ByVal value As String)
            mnomeusuarioemail = value
        End Set
    End Property
    Public Property chaveproduto() As String
        Get
            ' chaveproduto comes back exactly as stored, with no case folding. Under Option
            ' Compare Binary, "abc" and "ABC" are therefore different values.
            chaveproduto = mchaveproduto
        End Get
        Set(ByVal value As String)
            mchaveproduto = value
        End Set
    End Property
    Public Property corfundoformularios() As String
        Get
            corfundoformularios = mcorfundoformularios
        End Get
        Set(ByVal value As String)
            mcorfundoformularios = value
        End Set
    End Property
    Public Property corfundoformulariopesquisa() As String
        Get
            corfundoformulariopesquisa = mcorfundoformulariopesquisa
        End Get
        Set(ByVal value As String)
            mcorfundoformulariopesquisa = value
        End Set
    End Property
    Public Property cordestaquecampo() As String
        Get
            cordestaquecampo = mcordestaquecampo
        End Get
        Set(ByVal value As String)
            mcordestaquecampo = value
        End Set
    End Property
    Public Property corpadraocampo() As String
        Get
            corpadraocampo = mcorpadraocampo
        End Get
        Set(ByVal value As String)
            mcorpadraocampo = value
        End Set
    End Property
    Public Property qtdws() As Integer
        Get
            ' qtdws returns 0 on a fresh instance, the same as an explicit assignment of 0.
            qtdws = mqtdws
        End Get
        Set(ByVal value As Integer)
            mqtdws = value
        End Set
    End Property
    Public Property aberturacaixa() As Boolean
        Get
            ' aberturacaixa and atualizarcaixa are separate flags. Setting one leaves the other
            ' unchanged.
            aberturacaixa = maberturacaixa
        End Get
        Set(ByVal value As Boolean)
            maberturacaixa = value
        End Set
    End Property
    Public Property usarssl() As Boolean
        Get
            ' usarssl only holds the flag. This class opens no connection and applies the setting
            ' nowhere.
            usarssl = musarssl
        End Get
        Set(ByVal value As Boolean)
            musarssl = value
        End Set
    End Property
    Public Property trabsabados() As Boolean
        Get
            ' trabsabados, trabdomingos and trabferiados are three independent flags, so any
            ' combination can be stored, including all three False.
            trabsabados = mtrabsabados
        End Get
        Set(ByVal value As Boolean)
            mtrabsabados = value
        End Set
    End Property
    Public Property trabdomingos() As Boolean
        Get
            trabdomingos = mtrabdomingos
        End Get
        Set(ByVal value As Boolean)
            mtrabdomingos = value
        End Set
    End Property
    Public Property trabferiados() As Boolean
        Get
            trabferiados = mtrabferiados
        End Get
        Set(ByVal value As Boolean)
            mtrabferiados = value
        End Set
    End Property
    Public Property atualizarcaixa() As Boolean
        Get
            atualizarcaixa = matualizarcaixa
        End Get
        Set(ByVal value As Boolean)
            matualizarcaixa = value
        End Set
    End Property
    Public Property eassinatura() As Boolean
        Get
            eassinatura = meassinatura
        End Get
        Set(ByVal value As Boolean)
            meassinatura = value
        End Set
    End Property
    Public Property usarcabecalho() As Boolean
        Get
            ' usarcabecalho is stored independently of every position and font field in this
            ' class. Setting it to False does not clear or reset them.
            usarcabecalho = musarcabecalho
        End Get
        Set(ByVal value As Boolean)
            musarcabecalho = value
        End Set
    End Property
    Public Property fichamestreporsecao() As Boolean
        Get
            ' fichamestreporsecao and fichamestreresumo are separate Booleans, so both can be True
            ' at the same time.
            fichamestreporsecao = mfichamestreporsecao
        End Get
        Set(ByVal value As Boolean)
            mfichamestreporsecao = value
        End Set
    End Property
    Public Property fichamestreresumo() As Boolean
        Get
            fichamestreresumo = mfichamestreresumo
        End Get
        Set(ByVal value As Boolean)
            mfichamestreresumo = value
        End Set
    End Property
    Public Property mostrafotocabecalho() As Boolean
        Get
            ' mostrafotocabecalho does not check whether any arquivofoto path has been set.
            mostrafotocabecalho = mmostrafotocabecalho
        End Get
        Set(ByVal value As Boolean)
            mmostrafotocabecalho = value
        End Set
    End Property
    Public Property idpostocoletapadrao() As Integer
        Get
            ' idpostocoletapadrao and the other id properties return plain Integer keys, 0 on a
            ' fresh instance. No lookup or existence check happens here.
            idpostocoletapadrao = midpostocoletapadrao
        End Get
        Set(ByVal value As Integer)
            midpostocoletapadrao = value
        End Set
    End Property
    Public Property prazovenctoaposentrega() As Integer
        Get
            ' prazovenctoaposentrega is an Integer with no range check. A negative value is
            ' returned exactly as given.
            prazovenctoaposentrega = mprazovenctoaposentrega
        End Get
        Set(ByVal value As Integer)
            mprazovenctoaposentrega = value
        End Set
    End Property
    Public Property logaracesso() As Boolean
        Get
            ' logaracesso only holds the flag. No logging takes place in this class.
            logaracesso = mlogaracesso
        End Get
        Set(ByVal value As Boolean)
            mlogaracesso = value
        End Set
    End Property
    Public Property idcontabil() As Integer
        Get
            idcontabil = midcontabil
        End Get
        Set(ByVal value As Integer)
            midcontabil = value
        End Set
    End Property
    Public Property idetiqueta() As Integer
        Get
            idetiqueta = midetiqueta
        End Get
        Set(ByVal value As Integer)
            midetiqueta = value
        End Set
    End Property
    Public Property idconveniopadrao() As Integer
        Get
            idconveniopadrao = midconveniopadrao
        End Get
        Set(ByVal value As Integer)
            midconveniopadrao = value
        End Set
    End Property
    Public Property msgrodapelaudos() As String
        Get
            ' msgrodapelaudos can hold multi-line text and is returned with its line breaks
            ' intact.
            msgrodapelaudos = mmsgrodapelaudos
        End Get
        Set(ByVal value As String)
            mmsgrodapelaudos = value
        End Set
    End Property
    Public Property msgrodaperecibopedido() As String
        Get
            msgrodaperecibopedido = mmsgrodaperecibopedido
        End Get
        Set(ByVal value As String)
            mmsgrodaperecibopedido = value
        End Set
    End Property
    ''' <summary>
    ''' Decimal keeps decimal fractions exactly, so a rate such as 0.1 is not altered by binary
    ''' rounding. No scale or percent convention is applied here.
    ''' </summary>
    Public Property jurospadrao() As Decimal
        Get
            ' Decimal also keeps the scale it was given. 2.50D returns "2.50" from ToString, while
            ' 2.5D = 2.50D still compares True, so two equal rates can display differently.
            jurospadrao = mjurospadrao
        End Get
        Set(ByVal value As Decimal)
            mjurospadrao = value
        End Set
    End Property
    Public Property multapadrao() As Decimal
        Get
            ' multapadrao uses the same Decimal handling as jurospadrao. The two values are
            ' independent and are never combined or compared here.
            multapadrao = mmultapadrao
        End Get
        Set(ByVal value As Decimal)
            mmultapadrao = value
        End Set
    End Property
    Public Property cnes() As String
        Get
            ' cnes is text, so leading zeros and any other characters are kept as stored.
            cnes = mcnes
        End Get
        Set(ByVal value As String)
            mcnes = value
        End Set
    End Property
    Public Property idconselho() As Integer
        Get
            ' idconselho and idsus are Integer, unlike numeroconselho and ufconselho, which are
            ' text.
            idconselho = midconselho
        End Get
        Set(ByVal value As Integer)
            midconselho = value
        End Set
    End Property
    Public Property idsus() As Integer
        Get
            idsus = midsus
        End Get
        Set(ByVal value As Integer)
            midsus = value
        End Set
    End Property
    Public Property numeroconselho() As String
        Get
            numeroconselho = mnumeroconselho
        End Get
        Set(ByVal value As String)
            mnumeroconselho = value
        End Set
    End Property
    Public Property ufconselho() As String
        Get
            ufconselho = mufconselho
        End Get
        Set(ByVal value As String)
            mufconselho = value
        End Set
    End Property
    Public Property endereco() As String
        Get
            ' endereco is not built from logradouro, numero or the other parts. If only those
            ' parts are set, reading endereco still returns Nothing.
            endereco = mendereco
        End Get
        Set(ByVal value As String)
            mendereco = value
        End Set
    End Property
    Public Property idfuncionariort() As Integer
        Get
            ' idfuncionariort holds an Integer key only. Nothing here loads or checks the record
            ' it refers to.
            idfuncionariort = midfuncionariort
        End Get
        Set(ByVal value As Integer)
            midfuncionariort = value
        End Set
    End Property
    Public Property agruparassinaturas() As Integer
        Get
            ' Because this is Integer, a caller converting with CBool gets True for any nonzero
            ' value, so 2 and -1 both read as on.
            agruparassinaturas = magruparassinaturas
        End Get
        Set(ByVal value As Integer)
            magruparassinaturas = value
        End Set
    End Property
    Public Property agruparendereco() As Integer
        Get
            agruparendereco = magruparendereco
        End Get
        Set(ByVal value As Integer)
            magruparendereco = value
        End Set
    End Property
    ''' <summary>
    ''' This property is Integer outside but String inside, so every get and set pays a conversion.
    ''' </summary>
    Public Property etiquetapadrao() As Integer
        Get
            ' CInt throws InvalidCastException when the stored text is not numeric. This getter
            ' therefore fails on anything other than a number in the field.
            etiquetapadrao = CInt(metiquetapadrao)
        End Get
        Set(ByVal value As Integer)
            ' CStr writes the plain digits, so 12 is stored as "12". A value set through this
            ' property always reads back unchanged.
            metiquetapadrao = CStr(value)
        End Set
    End Property
    Public Property modosimplificado() As Integer
        Get
            ' modosimplificado, digitarprimeiroexame, imprimirliberacao and mostrarcod are
            ' Integer. A caller testing value <> 0 treats every nonzero value alike, while a
            ' caller testing value = 1 does not.
            modosimplificado = mmodosimplificado
        End Get
        Set(ByVal value As Integer)
            mmodosimplificado = value
        End Set
    End Property
    Public Property digitarprimeiroexame() As Integer
        Get
            digitarprimeiroexame = mdigitarprimeiroexame
        End Get
        Set(ByVal value As Integer)
            mdigitarprimeiroexame = value
        End Set
    End Property
    Public Property imprimirliberacao() As Integer
        Get
            imprimirliberacao = mimprimirliberacao
        End Get
        Set(ByVal value As Integer)
            mimprimirliberacao = value
        End Set
    End Property
    Public Property mostrarcod() As Integer
        Get
            mostrarcod = mmostrarcod
        End Get
        Set(ByVal value As Integer)
            mmostrarcod = value
        End Set
    End Property
    Public Property ordemimpressaoexames() As Integer
        Get
            ' ordemimpressaoexames is stored as an Integer code. No ordering is applied by this
            ' class.
            ordemimpressaoexames = mordemimpressaoexames
        End Get
        Set(ByVal value As Integer)
            mordemimpressaoexames = value
        End Set
    End Property
    Public Property saidapadrao() As Integer
        Get
            ' saidapadrao is an Integer code whose meaning belongs to the code that reads it.
            saidapadrao = msaidapadrao
        End Get
        Set(ByVal value As Integer)
            msaidapadrao = value
        End Set
    End Property
    Public Property larguracupom() As Integer
        Get
            ' larguracupom is Integer, so only whole widths can be stored.
            larguracupom = mlarguracupom
        End Get
        Set(ByVal value As Integer)
            mlarguracupom = value
        End Set
    End Property
    Public Property nascimento() As Integer
        Get
            ' nascimento is an Integer here, not a DateTime, and is returned without any
            ' conversion.
            nascimento = mnascimento
        End Get
        Set(ByVal value As Integer)
            mnascimento = value
        End Set
    End Property
    ''' <summary>
    ''' The four margins share one type and carry no unit. Zero, negative or oversized values are
    ''' accepted as given.
    ''' </summary>
    Public Property margemesquerda() As Decimal
        Get
            margemesquerda = mmargemesquerda
        End Get
        Set(ByVal value As Decimal)
            mmargemesquerda = value
        End Set
    End Property
    Public Property margemdireita() As Decimal
        Get
            margemdireita = mmargemdireita
        End Get
        Set(ByVal value As Decimal)
            mmargemdireita = value
        End Set
    End Property
    Public Property margemtopo() As Decimal
        Get
            margemtopo = mmargemtopo
        End Get
        Set(ByVal value As Decimal)
            mmargemtopo = value
        End Set
    End Property
    Public Property margeminferior() As Decimal
        Get
            margeminferior = mmargeminferior
        End Get
        Set(ByVal value As Decimal)
            mmargeminferior = value
        End Set
    End Property
    Public Property cnae() As String
        Get
            ' cnae is text and is returned exactly as stored.
            cnae = mcnae
        End Get
        Set(ByVal value As String)
            mcnae = value
        End Set
    End Property
    Public Property driverpdf() As String
        Get
            ' driverpdf holds a name as text. Nothing checks that anything by that name exists.
            driverpdf = mdriverpdf
        End Get
        Set(ByVal value As String)
            mdriverpdf = value
        End Set
    End Property
    Public Property horarioentrega() As String
        Get
            ' horarioentrega is text. A caller that needs a time must parse it, for example with
            ' DateTime.TryParse, and handle failure itself.
            horarioentrega = mhorarioentrega
        End Get
        Set(ByVal value As String)
            mhorarioentrega = value
        End Set
    End Property
    Public Property pastautilbackup() As String
        Get
            ' pastautilbackup and pastaexportacao are returned as given. Directory.Exists is not
            ' consulted, so a path to a folder that does not exist is accepted.
            pastautilbackup = mpastautilbackup
        End Get
        Set(ByVal value As String)
            mpastautilbackup = value
        End Set
    End Property
    Public Property pastaexportacao() As String
        Get
            pastaexportacao = mpastaexportacao
        End Get
        Set(ByVal value As String)
            mpastaexportacao = value
        End Set
    End Property
    ''' <summary>
    ''' The FTP server, user, password and root path are four independent strings. Setting one does
    ''' not clear or check the others.
    ''' </summary>
    Public Property ftpserver() As String
        Get
            ftpserver = mftpserver
        End Get
        Set(ByVal value As String)
            mftpserver = value
        End Set
    End Property
    Public Property usuarioftp() As String
        Get
            usuarioftp = musuarioftp
        End Get
        Set(ByVal value As String)
            musuarioftp = value
        End Set
    End Property
    Public Property senhaftp() As String
        Get
            ' senhaftp is returned as plain text, exactly as set.
            senhaftp = msenhaftp
        End Get
        Set(ByVal value As String)
            msenhaftp = value
        End Set
    End Property
    Public Property linkpaginaresultados() As String
        Get
            ' linkpaginaresultados is text. No URI parsing happens, so a malformed link is stored
            ' without error.
            linkpaginaresultados = mlinkpaginaresultados
        End Get
        Set(ByVal value As String)
            mlinkpaginaresultados = value
        End Set
    End Property
    Public Property impcupom() As String
        Get
            ' impcupom is a String and is stored apart from larguracupom, which is Integer.
            impcupom = mimpcupom
        End Get
        Set(ByVal value As String)
            mimpcupom = value
        End Set
    End Property
    Public Property pastaarquivosservidor() As String
        Get
            ' pastaarquivosservidor and caminhoraizftp are both paths held as text. No separator
            ' style is enforced, so forward and back slashes are stored as given.
            pastaarquivosservidor = mpastaarquivosservidor
        End Get
        Set(ByVal value As String)
            mpastaarquivosservidor = value
        End Set
    End Property
    Public Property nomewebsiteresultados() As String
        Get
            ' nomewebsiteresultados is a separate field from linkpaginaresultados and siteweb.
            ' Setting one does not touch the others.
            nomewebsiteresultados = mnomewebsiteresultados
        End Get
        Set(ByVal value As String)
            mnomewebsiteresultados = value
        End Set
    End Property
    Public Property caminhoraizftp() As String
        Get
            caminhoraizftp = mcaminhoraizftp
        End Get
        Set(ByVal value As String)
            mcaminhoraizftp = value
        End Set
    End Property
    ''' <summary>
    ''' The web database address, port, user, password and name are separate strings. The port is
    ''' text, like portasmtp, and must be converted by the caller.
    ''' </summary>
    Public Property ipserverweb() As String
        Get
            ipserverweb = mipserverweb
        End Get
        Set(ByVal value As String)
            mipserverweb = value
        End Set
    End Property
    Public Property portabaseweb() As String
        Get
            ' Integer.TryParse returns False for Nothing, so a caller can detect an unset
            ' portabaseweb without catching an exception.
            portabaseweb = mportabaseweb
        End Get
        Set(ByVal value As String)
            mportabaseweb = value
        End Set
    End Property
    Public Property userbancoweb() As String
        Get
            userbancoweb = muserbancoweb
        End Get
        Set(ByVal value As String)
            muserbancoweb = value
        End Set
    End Property
    Public Property pswbancoweb() As String
        Get
            ' pswbancoweb is returned exactly as assigned, like senhaftp and senhaemail.
            pswbancoweb = mpswbancoweb
        End Get
        Set(ByVal value As String)
            mpswbancoweb = value
        End Set
    End Property
    Public Property databasenameweb() As String
        Get
            databasenameweb = mdatabasenameweb
        End Get
        Set(ByVal value As String)
            mdatabasenameweb = value
        End Set
    End Property
    Public Property validade() As DateTime
        Get
            ' DateTime comparisons use ticks and ignore Kind. A Utc value and a Local value with
            ' the same ticks compare equal even though they name different instants, and this
            ' property keeps whatever Kind it was given.
            validade = mvalidade
        End Get
        Set(ByVal value As DateTime)
            mvalidade = value
        End Set
    End Property
    ''' <summary>
    ''' Each header item has a linha and coluna pair held as Decimal, so fractional positions are
    ''' kept. Most also have a rotulo and a tamfont Integer. No position is checked against another,
    ''' so two items can share a spot.
    ''' </summary>
    Public Property linhalogo() As Decimal
        Get
            ' linhalogo returns 0 until set. Together with colunalogo it places the logo at 0,0 on
            ' an unloaded instance.
            linhalogo = mlinhalogo
        End Get
        Set(ByVal value As Decimal)
            mlinhalogo = value
        End Set
    End Property
    Public Property linhafantasia() As Decimal
        Get
            ' linhafantasia and colunafantasia are stored separately from tamfontfantasia and
            ' impfantasia. Changing the position does not affect the size or the option.
            linhafantasia = mlinhafantasia
        End Get
        Set(ByVal value As Decimal)
            mlinhafantasia = value
        End Set
    End Property
    Public Property colunafantasia() As Decimal
        Get
            colunafantasia = mcolunafantasia
        End Get
        Set(ByVal value As Decimal)
            mcolunafantasia = value
        End Set
    End Property
    ''' <summary>
    ''' This is the column for the logo, paired with linhalogo above even though it is declared
    ''' after the fantasia pair.
    ''' </summary>
    Public Property colunalogo() As Decimal
        Get
            colunalogo = mcolunalogo
        End Get
        Set(ByVal value As Decimal)
            mcolunalogo = value
        End Set
    End Property
    Public Property linhaendereco() As Decimal
        Get
            linhaendereco = mlinhaendereco
        End Get
        Set(ByVal value As Decimal)
            mlinhaendereco = value
        End Set
    End Property
    Public Property colunaendereco() As Decimal
        Get
            colunaendereco = mcolunaendereco
        End Get
        Set(ByVal value As Decimal)
            mcolunaendereco = value
        End Set
    End Property
    Public Property linhatelefone() As Decimal
        Get
            linhatelefone = mlinhatelefone
        End Get
        Set(ByVal value As Decimal)
            mlinhatelefone = value
        End Set
    End Property
    Public Property colunatelefone() As Decimal
        Get
            colunatelefone = mcolunatelefone
        End Get
        Set(ByVal value As Decimal)
            mcolunatelefone = value
        End Set
    End Property
    Public Property linhart() As Decimal
        Get
            linhart = mlinhart
        End Get
        Set(ByVal value As Decimal)
            mlinhart = value
        End Set
    End Property
    Public Property colunart() As Decimal
        Get
            colunart = mcolunart
        End Get
        Set(ByVal value As Decimal)
            mcolunart = value
        End Set
    End Property
    Public Property linharegistro() As Decimal
        Get
            linharegistro = mlinharegistro
        End Get
        Set(ByVal value As Decimal)
            mlinharegistro = value
        End Set
    End Property
    Public Property colunaregistro() As Decimal
        Get
            colunaregistro = mcolunaregistro
        End Get
        Set(ByVal value As Decimal)
            mcolunaregistro = value
        End Set
    End Property
    Public Property linhapaciente() As Decimal
        Get
            linhapaciente = mlinhapaciente
        End Get
        Set(ByVal value As Decimal)
            mlinhapaciente = value
        End Set
    End Property
    Public Property colunapaciente() As Decimal
        Get
            colunapaciente = mcolunapaciente
        End Get
        Set(ByVal value As Decimal)
            mcolunapaciente = value
        End Set
    End Property
    ''' <summary>
    ''' rotulo values are Integer, not Boolean. The meaning of each value is set by the code that
    ''' reads it, so any Integer is accepted here.
    ''' </summary>
    Public Property rotulopaciente() As Integer
        Get
            rotulopaciente = mrotulopaciente
        End Get
        Set(ByVal value As Integer)
            mrotulopaciente = value
        End Set
    End Property
    Public Property impfantasia() As Integer
        Get
            ' impfantasia is Integer, not Boolean, so values other than 0 and 1 are kept as given.
            impfantasia = mimpfantasia
        End Get
        Set(ByVal value As Integer)
            mimpfantasia = value
        End Set
    End Property
    Public Property linhaidade() As Decimal
        Get
            linhaidade = mlinhaidade
        End Get
        Set(ByVal value As Decimal)
            mlinhaidade = value
        End Set
    End Property
    Public Property colunaidade() As Decimal
        Get
            colunaidade = mcolunaidade
        End Get
        Set(ByVal value As Decimal)
            mcolunaidade = value
        End Set
    End Property
    Public Property rotuloidade() As Integer
        Get
            rotuloidade = mrotuloidade
        End Get
        Set(ByVal value As Integer)
            mrotuloidade = value
        End Set
    End Property
    Public Property linhacodigo() As Decimal
        Get
            ' linhacodigo, colunacodigo and rotulocodigo form one item's triple, each stored on
            ' its own.
            linhacodigo = mlinhacodigo
        End Get
        Set(ByVal value As Decimal)
            mlinhacodigo = value
        End Set
    End Property
    Public Property colunacodigo() As Decimal
        Get
            colunacodigo = mcolunacodigo
        End Get
        Set(ByVal value As Decimal)
            mcolunacodigo = value
        End Set
    End Property
    Public Property rotulocodigo() As Integer
        Get
            rotulocodigo = mrotulocodigo
        End Get
        Set(ByVal value As Integer)
            mrotulocodigo = value
        End Set
    End Property
    Public Property linhamedico() As Decimal
        Get
            ' linhamedico, colunamedico and rotulomedico follow the same pattern of two Decimals
            ' and one Integer.
            linhamedico = mlinhamedico
        End Get
        Set(ByVal value As Decimal)
            mlinhamedico = value
        End Set
    End Property
    Public Property colunamedico() As Decimal
        Get
            colunamedico = mcolunamedico
        End Get
        Set(ByVal value As Decimal)
            mcolunamedico = value
        End Set
    End Property
    Public Property rotulomedico() As Integer
        Get
            rotulomedico = mrotulomedico
        End Get
        Set(ByVal value As Integer)
            mrotulomedico = value
        End Set
    End Property
    Public Property linhasexo() As Decimal
        Get
            linhasexo = mlinhasexo
        End Get
        Set(ByVal value As Decimal)
            mlinhasexo = value
        End Set
    End Property
    Public Property colunasexo() As Decimal
        Get
            colunasexo = mcolunasexo
        End Get
        Set(ByVal value As Decimal)
            mcolunasexo = value
        End Set
    End Property
    Public Property rotulosexo() As Integer
        Get
            rotulosexo = mrotulosexo
        End Get
        Set(ByVal value As Integer)
            mrotulosexo = value
        End Set
    End Property
    Public Property linhadata() As Decimal
        Get
            linhadata = mlinhadata
        End Get
        Set(ByVal value As Decimal)
            mlinhadata = value
        End Set
    End Property
    Public Property colunadata() As Decimal
        Get
            colunadata = mcolunadata
        End Get
        Set(ByVal value As Decimal)
            mcolunadata = value
        End Set
    End Property
    Public Property rotulodata() As Integer
        Get
            rotulodata = mrotulodata
        End Get
        Set(ByVal value As Integer)
            mrotulodata = value
        End Set
    End Property
    Public Property linhaconvenio() As Decimal
        Get
            linhaconvenio = mlinhaconvenio
        End Get
        Set(ByVal value As Decimal)
            mlinhaconvenio = value
        End Set
    End Property
    Public Property colunaconvenio() As Decimal
        Get
            colunaconvenio = mcolunaconvenio
        End Get
        Set(ByVal value As Decimal)
            mcolunaconvenio = value
        End Set
    End Property
    Public Property rotuloconvenio() As Integer
        Get
            rotuloconvenio = mrotuloconvenio
        End Get
        Set(ByVal value As Integer)
            mrotuloconvenio = value
        End Set
    End Property
    Public Property rotulorg() As Integer
        Get
            ' rotulorg and rotulomatricula are declared apart from their position pairs, linharg
            ' and linhamatricula, which come further down. Declaration order has no effect on
            ' behaviour.
            rotulorg = mrotulorg
        End Get
        Set(ByVal value As Integer)
            mrotulorg = value
        End Set
    End Property
    Public Property rotulomatricula() As Integer
        Get
            rotulomatricula = mrotulomatricula
        End Get
        Set(ByVal value As Integer)
            mrotulomatricula = value
        End Set
    End Property
    ''' <summary>
    ''' Font sizes are whole numbers. A value of 0, the default when unset, is passed on as is.
    ''' </summary>
    Public Property tamfontassinatura() As Integer
        Get
            tamfontassinatura = mtamfontassinatura
        End Get
        Set(ByVal value As Integer)
            mtamfontassinatura = value
        End Set
    End Property
    Public Property tamfontfantasia() As Integer
        Get
            ' tamfontfantasia, tamfontendereco and the other tamfont properties each return their
            ' own Integer, with no shared default or minimum.
            tamfontfantasia = mtamfontfantasia
        End Get
        Set(ByVal value As Integer)
            mtamfontfantasia = value
        End Set
    End Property
    Public Property tamfontendereco() As Integer
        Get
            tamfontendereco = mtamfontendereco
        End Get
        Set(ByVal value As Integer)
            mtamfontendereco = value
        End Set
    End Property
    Public Property tamfonttelefone() As Integer
        Get
            tamfonttelefone = mtamfonttelefone
        End Get
        Set(ByVal value As Integer)
            mtamfonttelefone = value
        End Set
    End Property
    Public Property tamfontrt() As Integer
        Get
            tamfontrt = mtamfontrt
        End Get
        Set(ByVal value As Integer)
            mtamfontrt = value
        End Set
    End Property
    Public Property tamfontnumreg() As Integer
        Get
            tamfontnumreg = mtamfontnumreg
        End Get
        Set(ByVal value As Integer)
            mtamfontnumreg = value
        End Set
    End Property
    Public Property tamfontidentificacao() As Integer
        Get
            tamfontidentificacao = mtamfontidentificacao
        End Get
        Set(ByVal value As Integer)
            mtamfontidentificacao = value
        End Set
    End Property
    Public Property linhaplano() As Decimal
        Get
            ' linhaplano, colunaplano and rotuloplano make up another triple, stored independently
            ' like the others.
            linhaplano = mlinhaplano
        End Get
        Set(ByVal value As Decimal)
            mlinhaplano = value
        End Set
    End Property
    Public Property colunaplano() As Decimal
        Get
            colunaplano = mcolunaplano
        End Get
        Set(ByVal value As Decimal)
            mcolunaplano = value
        End Set
    End Property
    Public Property rotuloplano() As Integer
        Get
            rotuloplano = mrotuloplano
        End Get
        Set(ByVal value As Integer)
            mrotuloplano = value
        End Set
    End Property
    Public Property impnomeabaixologo() As Integer
        Get
            ' impnomeabaixologo is an Integer option and does not read or move linhalogo or
            ' colunalogo.
            impnomeabaixologo = mimpnomeabaixologo
        End Get
        Set(ByVal value As Integer)
            mimpnomeabaixologo = value
        End Set
    End Property
    Public Property linhalogradouro() As Decimal
        Get
            ' linhalogradouro and the other address-part positions exist alongside linhaendereco
            ' and colunaendereco. Nothing here chooses between the whole address and its parts, so
            ' both sets can be filled.
            linhalogradouro = mlinhalogradouro
        End Get
        Set(ByVal value As Decimal)
            mlinhalogradouro = value
        End Set
    End Property
    Public Property colunalogradouro() As Decimal
        Get
            colunalogradouro = mcolunalogradouro
        End Get
        Set(ByVal value As Decimal)
            mcolunalogradouro = value
        End Set
    End Property
    Public Property linhabairrocidadeuf() As Decimal
        Get
            linhabairrocidadeuf = mlinhabairrocidadeuf
        End Get
        Set(ByVal value As Decimal)
            mlinhabairrocidadeuf = value
        End Set
    End Property
    Public Property colunabairrocidadeuf() As Decimal
        Get
            colunabairrocidadeuf = mcolunabairrocidadeuf
        End Get
        Set(ByVal value As Decimal)
            mcolunabairrocidadeuf = value
        End Set
    End Property
    Public Property linhacep() As Decimal
        Get
            linhacep = mlinhacep
        End Get
        Set(ByVal value As Decimal)
            mlinhacep = value
        End Set
    End Property
    Public Property colunacep() As Decimal
        Get
            colunacep = mcolunacep
        End Get
        Set(ByVal value As Decimal)
            mcolunacep = value
        End Set
    End Property
    Public Property linhapontoref() As Decimal
        Get
            linhapontoref = mlinhapontoref
        End Get
        Set(ByVal value As Decimal)
            mlinhapontoref = value
        End Set
    End Property
    Public Property colunapontoref() As Decimal
        Get
            colunapontoref = mcolunapontoref
        End Get
        Set(ByVal value As Decimal)
            mcolunapontoref = value
        End Set
    End Property
    Public Property linhasite() As Decimal
        Get
            linhasite = mlinhasite
        End Get
        Set(ByVal value As Decimal)
            mlinhasite = value
        End Set
    End Property
    Public Property colunasite() As Decimal
        Get
            colunasite = mcolunasite
        End Get
        Set(ByVal value As Decimal)
            mcolunasite = value
        End Set
    End Property
    Public Property linhaemail() As Decimal
        Get
            linhaemail = mlinhaemail
        End Get
        Set(ByVal value As Decimal)
            mlinhaemail = value
        End Set
    End Property
    Public Property colunaemail() As Decimal
        Get
            colunaemail = mcolunaemail
        End Get
        Set(ByVal value As Decimal)
            mcolunaemail = value
        End Set
    End Property
    Public Property tamfontsite() As Integer
        Get
            ' tamfontsite is declared before tamfontlogradouro, although its field comes later.
            ' Order of declaration does not change behaviour.
            tamfontsite = mtamfontsite
        End Get
        Set(ByVal value As Integer)
            mtamfontsite = value
        End Set
    End Property
    Public Property tamfontlogradouro() As Integer
        Get
            tamfontlogradouro = mtamfontlogradouro
        End Get
        Set(ByVal value As Integer)
            mtamfontlogradouro = value
        End Set
    End Property
    Public Property tamfontbairrocidadeuf() As Integer
        Get
            tamfontbairrocidadeuf = mtamfontbairrocidadeuf
        End Get
        Set(ByVal value As Integer)
            mtamfontbairrocidadeuf = value
        End Set
    End Property
    Public Property tamfontcep() As Integer
        Get
            tamfontcep = mtamfontcep
        End Get
        Set(ByVal value As Integer)
            mtamfontcep = value
        End Set
    End Property
    Public Property tamfontpontoref() As Integer
        Get
            tamfontpontoref = mtamfontpontoref
        End Get
        Set(ByVal value As Integer)
            mtamfontpontoref = value
        End Set
    End Property
    Public Property tamfontemail() As Integer
        Get
            tamfontemail = mtamfontemail
        End Get
        Set(ByVal value As Integer)
            mtamfontemail = value
        End Set
    End Property
    ''' <summary>
    ''' This is an Integer count with a default of 0 when not loaded.
    ''' </summary>
    Public Property espacoaposcab() As Integer
        Get
            espacoaposcab = mespacoaposcab
        End Get
        Set(ByVal value As Integer)
            mespacoaposcab = value
        End Set
    End Property
    ''' <summary>
    ''' This is an Integer count, defaulting to 0. A negative value is stored without complaint.
    ''' </summary>
    Public Property qtdhistorico() As Integer
        Get
            qtdhistorico = mqtdhistorico
        End Get
        Set(ByVal value As Integer)
            mqtdhistorico = value
        End Set
    End Property
    Public Property linhacnpj() As Decimal
        Get
            ' linhacnpj and colunacnpj form a Decimal pair that starts at 0,0, like every other
            ' unloaded position.
            linhacnpj = mlinhacnpj
        End Get
        Set(ByVal value As Decimal)
            mlinhacnpj = value
        End Set
    End Property
    Public Property colunacnpj() As Decimal
        Get
            colunacnpj = mcolunacnpj
        End Get
        Set(ByVal value As Decimal)
            mcolunacnpj = value
        End Set
    End Property
    Public Property linharg() As Decimal
        Get
            ' linharg and colunarg pair with rotulorg, which is declared earlier in the class.
            linharg = mlinharg
        End Get
        Set(ByVal value As Decimal)
            mlinharg = value
        End Set
    End Property
    Public Property colunarg() As Decimal
        Get
            colunarg = mcolunarg
        End Get
        Set(ByVal value As Decimal)
            mcolunarg = value
        End Set
    End Property
    Public Property linhamatricula() As Decimal
        Get
            linhamatricula = mlinhamatricula
        End Get
        Set(ByVal value As Decimal)
            mlinhamatricula = value
        End Set
    End Property
    Public Property colunamatricula() As Decimal
        Get
            colunamatricula = mcolunamatricula
        End Get
        Set(ByVal value As Decimal)
            mcolunamatricula = value
        End Set
    End Property
    ''' <summary>
    ''' This is the font size for the CNPJ line, paired with linhacnpj and colunacnpj above.
    ''' </summary>
    Public Property tamfontecnpj() As Integer
        Get
            tamfontecnpj = mtamfontecnpj
        End Get
        Set(ByVal value As Integer)
            mtamfontecnpj = value
        End Set
    End Property

    ''' <summary>
    ''' This holds one text value, separate from the four numbered slots that follow.
    ''' </summary>
    Public Property tmpfoto01() As String
        Get
            ' tmpfoto01 returns Nothing until assigned and does not read any of the numbered photo
            ' slots.
            tmpfoto01 = mtmpfoto01
        End Get
        Set(ByVal value As String)
            mtmpfoto01 = value
        End Set
    End Property
    ''' <summary>
    ''' There are four photo slots, each an Integer foto0N matched by suffix with a path
    ''' arquivofotoN. Setting one side does not update the other.
    ''' </summary>
    Public Property foto01() As Integer
        Get
            foto01 = mfoto01
        End Get
        Set(ByVal value As Integer)
            mfoto01 = value
        End Set
    End Property
    Public Property foto02() As Integer
        Get
            ' foto02 to foto04 behave the same way as foto01, each returning 0 until assigned.
            foto02 = mfoto02
        End Get
        Set(ByVal value As Integer)
            mfoto02 = value
        End Set
    End Property
    Public Property foto03() As Integer
        Get
            foto03 = mfoto03
        End Get
        Set(ByVal value As Integer)
            mfoto03 = value
        End Set
    End Property
    Public Property foto04() As Integer
        Get
            foto04 = mfoto04
        End Get
        Set(ByVal value As Integer)
            mfoto04 = value
        End Set
    End Property
    Public Property arquivofoto1() As String
        Get
            ' arquivofoto1 is a path as text. File.Exists is not consulted, so a path to a file
            ' that does not exist is kept.
            arquivofoto1 = marquivofoto1
        End Get
        Set(ByVal value As String)
            marquivofoto1 = value
        End Set
    End Property
    Public Property arquivofoto2() As String
        Get
            arquivofoto2 = marquivofoto2
        End Get
        Set(ByVal value As String)
            marquivofoto2 = value
        End Set
    End Property
    Public Property arquivofoto3() As String
        Get
            arquivofoto3 = marquivofoto3
        End Get
        Set(ByVal value As String)
            marquivofoto3 = value
        End Set
    End Property
    Public Property arquivofoto4() As String
        Get
            arquivofoto4 = marquivofoto4
        End Get
        Set(ByVal value As String)
            marquivofoto4 = value
        End Set
    End Property

    ''' <summary>
    ''' This is a Double, unlike the Integer counts elsewhere in this class. Whole values above the
    ''' Integer range fit, and a fractional value is stored as given.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            ' Whole numbers are exact in a Double only up to 9007199254740992. Storing
            ' 9007199254740993 gives back 9007199254740992, and sums of fractions such as 0.1 +
            ' 0.2 are not exactly 0.3.
            NumRegistros = mNumRegistros
        End Get
        Set(ByVal Value As Double)
            ' VB ignores case in identifiers, so Value here and value in the earlier setters are
            ' the same kind of parameter. The capital letter has no effect.
            mNumRegistros = Value
        End Set
    End Property
    ''' <summary>
    ''' The SMS message texts are held as given. No length limit or placeholder check is done here.
    ''' </summary>
    Public Property smsorcamento() As String
        Get
            ' smsorcamento returns Nothing until assigned. A caller measuring its length must
            ' handle that first.
            smsorcamento = msmsorcamento
        End Get
        Set(ByVal Value As String)
            msmsorcamento = Value
        End Set
    End Property
    Public Property smscobranca() As String
        Get
            smscobranca = msmscobranca
        End Get
        Set(ByVal Value As String)
            msmscobranca = Value
        End Set
    End Property
    Public Property smscoleta() As String
        Get
            smscoleta = msmscoleta
        End Get
        Set(ByVal Value As String)
            msmscoleta = Value
        End Set
    End Property
    Public Property smsentrega() As String
        Get
            smsentrega = msmsentrega
        End Get
        Set(ByVal Value As String)
            msmsentrega = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the company number used for SMS, kept apart from celular above. The two are not
    ''' synchronised.
    ''' </summary>
    Public Property celularempresasms() As String
        Get
            celularempresasms = mcelularempresasms
        End Get
        Set(ByVal Value As String)
            mcelularempresasms = Value
        End Set
    End Property

    Public Property copiasms() As Boolean
        Get
            ' copiasms only holds the flag and sends nothing.
            copiasms = mcopiasms
        End Get
        Set(ByVal Value As Boolean)
            mcopiasms = Value
        End Set
    End Property
    Public Property paginarconsultapedidos() As Boolean
        Get
            ' paginarconsultapedidos is a Boolean that starts as False.
            paginarconsultapedidos = mpaginarconsultapedidos
        End Get
        Set(ByVal Value As Boolean)
            mpaginarconsultapedidos = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a Decimal, so a fractional interval is kept exactly. The unit is set by the code
    ''' that reads it.
    ''' </summary>
    Public Property intervalosms() As Decimal
        Get
            ' intervalosms is 0 until assigned. Dividing a Decimal by it then throws
            ' DivideByZeroException, unlike Double, which would give infinity.
            intervalosms = mintervalosms
        End Get
        Set(ByVal Value As Decimal)
            mintervalosms = Value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is accepted. The meaning of each value is set by the code that reads it.
    ''' </summary>
    Public Property metodoenviosms() As Integer
        Get
            metodoenviosms = mmetodoenviosms
        End Get
        Set(ByVal Value As Integer)
            mmetodoenviosms = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted. The meaning of each value is set by the code that reads it.
    ''' </summary>
    Public Property metodoarmazenamento() As Integer
        Get
            metodoarmazenamento = mmetodoarmazenamento
        End Get
        Set(ByVal Value As Integer)
            mmetodoarmazenamento = Value
        End Set
    End Property

    ''' <summary>
    ''' The key, user and password values come in sets numbered 1 to 3. Properties with the same
    ''' suffix belong together, and nothing here keeps a set complete.
    ''' </summary>
    Public Property chavesms1() As String
        Get
            ' chavesms1 returns Nothing until set. Reading it says nothing about whether
            ' usuariosms1 or senhausuariosms1 have been assigned.
            chavesms1 = mchavesms1
        End Get
        Set(ByVal Value As String)
            mchavesms1 = Value
        End Set
    End Property
    Public Property chavesms2() As String
        Get
            ' chavesms2 is stored and returned without reference to chavesms1 or chavesms3.
            chavesms2 = mchavesms2
        End Get
        Set(ByVal Value As String)
            mchavesms2 = Value
        End Set
    End Property
    Public Property chavesms3() As String
        Get
            ' chavesms3 starts as Nothing like the other two keys.
            chavesms3 = mchavesms3
        End Get
        Set(ByVal Value As String)
            mchavesms3 = Value
        End Set
    End Property

    Public Property usuariosms1() As String
        Get
            ' usuariosms1 belongs to the set numbered 1 by suffix only. No code here ties it to
            ' chavesms1.
            usuariosms1 = musuariosms1
        End Get
        Set(ByVal Value As String)
            musuariosms1 = Value
        End Set
    End Property
    Public Property usuariosms2() As String
        Get
            usuariosms2 = musuariosms2
        End Get
        Set(ByVal Value As String)
            musuariosms2 = Value
        End Set
    End Property
    Public Property usuariosms3() As String
        Get
            usuariosms3 = musuariosms3
        End Get
        Set(ByVal Value As String)
            musuariosms3 = Value
        End Set
    End Property
    Public Property senhausuariosms1() As String
        Get
            ' senhausuariosms1 is returned exactly as assigned, with no encoding applied.
            senhausuariosms1 = msenhausuariosms1
        End Get
        Set(ByVal Value As String)
            msenhausuariosms1 = Value
        End Set
    End Property
    Public Property senhausuariosms2() As String
        Get
            ' senhausuariosms2 behaves the same way as senhausuariosms1, starting as Nothing.
            senhausuariosms2 = msenhausuariosms2
        End Get
        Set(ByVal Value As String)
            msenhausuariosms2 = Value
        End Set
    End Property
End Class
