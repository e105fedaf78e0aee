Imports MySql.Data.MySqlClient

Partial Public Class clnParametros
    ''' <summary>
    ''' One row of system settings. Every property is a plain get/set over its private field, with
    ''' no validation, trimming or change notice; only etiquetapadrao converts on the way in and
    ''' out. Until assigned, numbers read 0, flags read False, strings read Nothing and validade
    ''' reads Date.MinValue, so callers must handle unloaded values themselves.
    ''' </summary>
    Private midparametro As Integer  'chave primaria da tabela   
    ''' <summary>
    ''' Integer that holds 0 until something assigns it, so a stored 0 and a never-loaded value look
    ''' the same to any reader.
    ''' </summary>
    Private midempresa As Integer
    ''' <summary>
    ''' Backing field for nomerazao. It starts as Nothing, so calling .Length or .Trim on it before
    ''' a load raises NullReferenceException; String.IsNullOrEmpty handles both the unloaded and the
    ''' blank case.
    ''' </summary>
    Private mnomerazao As String  'Nome da empresa
    Private mnomefantasia As String
    ''' <summary>
    ''' Kept as text rather than a number, so leading zeros and any punctuation typed by the user
    ''' survive; a numeric type would turn "00123" into 123.
    ''' </summary>
    Private mcnpj As String
    ''' <summary>
    ''' The address is held as separate text parts (street, number, district, complement, reference,
    ''' city, postal code, state), each set on its own. None of them is required to be filled when
    ''' another one is.
    ''' </summary>
    Private mlogradouro As String
    Private mnumero As String
    Private mbairro As String
    Private mcomplemento As String
    Private mpontoreferencia As String
    Private mmunicipio As String
    ''' <summary>
    ''' Text, for the same reason as mcnpj: as an Integer, "01001000" would become 1001000 and lose
    ''' its leading zero.
    ''' </summary>
    Private mcep As String
    ''' <summary>
    ''' No length or case check is made, so a two-letter code, a full state name or Nothing are all
    ''' stored as given.
    ''' </summary>
    Private muf As String
    ''' <summary>
    ''' Phone numbers are text, so formatting such as parentheses, spaces and dashes is kept exactly
    ''' as entered and is not normalised here.
    ''' </summary>
    Private mtelefone As String 'Telefone Principal       
    Private mcelular As String
    Private mfax As String 'Fax da empresa       
    ''' <summary>
    ''' State and municipal registrations are two independent text values; one may be filled while
    ''' the other stays Nothing.
    ''' </summary>
    Private minscestadual As String
    Private minscmunicipal As String
    Private memailprincipal As String 'E_mail da Empresa       
    Private msiteweb As String
    ''' <summary>
    ''' Versions are kept as text. An ordinal string comparison puts "10" before "9", so compare
    ''' them as numbers or parts, not as strings.
    ''' </summary>
    Private mversaosistema As String
    ''' <summary>
    ''' Second version string, held apart from mversaosistema. Setting one does not change the
    ''' other, so any check that they match is left to the code that reads both.
    ''' </summary>
    Private mversaobanco As String
    ''' <summary>
    ''' Boolean defaults to False, so an instance that was never loaded behaves as if CPF/CNPJ
    ''' checking were turned off.
    ''' </summary>
    Private mvalidarcpfcnpj As Boolean
    ''' <summary>
    ''' Integer count that defaults to 0. Adding 0 days to a date leaves it unchanged, and a
    ''' negative value would move a date backwards, since nothing here limits the range.
    ''' </summary>
    Private mprazovalidadeorcamento As Integer
    ''' <summary>
    ''' Integer code, 0 until assigned; its meaning is decided by the code that reads it.
    ''' </summary>
    Private mperfil As Integer
    ''' <summary>
    ''' Server name text; Nothing until loaded, and not checked for format or reachability here.
    ''' </summary>
    Private msmtpserver As String
    ''' <summary>
    ''' The port is held as text, so nothing checks that it is numeric or in 1–65535. It must be
    ''' converted before use where an Integer port is expected.
    ''' </summary>
    Private mportasmtp As String
    ''' <summary>
    ''' The mail settings (address, login, password, display name) are four separate strings, so a
    ''' partly filled set is possible and has to be checked before sending.
    ''' </summary>
    Private memail As String
    Private musuarioemail As String
    Private msenhaemail As String
    Private mnomeusuarioemail As String

    ''' <summary>
    ''' Text stored exactly as given; no format or checksum test is made here.
    ''' </summary>
    Private mchaveproduto As String
    ''' <summary>
    ''' Colours are plain strings whose format is not checked here. A bad value only shows up where
    ''' it is turned into a Color.
    ''' </summary>
    Private mcorfundoformularios As String
    ''' <summary>
    ''' Second colour string, independent of mcorfundoformularios; setting one does not affect the
    ''' other.
    ''' </summary>
    Private mcorfundoformulariopesquisa As String
    Private mcordestaquecampo As String
    Private mcorpadraocampo As String
    ''' <summary>
    ''' Integer count defaulting to 0, with no lower or upper bound.
    ''' </summary>
    Private mqtdws As Integer
    ''' <summary>
    ''' Boolean, False until loaded.
    ''' </summary>
    Private maberturacaixa As Boolean

    ''' <summary>
    ''' This flag is separate from mportasmtp; turning it on does not change the stored port, so the
    ''' two must be kept consistent by whoever edits them.
    ''' </summary>
    Private musarssl As Boolean
    ''' <summary>
    ''' The Saturday, Sunday and holiday flags are independent Booleans. All three start False, and
    ''' any combination can be stored.
    ''' </summary>
    Private mtrabsabados As Boolean
    Private mtrabdomingos As Boolean
    ''' <summary>
    ''' A separate Boolean from maberturacaixa; either can be True without the other.
    ''' </summary>
    Private matualizarcaixa As Boolean
    Private mtrabferiados As Boolean
    ''' <summary>
    ''' Boolean, False until loaded.
    ''' </summary>
    Private meassinatura As Boolean
    Private musarcabecalho As Boolean

    ''' <summary>
    ''' These two Booleans are independent, so both may be True at the same time, and nothing here
    ''' chooses between them.
    ''' </summary>
    Private mfichamestreporsecao As Boolean
    Private mfichamestreresumo As Boolean

    ''' <summary>
    ''' Boolean separate from musarcabecalho; it can be True while the header flag is False.
    ''' </summary>
    Private mmostrafotocabecalho As Boolean
    ''' <summary>
    ''' These requirement flags are independent of mvalidarcpfcnpj; requiring a CPF and validating
    ''' it are two different switches.
    ''' </summary>
    Private mobrigarcpf As Boolean
    Private mobrigarendereco As Boolean
    Private mconfirmacaoftp As Boolean
    Private musarfontepadraonomexame As Boolean
    Private mrtrodape As Boolean

    ''' <summary>
    ''' Boolean, False until loaded.
    ''' </summary>
    Private musarprotocolo As Boolean
    Private musarcabinstituicoes As Boolean

    ''' <summary>
    ''' Integer id that defaults to 0. A 0 cannot be told apart from an explicitly stored 0, so
    ''' readers that treat 0 as "none" depend on that convention.
    ''' </summary>
    Private midpostocoletapadrao As Integer
    Private mimportarprepedidos As Boolean
    ''' <summary>
    ''' Integer number of days with no range check; 0 and negatives are kept as given.
    ''' </summary>
    Private mprazovenctoaposentrega As Integer
    Private mlogaracesso As Boolean
    ''' <summary>
    ''' The accounting, label and default-agreement ids are plain Integers, each 0 until assigned,
    ''' with no link checked between them.
    ''' </summary>
    Private midcontabil As Integer
    Private midetiqueta As Integer

    Private midconveniopadrao As Integer
    'Mensagem em destaque nos laudos
    Private mmsgrodapelaudos As String
    'Mensagem destaque no recibo do pedido
    Private mmsgrodaperecibopedido As String

    ''' <summary>
    ''' Decimal keeps rates such as 0.1 or 2.5 exact, where Double would store 0.1 as
    ''' 0.1000000000000000055…. That matters when the rate is multiplied into money amounts.
    ''' </summary>
    Private mjurospadrao As Decimal
    Private mmultapadrao As Decimal

    ''' <summary>
    ''' Text code stored as given, so leading zeros are preserved.
    ''' </summary>
    Private mcnes As String
    ''' <summary>
    ''' Integer ids, 0 until assigned; nothing here checks that they point to an existing record.
    ''' </summary>
    Private midconselho As Integer
    Private midsus As Integer

    ''' <summary>
    ''' Council number and council state are text. The state here is separate from muf, so the
    ''' company state and the council state can differ.
    ''' </summary>
    Private mnumeroconselho As String
    Private mufconselho As String
    ''' <summary>
    ''' A single path string, stored apart from marquivofoto1 to marquivofoto4; nothing checks that
    ''' the file exists.
    ''' </summary>
    Private marquivofoto As String

    Private mendereco As String
    ''' <summary>
    ''' Integer id, 0 until assigned.
    ''' </summary>
    Private midfuncionariort As Integer
    ''' <summary>
    ''' These settings are Integer codes, not Boolean. Any Integer is accepted, including negatives,
    ''' and their meaning is decided only by the code that reads them.
    ''' </summary>
    Private magruparassinaturas As Integer
    ''' <summary>
    ''' Integer code like magruparassinaturas: any value, including negatives, is stored.
    ''' </summary>
    Private magruparendereco As Integer
    ''' <summary>
    ''' Stored as text although etiquetapadrao exposes it as Integer. See that property for the
    ''' conversion rules.
    ''' </summary>
    Private metiquetapadrao As String
    ''' <summary>
    ''' This group of print and entry options holds Integer codes rather than Booleans. A reader
    ''' that tests "= 1" and one that tests "&lt;&gt; 0" give different answers for a value such as
    ''' 2.
    ''' </summary>
    Private mmodosimplificado As Integer
    Private mdigitarprimeiroexame As Integer
    Private mimprimirliberacao As Integer
    Private mimprimircns As Integer
    Private mmostrarcod As Integer
    Private mordemimpressaoexames As Integer

    ''' <summary>
    ''' Integer codes and sizes, each 0 until loaded, with no range check.
    ''' </summary>
    Private msaidapadrao As Integer
    Private mlarguracupom As Integer
    Private mnascimento As Integer

    ''' <summary>
    ''' Margins are Decimal, so fractional values like 1.5 are kept exactly. No range check is made,
    ''' so negative or oversized margins pass through unchanged.
    ''' </summary>
    Private mmargemesquerda As Decimal
    Private mmargemdireita As Decimal
    Private mmargemtopo As Decimal
    Private mmargeminferior As Decimal

    ''' <summary>
    ''' Text values stored unchanged. The delivery time is a string, not a TimeSpan, so "8:00" and
    ''' "08h" are both accepted and any parsing is up to the reader.
    ''' </summary>
    Private mcnae As String
    Private mdriverpdf As String
    Private mhorarioentrega As String

    ''' <summary>
    ''' Folder and server strings, each Nothing until set.
    ''' </summary>
    Private mpastautilbackup As String
    Private mpastaexportacao As String
    Private mftpserver As String

    ''' <summary>
    ''' FTP login and password are two separate strings; a login with no password, or the reverse,
    ''' can be stored.
    ''' </summary>
    Private musuarioftp As String
    Private msenhaftp As String
    ''' <summary>
    ''' Link text stored as given, with no URL format check.
    ''' </summary>
    Private mlinkpaginaresultados As String

    ''' <summary>
    ''' Text, Nothing until set.
    ''' </summary>
    Private mimpcupom As String

    'Configurações do acesso com pastas compartilhadas
    Private mpastaarquivosservidor As String
    ''' <summary>
    ''' Text names and paths, each set on its own.
    ''' </summary>
    Private mnomewebsiteresultados As String
    Private mcaminhoraizftp As String

    ''' <summary>
    ''' The five web database fields are all text, including the port, so any conversion to a number
    ''' happens in the code that builds the connection.
    ''' </summary>
    Private mipserverweb As String
    Private mportabaseweb As String
    Private muserbancoweb As String
    Private mpswbancoweb As String
    Private mdatabasenameweb As String

    ''' <summary>
    ''' Defaults to Date.MinValue (01/01/0001) until set. Any "is it still valid" test against today
    ''' therefore treats an unloaded value as already expired.
    ''' </summary>
    Private mvalidade As Date

    ''' <summary>
    ''' Header layout: each printed item has a row (linha) and column (coluna) position kept as
    ''' Decimal. No check is made for overlap, for order, or for values outside the page.
    ''' </summary>
    Private mlinhalogo As Decimal
    ''' <summary>
    ''' Each header item keeps its row and column in two separate fields, so moving an item means
    ''' setting both; setting only one leaves the other at its old value or at 0.
    ''' </summary>
    Private mcolunalogo As Decimal
    Private mlinhafantasia As Decimal
    Private mcolunafantasia As Decimal
    Private mlinhaendereco As Decimal
    Private mcolunaendereco As Decimal
    Private mlinhatelefone As Decimal
    Private mcolunatelefone As Decimal
    ''' <summary>
    ''' Same row/column Decimal pair pattern as the items above.
    ''' </summary>
    Private mlinhart As Decimal
    Private mcolunart As Decimal
    Private mlinharegistro As Decimal
    Private mcolunaregistro As Decimal

    ''' <summary>
    ''' Patient-related items add an Integer rotulo code to the row/column pair, so each of these
    ''' items is described by three fields.
    ''' </summary>
    Private mlinhapaciente As Decimal
    Private mcolunapaciente As Decimal
    ''' <summary>
    ''' rotulo* values are Integer codes that sit beside the row and column of the same field. Like
    ''' the other codes, any Integer is accepted.
    ''' </summary>
    Private mrotulopaciente As Integer
    ''' <summary>
    ''' Integer code, not a position, sitting among the position fields.
    ''' </summary>
    Private mimpfantasia As Integer
    ''' <summary>
    ''' Same three-field pattern: Decimal row, Decimal column, Integer code.
    ''' </summary>
    Private mlinhaidade As Decimal
    Private mcolunaidade As Decimal
    Private mrotuloidade As Integer
    Private mlinhacodigo As Decimal
    Private mcolunacodigo As Decimal
    Private mrotulocodigo As Integer
    ''' <summary>
    ''' Same three-field pattern, for the CPF item.
    ''' </summary>
    Private mlinhacpf As Decimal
    Private mcolunacpf As Decimal
    Private mrotulocpf As Integer
    Private mlinhacelular As Decimal
    Private mcolunacelular As Decimal
    Private mrotulocelular As Integer
    ''' <summary>
    ''' Same three-field pattern, for the doctor item.
    ''' </summary>
    Private mlinhamedico As Decimal
    Private mcolunamedico As Decimal
    Private mrotulomedico As Integer
    Private mlinhasexo As Decimal
    Private mcolunasexo As Decimal
    Private mrotulosexo As Integer

    ''' <summary>
    ''' Same three-field pattern, for the date item.
    ''' </summary>
    Private mlinhadata As Decimal
    Private mcolunadata As Decimal
    Private mrotulodata As Integer

    ''' <summary>
    ''' Same three-field pattern, for the protocol item.
    ''' </summary>
    Private mlinhaprotocolo As Decimal
    Private mcolunaprotocolo As Decimal
    Private mrotuloprotocolo As Integer

    ''' <summary>
    ''' Same three-field pattern, for the agreement item.
    ''' </summary>
    Private mlinhaconvenio As Decimal
    Private mcolunaconvenio As Decimal
    Private mrotuloconvenio As Integer
    ''' <summary>
    ''' These four codes are declared here, while the row and column of the matching items are
    ''' declared further down, among mlinharg and mlinhamatricula.
    ''' </summary>
    Private mrotulorg As Integer
    Private mrotulolocalizacaopaciente As Integer
    Private mrotulonumeroquarto As Integer
    Private mrotulomatricula As Integer

    ''' <summary>
    ''' Font sizes start at 0 until loaded. System.Drawing.Font rejects a size of 0 or less with
    ''' ArgumentException, so an unset size must not reach it directly.
    ''' </summary>
    Private mtamfontassinatura As Integer
    ''' <summary>
    ''' Each printed text item has its own Integer size, independent of the others. They all start
    ''' at 0, which a Font constructor rejects.
    ''' </summary>
    Private mtamfontfantasia As Integer
    Private mtamfontendereco As Integer
    Private mtamfonttelefone As Integer
    Private mtamfontrt As Integer
    Private mtamfontnumreg As Integer
    Private mtamfontidentificacao As Integer
    ''' <summary>
    ''' Row, column and code for the plan item, in the same three-field pattern as the patient
    ''' items.
    ''' </summary>
    Private mlinhaplano As Decimal
    Private mcolunaplano As Decimal
    Private mrotuloplano As Integer
    ''' <summary>
    ''' Integer code, not a Boolean, stored unchanged.
    ''' </summary>
    Private mimpnomeabaixologo As Integer
    ''' <summary>
    ''' Address parts printed in the header each get their own row and column, separate from
    ''' mlinhaendereco and mcolunaendereco.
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
    ''' <summary>
    ''' Sizes for the split address items, one Integer each, 0 until loaded.
    ''' </summary>
    Private mtamfontlogradouro As Integer
    Private mtamfontbairrocidadeuf As Integer
    Private mtamfontcep As Integer
    Private mtamfontpontoref As Integer
    Private mtamfontsite As Integer
    Private mtamfontemail As Integer
    ''' <summary>
    ''' Integer spacing, in contrast with the Decimal positions; a value such as 1.5 cannot be
    ''' stored.
    ''' </summary>
    Private mespacoaposcab As Integer
    ''' <summary>
    ''' Integer count with no bounds; 0 and negatives are stored as given.
    ''' </summary>
    Private mqtdhistorico As Integer
    Private mlinhacnpj As Decimal
    Private mcolunacnpj As Decimal
    Private mlinharg As Decimal
    Private mcolunarg As Decimal
    ''' <summary>
    ''' Row and column for the location, room and registration items, which go with the rotulo codes
    ''' declared earlier.
    ''' </summary>
    Private mlinhalocalizacaopaciente As Decimal
    Private mcolunalocalizacaopaciente As Decimal
    Private mlinhanumeroquarto As Decimal
    Private mcolunanumeroquarto As Decimal
    Private mlinhamatricula As Decimal
    Private mcolunamatricula As Decimal
    ''' <summary>
    ''' Integer font size whose name uses "tamfonte" rather than "tamfont", so a search for one
    ''' prefix misses it.
    ''' </summary>
    Private mtamfontecnpj As Integer
    ''' <summary>
    ''' Integer code whose meaning is left to the code that reads it.
    ''' </summary>
    Private mmetodoarmazenamento As Integer

    ''' <summary>
    ''' Photo file names are text. Nothing here links marquivofoto1 to marquivofoto4 to mfoto01 to
    ''' mfoto04 beyond the numbering in the names.
    ''' </summary>
    Private mtmpfoto01 As String
    Private marquivofoto1 As String
    Private marquivofoto2 As String
    Private marquivofoto3 As String
    Private marquivofoto4 As String

    ''' <summary>
    ''' Integer values, 0 until assigned, with no range check.
    ''' </summary>
    Private mfoto01 As Integer
    Private mfoto02 As Integer
    Private mfoto03 As Integer
    Private mfoto04 As Integer
    ''' <summary>
    ''' A Double count holds whole numbers exactly only up to 2^53 (9,007,199,254,740,992);
    ''' comparing it with an Integer needs a conversion.
    ''' </summary>
    Private mNumRegistros As Double

    ''' <summary>
    ''' Message texts for the quote, billing, collection and delivery SMS. They are separate
    ''' strings, so each may be Nothing on its own.
    ''' </summary>
    Private msmsorcamento As String
    Private msmscobranca As String
    Private msmscoleta As String
    Private msmsentrega As String
    ''' <summary>
    ''' Text phone number, stored with whatever formatting was entered.
    ''' </summary>
    Private mcelularempresasms As String
    ''' <summary>
    ''' Two independent Booleans, False until loaded.
    ''' </summary>
    Private mcopiasms As Boolean
    Private mpaginarconsultapedidos As Boolean
    ''' <summary>
    ''' Decimal, so a fractional interval such as 1.5 is stored exactly; the unit is decided by the
    ''' code that reads it.
    ''' </summary>
    Private mintervalosms As Decimal
    ''' <summary>
    ''' Integer code, 0 until loaded.
    ''' </summary>
    Private mmetodoenviosms As Integer
    ''' <summary>
    ''' Three parallel slots numbered 1 to 3, each with a key, a user and a password. Every field is
    ''' set on its own, so slot 2 may have a user but no key.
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
    ''' Boolean, False until loaded.
    ''' </summary>
    Private menviarsms As Boolean
    ''' <summary>
    ''' Port kept as text, like mportasmtp, so it must be parsed before use.
    ''' </summary>
    Private mportasms As String
    ''' <summary>
    ''' Boolean, False until loaded.
    ''' </summary>
    Private midadepacienteemanos As Boolean
    ''' <summary>
    ''' Text number stored as given.
    ''' </summary>
    Private mnumerosmsc As String


    ''' <summary>
    ''' Reads 0 until assigned, because Integer defaults to 0.
    ''' </summary>
    Public Property idparametro() As Integer
        Get
            Return midparametro
        End Get
        Set(value As Integer)
            midparametro = value
        End Set
    End Property

    ''' <summary>
    ''' nomerazao and nomefantasia are separate values. Setting one never changes the other.
    ''' </summary>
    Public Property nomerazao() As String
        Get
            Return mnomerazao
        End Get
        Set(value As String)
            mnomerazao = value
        End Set
    End Property
    Public Property nomefantasia() As String
        Get
            Return mnomefantasia
        End Get
        Set(value As String)
            mnomefantasia = value
        End Set
    End Property
    ''' <summary>
    ''' Returned exactly as set, with or without punctuation; no digit check is made here.
    ''' </summary>
    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(value As String)
            mcnpj = value
        End Set
    End Property
    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(value As String)
            mlogradouro = value
        End Set
    End Property
    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(value As String)
            mnumero = value
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(value As String)
            mbairro = value
        End Set
    End Property
    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(value As String)
            mcomplemento = value
        End Set
    End Property
    Public Property pontoreferencia() As String
        Get
            Return mpontoreferencia
        End Get
        Set(value As String)
            mpontoreferencia = value
        End Set
    End Property
    Public Property municipio() As String
        Get
            Return mmunicipio
        End Get
        Set(value As String)
            mmunicipio = value
        End Set
    End Property
    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(value As String)
            mcep = value
        End Set
    End Property
    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(value As String)
            muf = value
        End Set
    End Property
    ''' <summary>
    ''' Path text stored as given; nothing checks that the file exists or is an image.
    ''' </summary>
    Public Property arquivofoto() As String
        Get
            Return marquivofoto
        End Get
        Set(value As String)
            marquivofoto = value
        End Set
    End Property
    Public Property telefone() As String
        Get
            Return mtelefone
        End Get
        Set(value As String)
            mtelefone = value
        End Set
    End Property
    Public Property celular() As String
        Get
            Return mcelular
        End Get
        Set(value As String)
            mcelular = value
        End Set
    End Property
    Public Property fax() As String
        Get
            Return mfax
        End Get
        Set(value As String)
            mfax = value
        End Set
    End Property
    Public Property inscestadual() As String
        Get
            Return minscestadual
        End Get
        Set(value As String)
            minscestadual = value
        End Set
    End Property
    Public Property inscmunicipal() As String
        Get
            Return minscmunicipal
        End Get
        Set(value As String)
            minscmunicipal = value
        End Set
    End Property
    Public Property emailprincipal() As String
        Get
            Return memailprincipal
        End Get
        Set(value As String)
            memailprincipal = value
        End Set
    End Property
    Public Property siteweb() As String
        Get
            Return msiteweb
        End Get
        Set(value As String)
            msiteweb = value
        End Set
    End Property
    ''' <summary>
    ''' Plain text, so comparing two versions needs the parts parsed as numbers, as noted on
    ''' mversaosistema.
    ''' </summary>
    Public Property versaosistema() As String
        Get
            Return mversaosistema
        End Get
        Set(value As String)
            mversaosistema = value
        End Set
    End Property
    Public Property versaobanco() As String
        Get
            Return mversaobanco
        End Get
        Set(value As String)
            mversaobanco = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this only stores the flag; the check itself runs wherever the flag is read.
    ''' </summary>
    Public Property validarcpfcnpj() As Boolean
        Get
            Return mvalidarcpfcnpj
        End Get
        Set(value As Boolean)
            mvalidarcpfcnpj = value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is stored. A value of -5 passed to Date.AddDays moves the date five days back
    ''' instead of forward.
    ''' </summary>
    Public Property prazovalidadeorcamento() As Integer
        Get
            Return mprazovalidadeorcamento
        End Get
        Set(value As Integer)
            mprazovalidadeorcamento = value
        End Set
    End Property
    Public Property perfil() As Integer
        Get
            Return mperfil
        End Get
        Set(value As Integer)
            mperfil = value
        End Set
    End Property

    ''' <summary>
    ''' Text stored as given, with no check of host name format.
    ''' </summary>
    Public Property smtpserver() As String
        Get
            Return msmtpserver
        End Get
        Set(value As String)
            msmtpserver = value
        End Set
    End Property
    ''' <summary>
    ''' Any text is accepted here, including Nothing or an empty string. Parsing to a port number is
    ''' left to the caller.
    ''' </summary>
    Public Property portasmtp() As String
        Get
            Return mportasmtp
        End Get
        Set(value As String)
            mportasmtp = value
        End Set
    End Property
    ''' <summary>
    ''' email and emailprincipal are separate strings; setting one never updates the other.
    ''' </summary>
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(value As String)
            memail = value
        End Set
    End Property
    ''' <summary>
    ''' Login name and display name are separate values and may differ.
    ''' </summary>
    Public Property usuarioemail() As String
        Get
            Return musuarioemail
        End Get
        Set(value As String)
            musuarioemail = value
        End Set
    End Property
    ''' <summary>
    ''' Returned exactly as it was set. This class does no masking or encoding, so whatever form the
    ''' caller stores is what every reader gets.
    ''' </summary>
    Public Property senhaemail() As String
        Get
            Return msenhaemail
        End Get
        Set(value As String)
            msenhaemail = value
        End Set
    End Property
    Public Property nomeusuarioemail() As String
        Get
            Return mnomeusuarioemail
        End Get
        Set(value As String)
            mnomeusuarioemail = value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned unchanged.
    ''' </summary>
    Public Property chaveproduto() As String
        Get
            Return mchaveproduto
        End Get
        Set(value As String)
            mchaveproduto = value
        End Set
    End Property


    ''' <summary>
    ''' Colour text stored unchanged; each of the four colour properties is independent.
    ''' </summary>
    Public Property corfundoformularios() As String
        Get
            Return mcorfundoformularios
        End Get
        Set(value As String)
            mcorfundoformularios = value
        End Set
    End Property
    Public Property corfundoformulariopesquisa() As String
        Get
            Return mcorfundoformulariopesquisa
        End Get
        Set(value As String)
            mcorfundoformulariopesquisa = value
        End Set
    End Property

    Public Property cordestaquecampo() As String
        Get
            Return mcordestaquecampo
        End Get
        Set(value As String)
            mcordestaquecampo = value
        End Set
    End Property
    Public Property corpadraocampo() As String
        Get
            Return mcorpadraocampo
        End Get
        Set(value As String)
            mcorpadraocampo = value
        End Set
    End Property
    ''' <summary>
    ''' Integer with no bounds check.
    ''' </summary>
    Public Property qtdws() As Integer
        Get
            Return mqtdws
        End Get
        Set(value As Integer)
            mqtdws = value
        End Set
    End Property

    ''' <summary>
    ''' This flag and atualizarcaixa are separate Booleans; either can be True on its own.
    ''' </summary>
    Public Property aberturacaixa() As Boolean
        Get
            Return maberturacaixa
        End Get
        Set(value As Boolean)
            maberturacaixa = value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of portasmtp, so a port and an SSL flag that do not match each other
    ''' are both accepted.
    ''' </summary>
    Public Property usarssl() As Boolean
        Get
            Return musarssl
        End Get
        Set(value As Boolean)
            musarssl = value
        End Set
    End Property
    ''' <summary>
    ''' The Saturday, Sunday and holiday flags are separate; for example, trabsabados can be True
    ''' while trabdomingos is False.
    ''' </summary>
    Public Property trabsabados() As Boolean
        Get
            Return mtrabsabados
        End Get
        Set(value As Boolean)
            mtrabsabados = value
        End Set
    End Property
    Public Property trabdomingos() As Boolean
        Get
            Return mtrabdomingos
        End Get
        Set(value As Boolean)
            mtrabdomingos = value
        End Set
    End Property
    Public Property trabferiados() As Boolean
        Get
            Return mtrabferiados
        End Get
        Set(value As Boolean)
            mtrabferiados = value
        End Set
    End Property
    Public Property atualizarcaixa() As Boolean
        Get
            Return matualizarcaixa
        End Get
        Set(value As Boolean)
            matualizarcaixa = value
        End Set
    End Property

    Public Property eassinatura() As Boolean
        Get
            Return meassinatura
        End Get
        Set(value As Boolean)
            meassinatura = value
        End Set
    End Property


    ''' <summary>
    ''' Turning this off does not clear the header row, column or size settings; they keep their
    ''' values for when it is turned back on.
    ''' </summary>
    Public Property usarcabecalho() As Boolean
        Get
            Return musarcabecalho
        End Get
        Set(value As Boolean)
            musarcabecalho = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of fichamestreresumo; both may be True at the same time.
    ''' </summary>
    Public Property fichamestreporsecao() As Boolean
        Get
            Return mfichamestreporsecao
        End Get
        Set(value As Boolean)
            mfichamestreporsecao = value
        End Set
    End Property
    Public Property fichamestreresumo() As Boolean
        Get
            Return mfichamestreresumo
        End Get
        Set(value As Boolean)
            mfichamestreresumo = value
        End Set
    End Property

    Public Property mostrafotocabecalho() As Boolean
        Get
            Return mmostrafotocabecalho
        End Get
        Set(value As Boolean)
            mmostrafotocabecalho = value
        End Set
    End Property
    ''' <summary>
    ''' Separate from validarcpfcnpj: one makes the CPF required, the other governs checking it.
    ''' </summary>
    Public Property obrigarcpf() As Boolean
        Get
            Return mobrigarcpf
        End Get
        Set(value As Boolean)
            mobrigarcpf = value
        End Set
    End Property

    Public Property obrigarendereco() As Boolean
        Get
            Return mobrigarendereco
        End Get
        Set(value As Boolean)
            mobrigarendereco = value
        End Set
    End Property

    ''' <summary>
    ''' Declared without parentheses; in Visual Basic this is the same kind of property as the ones
    ''' declared with ().
    ''' </summary>
    Public Property confirmacaoftp As Boolean
        Get
            Return mconfirmacaoftp
        End Get
        Set(value As Boolean)
            mconfirmacaoftp = value
        End Set
    End Property


    Public Property usarfontepadraonomexame As Boolean
        Get
            Return musarfontepadraonomexame
        End Get
        Set(value As Boolean)
            musarfontepadraonomexame = value
        End Set
    End Property
    Public Property rtrodape As Boolean
        Get
            Return mrtrodape
        End Get
        Set(value As Boolean)
            mrtrodape = value
        End Set
    End Property

    Public Property usarprotocolo As Boolean
        Get
            Return musarprotocolo
        End Get
        Set(value As Boolean)
            musarprotocolo = value
        End Set
    End Property

    Public Property usarcabinstituicoes As Boolean
        Get
            Return musarcabinstituicoes
        End Get
        Set(value As Boolean)
            musarcabinstituicoes = value
        End Set
    End Property

    Public Property importarprepedidos As Boolean
        Get
            Return mimportarprepedidos
        End Get
        Set(value As Boolean)
            mimportarprepedidos = value
        End Set
    End Property

    ''' <summary>
    ''' Integer id, 0 until loaded.
    ''' </summary>
    Public Property idpostocoletapadrao() As Integer
        Get
            Return midpostocoletapadrao
        End Get
        Set(value As Integer)
            midpostocoletapadrao = value
        End Set
    End Property
    ''' <summary>
    ''' ByVal is the default passing mode for Visual Basic parameters, so this setter behaves like
    ''' the others.
    ''' </summary>
    Public Property prazovenctoaposentrega() As Integer
        Get
            Return mprazovenctoaposentrega
        End Get
        Set(ByVal value As Integer)
            mprazovenctoaposentrega = value
        End Set
    End Property

    Public Property logaracesso() As Boolean
        Get
            Return mlogaracesso
        End Get
        Set(value As Boolean)
            mlogaracesso = value
        End Set
    End Property

    ''' <summary>
    ''' Integer id stored unchanged.
    ''' </summary>
    Public Property idcontabil() As Integer
        Get
            Return midcontabil
        End Get
        Set(value As Integer)
            midcontabil = value
        End Set
    End Property
    Public Property idetiqueta() As Integer
        Get
            Return midetiqueta
        End Get
        Set(value As Integer)
            midetiqueta = value
        End Set
    End Property
    Public Property idconveniopadrao() As Integer
        Get
            Return midconveniopadrao
        End Get
        Set(value As Integer)
            midconveniopadrao = value
        End Set
    End Property
    ''' <summary>
    ''' Message text printed as stored; Nothing and the empty string are both accepted.
    ''' </summary>
    Public Property msgrodapelaudos() As String
        Get
            Return mmsgrodapelaudos
        End Get
        Set(value As String)
            mmsgrodapelaudos = value
        End Set
    End Property
    Public Property msgrodaperecibopedido() As String
        Get
            Return mmsgrodaperecibopedido
        End Get
        Set(value As String)
            mmsgrodaperecibopedido = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as Decimal, like multapadrao, so the rate is not subject to binary floating-point
    ''' rounding. No range is enforced: negative or very large rates are stored as given.
    ''' </summary>
    Public Property jurospadrao() As Decimal
        Get
            Return mjurospadrao
        End Get
        Set(value As Decimal)
            mjurospadrao = value
        End Set
    End Property
    ''' <summary>
    ''' Decimal like jurospadrao. With Decimal, 0.1 × 3 gives exactly 0.3, whereas Double gives
    ''' 0.30000000000000004.
    ''' </summary>
    Public Property multapadrao() As Decimal
        Get
            Return mmultapadrao
        End Get
        Set(value As Decimal)
            mmultapadrao = value
        End Set
    End Property
    Public Property cnes() As String
        Get
            Return mcnes
        End Get
        Set(value As String)
            mcnes = value
        End Set
    End Property
    Public Property idconselho() As Integer
        Get
            Return midconselho
        End Get
        Set(value As Integer)
            midconselho = value
        End Set
    End Property
    Public Property idsus() As Integer
        Get
            Return midsus
        End Get
        Set(value As Integer)
            midsus = value
        End Set
    End Property
    ''' <summary>
    ''' Text, so letters and leading zeros are kept.
    ''' </summary>
    Public Property numeroconselho() As String
        Get
            Return mnumeroconselho
        End Get
        Set(value As String)
            mnumeroconselho = value

        End Set
    End Property

    ''' <summary>
    ''' Independent of uf, so the council state can differ from the company state.
    ''' </summary>
    Public Property ufconselho() As String
        Get
            Return mufconselho
        End Get
        Set(value As String)
            mufconselho = value

        End Set
    End Property

    ''' <summary>
    ''' endereco is its own field. Setting logradouro, numero, bairro, municipio, cep or uf does not
    ''' rebuild it, and setting endereco does not split it back into those parts.
    ''' </summary>
    Public Property endereco() As String
        Get
            Return mendereco
        End Get
        Set(value As String)
            mendereco = value
        End Set
    End Property

    Public Property idfuncionariort() As Integer
        Get
            Return midfuncionariort
        End Get
        Set(value As Integer)
            midfuncionariort = value
        End Set
    End Property

    ''' <summary>
    ''' Integer code, not a Boolean, so values other than 0 and 1 are stored unchanged.
    ''' </summary>
    Public Property agruparassinaturas() As Integer
        Get
            Return magruparassinaturas
        End Get
        Set(ByVal value As Integer)
            magruparassinaturas = value
        End Set
    End Property

    ''' <summary>
    ''' Integer code, like agruparassinaturas.
    ''' </summary>
    Public Property agruparendereco() As Integer
        Get
            Return magruparendereco
        End Get
        Set(value As Integer)
            magruparendereco = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is text, but callers see an Integer. The setter stores CStr(value), so
    ''' setting 3 stores "3" and reading gives 3 back. If the field holds text that is not a whole
    ''' number, the getter throws InvalidCastException on every read.
    ''' </summary>
    Public Property etiquetapadrao() As Integer
        Get
            ' An unassigned field is Nothing, and CInt turns a Nothing string into 0, so reading
            ' before any set returns 0 rather than throwing.
            Return CInt(metiquetapadrao)
        End Get
        Set(value As Integer)
            ' CStr on an Integer always yields digits with an optional leading minus sign, so any
            ' value stored through this setter round-trips.
            metiquetapadrao = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Integer code stored unchanged; the same holds for the print options that follow.
    ''' </summary>
    Public Property modosimplificado() As Integer
        Get
            Return mmodosimplificado
        End Get
        Set(value As Integer)
            mmodosimplificado = value
        End Set
    End Property
    Public Property digitarprimeiroexame() As Integer
        Get
            Return mdigitarprimeiroexame
        End Get
        Set(value As Integer)
            mdigitarprimeiroexame = value
        End Set
    End Property

    Public Property imprimirliberacao() As Integer
        Get
            Return mimprimirliberacao
        End Get
        Set(value As Integer)
            mimprimirliberacao = value
        End Set
    End Property
    Public Property imprimircns() As Integer
        Get
            Return mimprimircns
        End Get
        Set(value As Integer)
            mimprimircns = value
        End Set
    End Property
    Public Property mostrarcod() As Integer
        Get
            Return mmostrarcod
        End Get
        Set(value As Integer)
            mmostrarcod = value
        End Set
    End Property
    Public Property ordemimpressaoexames() As Integer
        Get
            Return mordemimpressaoexames
        End Get
        Set(value As Integer)
            mordemimpressaoexames = value
        End Set
    End Property
    ''' <summary>
    ''' saidapadrao is a code whose meaning is decided by the code that reads it. Any Integer is
    ''' accepted.
    ''' </summary>
    Public Property saidapadrao() As Integer
        Get
            Return msaidapadrao
        End Get
        Set(value As Integer)
            msaidapadrao = value
        End Set
    End Property
    ''' <summary>
    ''' Integer width with no lower bound. 0, the unloaded default, is stored as is.
    ''' </summary>
    Public Property larguracupom() As Integer
        Get
            Return mlarguracupom
        End Get
        Set(value As Integer)
            mlarguracupom = value
        End Set
    End Property
    ''' <summary>
    ''' Integer code, not a date, stored unchanged.
    ''' </summary>
    Public Property nascimento() As Integer
        Get
            Return mnascimento
        End Get
        Set(value As Integer)
            mnascimento = value
        End Set
    End Property


    ''' <summary>
    ''' The four margins are independent Decimals; setting left does not adjust right.
    ''' </summary>
    Public Property margemesquerda() As Decimal
        Get
            Return mmargemesquerda
        End Get
        Set(value As Decimal)
            mmargemesquerda = value
        End Set
    End Property
    Public Property margemdireita() As Decimal
        Get
            Return mmargemdireita
        End Get
        Set(value As Decimal)
            mmargemdireita = value
        End Set
    End Property
    Public Property margemtopo() As Decimal
        Get
            Return mmargemtopo
        End Get
        Set(value As Decimal)
            mmargemtopo = value
        End Set
    End Property
    Public Property margeminferior() As Decimal
        Get
            Return mmargeminferior
        End Get
        Set(value As Decimal)
            mmargeminferior = value
        End Set
    End Property

    Public Property cnae() As String
        Get
            Return mcnae
        End Get
        Set(value As String)
            mcnae = value
        End Set
    End Property
    ''' <summary>
    ''' Text stored as given; nothing here checks that the named driver is installed.
    ''' </summary>
    Public Property driverpdf() As String
        Get
            Return mdriverpdf
        End Get
        Set(value As String)
            mdriverpdf = value
        End Set
    End Property
    ''' <summary>
    ''' Free text, so any format is accepted; see mhorarioentrega.
    ''' </summary>
    Public Property horarioentrega() As String
        Get
            Return mhorarioentrega
        End Get
        Set(value As String)
            mhorarioentrega = value
        End Set
    End Property
    ''' <summary>
    ''' Folder paths are stored as given. Nothing here checks that they exist, end with a separator
    ''' or are writable.
    ''' </summary>
    Public Property pastautilbackup() As String
        Get
            Return mpastautilbackup
        End Get
        Set(value As String)
            mpastautilbackup = value
        End Set
    End Property
    Public Property pastaexportacao() As String
        Get
            Return mpastaexportacao
        End Get
        Set(value As String)
            mpastaexportacao = value
        End Set
    End Property

    ''' <summary>
    ''' Host text stored as given, with no scheme or port check.
    ''' </summary>
    Public Property ftpserver() As String
        Get
            Return mftpserver
        End Get
        Set(value As String)
            mftpserver = value
        End Set
    End Property

    Public Property usuarioftp() As String
        Get
            Return musuarioftp
        End Get
        Set(value As String)
            musuarioftp = value
        End Set
    End Property
    ''' <summary>
    ''' Returned exactly as set, like senhaemail and pswbancoweb. No transformation happens in this
    ''' class.
    ''' </summary>
    Public Property senhaftp() As String
        Get
            Return msenhaftp
        End Get
        Set(value As String)
            msenhaftp = value
        End Set
    End Property

    ''' <summary>
    ''' Stored unchanged, so whether it begins with a scheme such as http depends on what was saved.
    ''' </summary>
    Public Property linkpaginaresultados() As String
        Get
            Return mlinkpaginaresultados
        End Get
        Set(value As String)
            mlinkpaginaresultados = value
        End Set
    End Property

    ''' <summary>
    ''' Text stored as given.
    ''' </summary>
    Public Property impcupom() As String
        Get
            Return mimpcupom
        End Get
        Set(value As String)
            mimpcupom = value
        End Set
    End Property


    ''' <summary>
    ''' Folder path text; it is not checked for existence or access.
    ''' </summary>
    Public Property pastaarquivosservidor() As String
        Get
            Return mpastaarquivosservidor
        End Get
        Set(value As String)
            mpastaarquivosservidor = value
        End Set
    End Property
    Public Property nomewebsiteresultados() As String
        Get
            Return mnomewebsiteresultados
        End Get
        Set(value As String)
            mnomewebsiteresultados = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. Leading or trailing slashes are not normalised here, so joining it with a
    ''' file name is up to the caller.
    ''' </summary>
    Public Property caminhoraizftp() As String
        Get
            Return mcaminhoraizftp
        End Get
        Set(value As String)
            mcaminhoraizftp = value
        End Set
    End Property

    ''' <summary>
    ''' ipserverweb, portabaseweb, userbancoweb, pswbancoweb and databasenameweb together describe
    ''' the web database connection. Each is set on its own, so a half-filled set is possible and
    ''' must be checked before connecting.
    ''' </summary>
    Public Property ipserverweb As String
        Get
            Return mipserverweb
        End Get
        Set(value As String)
            mipserverweb = value
        End Set
    End Property

    ''' <summary>
    ''' The port is text, like portasmtp. Convert and range-check it before building a connection.
    ''' </summary>
    Public Property portabaseweb As String
        Get
            Return mportabaseweb
        End Get
        Set(value As String)
            mportabaseweb = value
        End Set
    End Property

    ''' <summary>
    ''' User and password for the web database are separate values; see the note on ipserverweb.
    ''' </summary>
    Public Property userbancoweb As String
        Get
            Return muserbancoweb
        End Get
        Set(value As String)
            muserbancoweb = value
        End Set
    End Property

    Public Property pswbancoweb As String
        Get
            Return mpswbancoweb
        End Get
        Set(value As String)
            mpswbancoweb = value
        End Set
    End Property

    ''' <summary>
    ''' Text stored unchanged.
    ''' </summary>
    Public Property databasenameweb As String
        Get
            Return mdatabasenameweb
        End Get
        Set(value As String)
            mdatabasenameweb = value
        End Set
    End Property

    ''' <summary>
    ''' See mvalidade: the value is Date.MinValue until assigned. Any Date is accepted, including
    ''' ones in the past.
    ''' </summary>
    Public Property validade() As Date
        Get
            Return mvalidade
        End Get
        Set(value As Date)
            mvalidade = value
        End Set
    End Property

    ''' <summary>
    ''' linhalogo and colunalogo give the logo position. Like the other header positions, they are
    ''' Decimal and unchecked.
    ''' </summary>
    Public Property linhalogo() As Decimal
        Get
            Return mlinhalogo
        End Get
        Set(value As Decimal)
            mlinhalogo = value
        End Set
    End Property
    ''' <summary>
    ''' The trade-name item has its position here, its size in tamfontfantasia and an Integer code
    ''' in impfantasia, all set separately.
    ''' </summary>
    Public Property linhafantasia() As Decimal
        Get
            Return mlinhafantasia
        End Get
        Set(value As Decimal)
            mlinhafantasia = value
        End Set
    End Property
    Public Property colunafantasia() As Decimal
        Get
            Return mcolunafantasia
        End Get
        Set(value As Decimal)
            mcolunafantasia = value
        End Set
    End Property
    Public Property colunalogo() As Decimal
        Get
            Return mcolunalogo
        End Get
        Set(value As Decimal)
            mcolunalogo = value
        End Set
    End Property

    ''' <summary>
    ''' linhaendereco/colunaendereco and linhalogradouro/colunalogradouro are independent settings.
    ''' Changing one pair never moves the other.
    ''' </summary>
    Public Property linhaendereco() As Decimal
        Get
            Return mlinhaendereco
        End Get
        Set(value As Decimal)
            mlinhaendereco = value
        End Set
    End Property

    Public Property colunaendereco() As Decimal
        Get
            Return mcolunaendereco
        End Get
        Set(value As Decimal)
            mcolunaendereco = value
        End Set
    End Property

    ''' <summary>
    ''' The phone item has a row/column pair plus a size in tamfonttelefone.
    ''' </summary>
    Public Property linhatelefone() As Decimal
        Get
            Return mlinhatelefone
        End Get
        Set(value As Decimal)
            mlinhatelefone = value
        End Set
    End Property


    Public Property colunatelefone() As Decimal
        Get
            Return mcolunatelefone
        End Get
        Set(value As Decimal)
            mcolunatelefone = value
        End Set
    End Property

    Public Property linhart() As Decimal
        Get
            Return mlinhart
        End Get
        Set(value As Decimal)
            mlinhart = value
        End Set
    End Property

    Public Property colunart() As Decimal
        Get
            Return mcolunart
        End Get
        Set(value As Decimal)
            mcolunart = value
        End Set
    End Property

    ''' <summary>
    ''' Row/column pair whose size is held in tamfontnumreg.
    ''' </summary>
    Public Property linharegistro() As Decimal
        Get
            Return mlinharegistro
        End Get
        Set(value As Decimal)
            mlinharegistro = value
        End Set
    End Property
    Public Property colunaregistro() As Decimal
        Get
            Return mcolunaregistro
        End Get
        Set(value As Decimal)
            mcolunaregistro = value
        End Set
    End Property

    Public Property linhapaciente() As Decimal
        Get
            Return mlinhapaciente
        End Get
        Set(value As Decimal)
            mlinhapaciente = value
        End Set
    End Property
    Public Property colunapaciente() As Decimal
        Get
            Return mcolunapaciente
        End Get
        Set(value As Decimal)
            mcolunapaciente = value
        End Set
    End Property
    ''' <summary>
    ''' Integer code kept next to linhapaciente/colunapaciente. It is not a position.
    ''' </summary>
    Public Property rotulopaciente() As Integer
        Get
            Return mrotulopaciente
        End Get
        Set(value As Integer)
            mrotulopaciente = value
        End Set
    End Property
    ''' <summary>
    ''' Integer code, not Boolean. Any Integer is stored unchanged.
    ''' </summary>
    Public Property impfantasia() As Integer
        Get
            Return mimpfantasia
        End Get
        Set(value As Integer)
            mimpfantasia = value
        End Set
    End Property
    ''' <summary>
    ''' Age item: row, column and rotuloidade code, each set on its own.
    ''' </summary>
    Public Property linhaidade() As Decimal
        Get
            Return mlinhaidade
        End Get
        Set(value As Decimal)
            mlinhaidade = value
        End Set
    End Property
    Public Property colunaidade() As Decimal
        Get
            Return mcolunaidade
        End Get
        Set(value As Decimal)
            mcolunaidade = value
        End Set
    End Property
    Public Property rotuloidade() As Integer
        Get
            Return mrotuloidade
        End Get
        Set(value As Integer)
            mrotuloidade = value
        End Set
    End Property
    Public Property linhacodigo() As Decimal
        Get
            Return mlinhacodigo
        End Get
        Set(value As Decimal)
            mlinhacodigo = value
        End Set
    End Property
    Public Property colunacodigo() As Decimal
        Get
            Return mcolunacodigo
        End Get
        Set(value As Decimal)
            mcolunacodigo = value
        End Set
    End Property

    Public Property rotulocodigo() As Integer
        Get
            Return mrotulocodigo
        End Get
        Set(value As Integer)
            mrotulocodigo = value
        End Set
    End Property
    Public Property linhacpf() As Decimal
        Get
            Return mlinhacpf
        End Get
        Set(value As Decimal)
            mlinhacpf = value
        End Set
    End Property
    Public Property colunacpf() As Decimal
        Get
            Return mcolunacpf
        End Get
        Set(value As Decimal)
            mcolunacpf = value
        End Set
    End Property
    Public Property rotulocpf() As Integer
        Get
            Return mrotulocpf
        End Get
        Set(value As Integer)
            mrotulocpf = value
        End Set
    End Property
    Public Property linhacelular() As Decimal
        Get
            Return mlinhacelular
        End Get
        Set(value As Decimal)
            mlinhacelular = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without parentheses, which is equivalent to the () form.
    ''' </summary>
    Public Property colunacelular As Decimal
        Get
            Return mcolunacelular
        End Get
        Set(value As Decimal)
            mcolunacelular = value
        End Set
    End Property
    Public Property rotulocelular As Integer
        Get
            Return mrotulocelular
        End Get
        Set(value As Integer)
            mrotulocelular = value
        End Set
    End Property

    Public Property linhamedico As Decimal
        Get
            Return mlinhamedico
        End Get
        Set(value As Decimal)
            mlinhamedico = value
        End Set
    End Property
    Public Property colunamedico As Decimal
        Get
            Return mcolunamedico
        End Get
        Set(value As Decimal)
            mcolunamedico = value
        End Set
    End Property
    Public Property rotulomedico As Integer
        Get
            Return mrotulomedico
        End Get
        Set(value As Integer)
            mrotulomedico = value
        End Set
    End Property
    Public Property linhasexo As Decimal
        Get
            Return mlinhasexo
        End Get
        Set(value As Decimal)
            mlinhasexo = value
        End Set
    End Property

    Public Property colunasexo As Decimal
        Get
            Return mcolunasexo
        End Get
        Set(value As Decimal)
            mcolunasexo = value
        End Set
    End Property

    Public Property rotulosexo As Integer
        Get
            Return mrotulosexo
        End Get
        Set(value As Integer)
            mrotulosexo = value
        End Set
    End Property
    Public Property linhadata() As Decimal
        Get
            Return mlinhadata
        End Get
        Set(value As Decimal)
            mlinhadata = value
        End Set
    End Property
    Public Property colunadata As Decimal
        Get
            Return mcolunadata
        End Get
        Set(value As Decimal)
            mcolunadata = value
        End Set
    End Property
    Public Property rotulodata As Integer
        Get
            Return mrotulodata
        End Get
        Set(value As Integer)
            mrotulodata = value
        End Set
    End Property

    Public Property linhaprotocolo As Decimal
        Get
            Return mlinhaprotocolo
        End Get
        Set(value As Decimal)
            mlinhaprotocolo = value
        End Set
    End Property
    Public Property colunaprotocolo As Decimal
        Get
            Return mcolunaprotocolo
        End Get
        Set(value As Decimal)
            mcolunaprotocolo = value
        End Set
    End Property
    Public Property rotuloprotocolo As Integer
        Get
            Return mrotuloprotocolo
        End Get
        Set(value As Integer)
            mrotuloprotocolo = value
        End Set
    End Property
    Public Property linhaconvenio() As Decimal
        Get
            Return mlinhaconvenio
        End Get
        Set(value As Decimal)
            mlinhaconvenio = value
        End Set
    End Property

    Public Property colunaconvenio() As Decimal
        Get
            Return mcolunaconvenio
        End Get
        Set(value As Decimal)
            mcolunaconvenio = value
        End Set
    End Property

    Public Property rotuloconvenio() As Integer
        Get
            Return mrotuloconvenio
        End Get
        Set(value As Integer)
            mrotuloconvenio = value
        End Set
    End Property


    ''' <summary>
    ''' The code for the rg item is declared here, while its row and column are held in linharg and
    ''' colunarg further down.
    ''' </summary>
    Public Property rotulorg As Integer
        Get
            Return mrotulorg
        End Get
        Set(value As Integer)
            mrotulorg = value
        End Set
    End Property

    Public Property rotulolocalizacaopaciente As Integer
        Get
            Return mrotulolocalizacaopaciente
        End Get
        Set(value As Integer)
            mrotulolocalizacaopaciente = value
        End Set
    End Property
    Public Property rotulonumeroquarto As Integer
        Get
            Return mrotulonumeroquarto
        End Get
        Set(value As Integer)
            mrotulonumeroquarto = value
        End Set
    End Property

    Public Property rotulomatricula As Integer
        Get
            Return mrotulomatricula
        End Get
        Set(value As Integer)
            mrotulomatricula = value
        End Set
    End Property

    ''' <summary>
    ''' Unset sizes read 0. See the note on the font size fields before passing them to a Font.
    ''' </summary>
    Public Property tamfontassinatura() As Integer
        Get
            Return mtamfontassinatura
        End Get
        Set(value As Integer)
            mtamfontassinatura = value
        End Set
    End Property
    Public Property tamfontfantasia() As Integer
        Get
            Return mtamfontfantasia
        End Get
        Set(value As Integer)
            mtamfontfantasia = value
        End Set
    End Property
    Public Property tamfontendereco() As Integer
        Get
            Return mtamfontendereco
        End Get
        Set(value As Integer)
            mtamfontendereco = value
        End Set
    End Property
    Public Property tamfonttelefone() As Integer
        Get
            Return mtamfonttelefone
        End Get
        Set(value As Integer)
            mtamfonttelefone = value
        End Set
    End Property
    Public Property tamfontrt() As Integer
        Get
            Return mtamfontrt
        End Get
        Set(value As Integer)
            mtamfontrt = value
        End Set
    End Property
    Public Property tamfontnumreg() As Integer
        Get
            Return mtamfontnumreg
        End Get
        Set(value As Integer)
            mtamfontnumreg = value
        End Set
    End Property
    Public Property tamfontidentificacao() As Integer
        Get
            Return mtamfontidentificacao
        End Get
        Set(value As Integer)
            mtamfontidentificacao = value
        End Set
    End Property

    ''' <summary>
    ''' Row, column and code for the plan item, each 0 until set.
    ''' </summary>
    Public Property linhaplano As Decimal
        Get
            Return mlinhaplano
        End Get
        Set(value As Decimal)
            mlinhaplano = value
        End Set
    End Property

    Public Property colunaplano As Decimal
        Get
            Return mcolunaplano
        End Get
        Set(value As Decimal)
            mcolunaplano = value
        End Set
    End Property

    Public Property rotuloplano As Integer
        Get
            Return mrotuloplano
        End Get
        Set(value As Integer)
            mrotuloplano = value
        End Set
    End Property

    ''' <summary>
    ''' Integer code, not Boolean, stored unchanged.
    ''' </summary>
    Public Property impnomeabaixologo As Integer
        Get
            Return mimpnomeabaixologo
        End Get
        Set(value As Integer)
            mimpnomeabaixologo = value
        End Set
    End Property

    ''' <summary>
    ''' Street position, independent of linhaendereco and colunaendereco.
    ''' </summary>
    Public Property linhalogradouro As Decimal
        Get
            Return mlinhalogradouro
        End Get
        Set(value As Decimal)
            mlinhalogradouro = value
        End Set
    End Property

    Public Property colunalogradouro As Decimal
        Get
            Return mcolunalogradouro
        End Get
        Set(value As Decimal)
            mcolunalogradouro = value
        End Set
    End Property

    Public Property linhabairrocidadeuf As Decimal
        Get
            Return mlinhabairrocidadeuf
        End Get
        Set(value As Decimal)
            mlinhabairrocidadeuf = value
        End Set
    End Property

    Public Property colunabairrocidadeuf As Decimal
        Get
            Return mcolunabairrocidadeuf
        End Get
        Set(value As Decimal)
            mcolunabairrocidadeuf = value
        End Set
    End Property

    Public Property linhacep As Decimal
        Get
            Return mlinhacep
        End Get
        Set(value As Decimal)
            mlinhacep = value
        End Set
    End Property

    Public Property colunacep As Decimal
        Get
            Return mcolunacep
        End Get
        Set(value As Decimal)
            mcolunacep = value
        End Set
    End Property

    Public Property linhapontoref As Decimal
        Get
            Return mlinhapontoref
        End Get
        Set(value As Decimal)
            mlinhapontoref = value
        End Set
    End Property

    Public Property colunapontoref As Decimal
        Get
            Return mcolunapontoref
        End Get
        Set(value As Decimal)
            mcolunapontoref = value
        End Set
    End Property

    Public Property linhasite As Decimal
        Get
            Return mlinhasite
        End Get
        Set(value As Decimal)
            mlinhasite = value
        End Set
    End Property

    Public Property colunasite As Decimal
        Get
            Return mcolunasite
        End Get
        Set(value As Decimal)
            mcolunasite = value
        End Set
    End Property

    Public Property linhaemail As Decimal
        Get
            Return mlinhaemail
        End Get
        Set(value As Decimal)
            mlinhaemail = value
        End Set
    End Property

    Public Property colunaemail As Decimal
        Get
            Return mcolunaemail
        End Get
        Set(value As Decimal)
            mcolunaemail = value
        End Set
    End Property
    ''' <summary>
    ''' Declared in a different order from the fields. Order has no effect on behaviour; each size
    ''' maps to its own field.
    ''' </summary>
    Public Property tamfontsite As Integer
        Get
            Return mtamfontsite
        End Get
        Set(value As Integer)
            mtamfontsite = value
        End Set
    End Property
    Public Property tamfontlogradouro As Integer
        Get
            Return mtamfontlogradouro
        End Get
        Set(value As Integer)
            mtamfontlogradouro = value
        End Set
    End Property
    Public Property tamfontbairrocidadeuf As Integer
        Get
            Return mtamfontbairrocidadeuf
        End Get
        Set(value As Integer)
            mtamfontbairrocidadeuf = value
        End Set
    End Property
    Public Property tamfontcep As Integer
        Get
            Return mtamfontcep
        End Get
        Set(value As Integer)
            mtamfontcep = value
        End Set
    End Property
    Public Property tamfontpontoref As Integer
        Get
            Return mtamfontpontoref
        End Get
        Set(value As Integer)
            mtamfontpontoref = value
        End Set
    End Property
    Public Property tamfontemail As Integer
        Get
            Return mtamfontemail
        End Get
        Set(value As Integer)
            mtamfontemail = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the Decimal row and column positions, this spacing is an Integer. Fractional spacing
    ''' cannot be stored here.
    ''' </summary>
    Public Property espacoaposcab As Integer
        Get
            Return mespacoaposcab
        End Get
        Set(value As Integer)
            mespacoaposcab = value
        End Set
    End Property

    ''' <summary>
    ''' No lower bound: 0 and negative counts are stored as given.
    ''' </summary>
    Public Property qtdhistorico As Integer
        Get
            Return mqtdhistorico
        End Get
        Set(value As Integer)
            mqtdhistorico = value
        End Set
    End Property

    ''' <summary>
    ''' Row/column for the cnpj item, sized by tamfontecnpj.
    ''' </summary>
    Public Property linhacnpj As Decimal
        Get
            Return mlinhacnpj
        End Get
        Set(value As Decimal)
            mlinhacnpj = value
        End Set
    End Property

    Public Property colunacnpj As Decimal
        Get
            Return mcolunacnpj
        End Get
        Set(value As Decimal)
            mcolunacnpj = value
        End Set
    End Property

    ''' <summary>
    ''' Position of the rg item, which carries the rotulorg code.
    ''' </summary>
    Public Property linharg As Decimal
        Get
            Return mlinharg
        End Get
        Set(value As Decimal)
            mlinharg = value
        End Set
    End Property

    Public Property colunarg As Decimal
        Get
            Return mcolunarg
        End Get
        Set(value As Decimal)
            mcolunarg = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal row position with no range check, like the other header positions.
    ''' </summary>
    Public Property linhalocalizacaopaciente As Decimal
        Get
            ' Returns the stored Decimal unchanged; 0 until assigned.
            Return mlinhalocalizacaopaciente
        End Get
        Set(value As Decimal)
            mlinhalocalizacaopaciente = value
        End Set
    End Property

End Class
