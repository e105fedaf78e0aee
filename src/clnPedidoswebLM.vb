''' <summary>
''' Maps one row of jalnenexmonitor.tbpedidosweb onto private fields behind matching properties, and
''' moves rows between the object and the database through a new clsDados instance created in each
''' method. Buscar and Buscar2 copy the first matching row into the fields and record the match
''' count in NumRegistros. Gravar inserts the current field values as a new row and returns the
''' generated key. Editar, atualizarDadosPedido and Excluir act on the row whose key is held in
''' midpedidoweb, so that key must be set first, by a search or through the idpedidoweb property.
''' Pesquisar, PesquisarResumo and PesquisarLinhas leave the fields alone and return DataSets
''' filtered by company and by a condition the caller assembles from text pieces.
''' </summary>
Public Class clnPedidoswebLM
#Region "Propriedades"
    ''' <summary>
    ''' Primary key of the row. Gravar never writes it, since the insert omits the column, but
    ''' Editar, atualizarDadosPedido and Excluir all use it as their only WHERE condition. While it
    ''' is still 0, those commands reach only a row whose key is 0.
    ''' </summary>
    Private midpedidoweb As Integer
    Public Property idpedidoweb() As Integer
        Get
            Return midpedidoweb
        End Get
        Set(ByVal value As Integer)
            midpedidoweb = value
        End Set
    End Property
    ''' <summary>
    ''' Like the other Integer fields, this starts at 0, and Gravar or Editar write that 0 as the
    ''' column value when the property was never assigned.
    ''' </summary>
    Private midusuario As Integer
    Public Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(ByVal value As Integer)
            midusuario = value
        End Set
    End Property
    Private mtipoatendimento As Integer
    Public Property tipoatendimento() As Integer
        Get
            Return mtipoatendimento
        End Get
        Set(ByVal value As Integer)
            mtipoatendimento = value
        End Set
    End Property
    Private mindicacaoacidente As Integer
    Public Property indicacaoacidente() As Integer
        Get
            Return mindicacaoacidente
        End Get
        Set(ByVal value As Integer)
            mindicacaoacidente = value
        End Set
    End Property
    Private mtipodesaida As Integer
    Public Property tipodesaida() As Integer
        Get
            Return mtipodesaida
        End Get
        Set(ByVal value As Integer)
            mtipodesaida = value
        End Set
    End Property
    ''' <summary>
    ''' String fields start as Nothing. Concatenating Nothing between quotes yields '', so an
    ''' unassigned string is stored as an empty string rather than NULL.
    ''' </summary>
    Private mtipodedoenca As String
    Public Property tipodedoenca() As String
        Get
            Return mtipodedoenca
        End Get
        Set(ByVal value As String)
            mtipodedoenca = value
        End Set
    End Property
    Private mtempodedoenca As Integer
    Public Property tempodedoenca() As Integer
        Get
            Return mtempodedoenca
        End Get
        Set(ByVal value As Integer)
            mtempodedoenca = value
        End Set
    End Property
    Private mundtempodoenca As String
    Public Property undtempodoenca() As String
        Get
            Return mundtempodoenca
        End Get
        Set(ByVal value As String)
            mundtempodoenca = value
        End Set
    End Property
    Private mindicacaoclinica As String
    Public Property indicacaoclinica() As String
        Get
            Return mindicacaoclinica
        End Get
        Set(ByVal value As String)
            mindicacaoclinica = value
        End Set
    End Property
    ''' <summary>
    ''' Date fields start at Date.MinValue. Gravar and Editar still pass that value to
    ''' FormatoDataSql, so whatever that helper returns for it is what gets written.
    ''' </summary>
    Private mprevistaentrega As Date
    Public Property previstaentrega() As Date
        Get
            Return mprevistaentrega
        End Get
        Set(ByVal value As Date)
            mprevistaentrega = value
        End Set
    End Property
    Private mhorarioentrega As String
    Public Property horarioentrega() As String
        Get
            Return mhorarioentrega
        End Get
        Set(ByVal value As String)
            mhorarioentrega = value
        End Set
    End Property
    Private mdata As Date
    Public Property data() As Date
        Get
            Return mdata
        End Get
        Set(ByVal value As Date)
            mdata = value
        End Set
    End Property
    Private mhorario As String
    Public Property horario() As String
        Get
            Return mhorario
        End Get
        Set(ByVal value As String)
            mhorario = value
        End Set
    End Property
    ''' <summary>
    ''' Pesquisar joins clients with INNER JOIN on this column, so an order whose idcliente has no
    ''' client row never shows up in its results.
    ''' </summary>
    Private midcliente As Integer
    Public Property idcliente() As Integer
        Get
            Return midcliente
        End Get
        Set(ByVal value As Integer)
            midcliente = value
        End Set
    End Property
    Private midadestr As String
    Public Property idadestr() As String
        Get
            Return midadestr
        End Get
        Set(ByVal value As String)
            midadestr = value
        End Set
    End Property
    ''' <summary>
    ''' Joined with LEFT JOIN in Pesquisar, so an order without a matching requisitante is still
    ''' listed, with null requisitante columns.
    ''' </summary>
    Private midrequisitante As Integer
    Public Property idrequisitante() As Integer
        Get
            Return midrequisitante
        End Get
        Set(ByVal value As Integer)
            midrequisitante = value
        End Set
    End Property
    Private mobservacoes As String
    Public Property observacoes() As String
        Get
            Return mobservacoes
        End Get
        Set(ByVal value As String)
            mobservacoes = value
        End Set
    End Property
    ''' <summary>
    ''' PesquisarResumo adds this column up per institution, so it is the value behind its totals.
    ''' </summary>
    Private mqtdexames As Integer
    Public Property qtdexames() As Integer
        Get
            Return mqtdexames
        End Get
        Set(ByVal value As Integer)
            mqtdexames = value
        End Set
    End Property
    ''' <summary>
    ''' Written into SQL as the VB text True or False, which MySQL reads as its TRUE and FALSE
    ''' keywords.
    ''' </summary>
    Private mpacienteinternado As Boolean
    Public Property pacienteinternado() As Boolean
        Get
            Return mpacienteinternado
        End Get
        Set(ByVal value As Boolean)
            mpacienteinternado = value
        End Set
    End Property
    Private mnumeroquarto As String
    Public Property numeroquarto() As String
        Get
            Return mnumeroquarto
        End Get
        Set(ByVal value As String)
            mnumeroquarto = value
        End Set
    End Property
    Private mlocalizacaopaciente As String
    Public Property localizacaopaciente() As String
        Get
            Return mlocalizacaopaciente
        End Get
        Set(ByVal value As String)
            mlocalizacaopaciente = value
        End Set
    End Property
    Private mnivelprioridade As Integer
    Public Property nivelprioridade() As Integer
        Get
            Return mnivelprioridade
        End Get
        Set(ByVal value As Integer)
            mnivelprioridade = value
        End Set
    End Property
    Private mprotocolo As String
    Public Property protocolo() As String
        Get
            Return mprotocolo
        End Get
        Set(ByVal value As String)
            mprotocolo = value
        End Set
    End Property
    Private mdataautorizacao As Date
    Public Property dataautorizacao() As Date
        Get
            Return mdataautorizacao
        End Get
        Set(ByVal value As Date)
            mdataautorizacao = value
        End Set
    End Property
    Private mnumeroguiaautorizacao As String
    Public Property numeroguiaautorizacao() As String
        Get
            Return mnumeroguiaautorizacao
        End Get
        Set(ByVal value As String)
            mnumeroguiaautorizacao = value
        End Set
    End Property
    Private mhoraautorizacao As String
    Public Property horaautorizacao() As String
        Get
            Return mhoraautorizacao
        End Get
        Set(ByVal value As String)
            mhoraautorizacao = value
        End Set
    End Property
    Private mdataemissaoguia As Date
    Public Property dataemissaoguia() As Date
        Get
            Return mdataemissaoguia
        End Get
        Set(ByVal value As Date)
            mdataemissaoguia = value
        End Set
    End Property
    Private mnumeroguiaprincipal As String
    Public Property numeroguiaprincipal() As String
        Get
            Return mnumeroguiaprincipal
        End Get
        Set(ByVal value As String)
            mnumeroguiaprincipal = value
        End Set
    End Property
    ''' <summary>
    ''' Stored and written exactly like the other text fields: backslashes doubled, single quotes
    ''' removed, and the result placed between quotes.
    ''' </summary>
    Private msenhautorizacao As String
    Public Property senhautorizacao() As String
        Get
            Return msenhautorizacao
        End Get
        Set(ByVal value As String)
            msenhautorizacao = value
        End Set
    End Property
    Private mvalidadesenha As Date
    Public Property validadesenha() As Date
        Get
            Return mvalidadesenha
        End Get
        Set(ByVal value As Date)
            mvalidadesenha = value
        End Set
    End Property
    Private mcaratersolicitacao As String
    Public Property caratersolicitacao() As String
        Get
            Return mcaratersolicitacao
        End Get
        Set(ByVal value As String)
            mcaratersolicitacao = value
        End Set
    End Property
    Private mcid10 As String
    Public Property cid10() As String
        Get
            Return mcid10
        End Get
        Set(ByVal value As String)
            mcid10 = value
        End Set
    End Property
    Private mdum As Date
    Public Property dum() As Date
        Get
            Return mdum
        End Get
        Set(ByVal value As Date)
            mdum = value
        End Set
    End Property
    ''' <summary>
    ''' An unset value of 0 is inserted as 0. The LEFT JOIN in Pesquisar and PesquisarResumo keeps
    ''' such orders, with a null institution name.
    ''' </summary>
    Private midinstituicao As Integer
    Public Property idinstituicao() As Integer
        Get
            Return midinstituicao
        End Get
        Set(ByVal value As Integer)
            midinstituicao = value
        End Set
    End Property
    ''' <summary>
    ''' Pesquisar gives this column special meaning: filtering on it also admits rows where it is
    ''' '', and filtering on institution name also requires it to be 'Aguardando'.
    ''' </summary>
    Private midpedidosistemaorigem As String
    Public Property idpedidosistemaorigem() As String
        Get
            Return midpedidosistemaorigem
        End Get
        Set(ByVal value As String)
            midpedidosistemaorigem = value
        End Set
    End Property
    Private mdatarecebimentoped As Date
    Public Property datarecebimentoped() As Date
        Get
            Return mdatarecebimentoped
        End Get
        Set(ByVal value As Date)
            mdatarecebimentoped = value
        End Set
    End Property
    ''' <summary>
    ''' Every search method filters by company through this column, while Gravar and Editar write
    ''' the field's value into it.
    ''' </summary>
    Private midempresa As Integer
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property
    ''' <summary>
    ''' Set by Buscar and Buscar2 to the number of rows the query returned. Only the first of those
    ''' rows is copied into the fields. It stays unchanged until one of those two methods runs.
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
#End Region
    ''' <summary>
    ''' Reads the highest idpedidoweb in the table by sorting descending and taking one row, and
    ''' returns it. It returns the largest existing key, not the next free one: with keys 1 to 57
    ''' the result is 57. When the helper yields 0, the method returns 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSql As String = "Select idpedidoweb From jalnenexmonitor.tbpedidosweb order by idpedidoweb desc limit 1"
        Dim Cod As Integer
        Dim clsDados As New clsDados
        Cod = clsDados.RetornarIdNumerico(sSql)
        If Cod = 0 Then Cod = 1
        Return Cod
    End Function

    ''' <summary>
    ''' Copies the first row where column Campo equals ValorAProcurar into the fields. Campo is
    ''' pasted into the SQL as a column name, so it must name a column of tbpedidosweb.
    ''' ValorAProcurar must not be Nothing, because GetType is called on it and would throw.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sSql As String
        ' The runtime type picks how the value reaches the query. "42" as a String uses the @valor
        ' parameter, while 42 as an Integer is written into the text as Where idcliente=42.
        Dim nType As Type = ValorAProcurar.GetType
        If nType.ToString = "System.String" Or nType.ToString = "System.Char" Then
            sSql = "Select * From jalnenexmonitor.tbpedidosweb Where " & Campo & "=@valor"
        Else
            ' Non-text values go into the statement through their string conversion. A Date or
            ' Double therefore appears in the current culture's format.
            sSql = "Select * From jalnenexmonitor.tbpedidosweb Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Dataset As DataSet
        Dim clsDados As New clsDados
        ' The @valor parameter is always sent, built from ValorAProcurar.ToString, even when the
        ' numeric branch produced SQL with no @valor in it.
        Dataset = clsDados.RetornarDataSet(sSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' The row count is stored before anything else, so a caller can check NumRegistros > 0 to
        ' see whether the fields were refreshed.
        Me.NumRegistros = Dataset.Tables(0).Rows.Count
        ' With no matching row, every field keeps whatever value it held before the call. Reusing
        ' one object for several searches can therefore leave stale values that look current.
        If Me.NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A null column leaves the previous
            ' field value in place, not a default. Values are converted implicitly from Object to
            ' the property's type.
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idpedidoweb")) Then Me.idpedidoweb = Dataset.Tables(0).Rows(0).Item("idpedidoweb")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idusuario")) Then Me.idusuario = Dataset.Tables(0).Rows(0).Item("idusuario")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipoatendimento")) Then Me.tipoatendimento = Dataset.Tables(0).Rows(0).Item("tipoatendimento")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("indicacaoacidente")) Then Me.indicacaoacidente = Dataset.Tables(0).Rows(0).Item("indicacaoacidente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipodesaida")) Then Me.tipodesaida = Dataset.Tables(0).Rows(0).Item("tipodesaida")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipodedoenca")) Then Me.tipodedoenca = Dataset.Tables(0).Rows(0).Item("tipodedoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tempodedoenca")) Then Me.tempodedoenca = Dataset.Tables(0).Rows(0).Item("tempodedoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("undtempodoenca")) Then Me.undtempodoenca = Dataset.Tables(0).Rows(0).Item("undtempodoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("indicacaoclinica")) Then Me.indicacaoclinica = Dataset.Tables(0).Rows(0).Item("indicacaoclinica")
            ' Date columns are copied only when their text passes IsDate. The text is then
            ' converted back to Date with the same culture rules, so an unparseable date is
            ' skipped silently rather than raising an error.
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("previstaentrega")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("previstaentrega").ToString) Then Me.previstaentrega = Dataset.Tables(0).Rows(0).Item("previstaentrega").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horarioentrega")) Then Me.horarioentrega = Dataset.Tables(0).Rows(0).Item("horarioentrega")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("data")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("data").ToString) Then Me.data = Dataset.Tables(0).Rows(0).Item("data").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horario")) Then Me.horario = Dataset.Tables(0).Rows(0).Item("horario")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idcliente")) Then Me.idcliente = Dataset.Tables(0).Rows(0).Item("idcliente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idadestr")) Then Me.idadestr = Dataset.Tables(0).Rows(0).Item("idadestr")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idrequisitante")) Then Me.idrequisitante = Dataset.Tables(0).Rows(0).Item("idrequisitante")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("observacoes")) Then Me.observacoes = Dataset.Tables(0).Rows(0).Item("observacoes")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("qtdexames")) Then Me.qtdexames = Dataset.Tables(0).Rows(0).Item("qtdexames")
            ' The stored value is converted implicitly to Boolean, so a numeric 0 or 1 from the
            ' column becomes False or True.
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("pacienteinternado")) Then Me.pacienteinternado = Dataset.Tables(0).Rows(0).Item("pacienteinternado")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroquarto")) Then Me.numeroquarto = Dataset.Tables(0).Rows(0).Item("numeroquarto")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("localizacaopaciente")) Then Me.localizacaopaciente = Dataset.Tables(0).Rows(0).Item("localizacaopaciente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("nivelprioridade")) Then Me.nivelprioridade = Dataset.Tables(0).Rows(0).Item("nivelprioridade")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("protocolo")) Then Me.protocolo = Dataset.Tables(0).Rows(0).Item("protocolo")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dataautorizacao")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dataautorizacao").ToString) Then Me.dataautorizacao = Dataset.Tables(0).Rows(0).Item("dataautorizacao").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroguiaautorizacao")) Then Me.numeroguiaautorizacao = Dataset.Tables(0).Rows(0).Item("numeroguiaautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horaautorizacao")) Then Me.horaautorizacao = Dataset.Tables(0).Rows(0).Item("horaautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dataemissaoguia")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dataemissaoguia").ToString) Then Me.dataemissaoguia = Dataset.Tables(0).Rows(0).Item("dataemissaoguia").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroguiaprincipal")) Then Me.numeroguiaprincipal = Dataset.Tables(0).Rows(0).Item("numeroguiaprincipal")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("senhautorizacao")) Then Me.senhautorizacao = Dataset.Tables(0).Rows(0).Item("senhautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("validadesenha")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("validadesenha").ToString) Then Me.validadesenha = Dataset.Tables(0).Rows(0).Item("validadesenha").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("caratersolicitacao")) Then Me.caratersolicitacao = Dataset.Tables(0).Rows(0).Item("caratersolicitacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("cid10")) Then Me.cid10 = Dataset.Tables(0).Rows(0).Item("cid10")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dum")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dum").ToString) Then Me.dum = Dataset.Tables(0).Rows(0).Item("dum").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idinstituicao")) Then Me.idinstituicao = Dataset.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idpedidosistemaorigem")) Then Me.idpedidosistemaorigem = Dataset.Tables(0).Rows(0).Item("idpedidosistemaorigem")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("datarecebimentoped")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("datarecebimentoped").ToString) Then Me.datarecebimentoped = Dataset.Tables(0).Rows(0).Item("datarecebimentoped").ToString
            ' This is the last column copied. Any column added to the table must get a matching
            ' line both here and in Buscar2, or it will never be loaded.
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idempresa")) Then Me.idempresa = Dataset.Tables(0).Rows(0).Item("idempresa")
        End If
    End Sub
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim sSql As String
        Dim nType As Type = ValorAProcurar.GetType
        If nType.ToString = "System.String" Or nType.ToString = "System.Char" Then
            ' The key condition is joined with AND, so the row must match both the chosen column
            ' and the given key. Otherwise NumRegistros becomes 0 and the fields stay as they
            ' were.
            sSql = "Select * From jalnenexmonitor.tbpedidosweb Where " & Campo & "=@valor and idpedidoweb = " & pIdPk & " "
        Else
            ' Here both the value and the key are written into the statement as text. The spacing
            ' around "and" keeps the two conditions from running together.
            sSql = "Select * From jalnenexmonitor.tbpedidosweb Where " & Campo & "=" & ValorAProcurar & "  and idpedidoweb = " & pIdPk & " "
        End If
        Dim Dataset As DataSet
        Dim clsDados As New clsDados
        ' The parameter is built from ValorAProcurar.ToString in both branches, exactly as in
        ' Buscar.
        Dataset = clsDados.RetornarDataSet(sSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        Me.NumRegistros = Dataset.Tables(0).Rows.Count
        ' The copy block below mirrors Buscar line for line, with the same null checks, implicit
        ' conversions and IsDate guards. Changes to one block must be repeated in the other.
        If Me.NumRegistros > 0 Then
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idpedidoweb")) Then Me.idpedidoweb = Dataset.Tables(0).Rows(0).Item("idpedidoweb")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idusuario")) Then Me.idusuario = Dataset.Tables(0).Rows(0).Item("idusuario")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipoatendimento")) Then Me.tipoatendimento = Dataset.Tables(0).Rows(0).Item("tipoatendimento")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("indicacaoacidente")) Then Me.indicacaoacidente = Dataset.Tables(0).Rows(0).Item("indicacaoacidente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipodesaida")) Then Me.tipodesaida = Dataset.Tables(0).Rows(0).Item("tipodesaida")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tipodedoenca")) Then Me.tipodedoenca = Dataset.Tables(0).Rows(0).Item("tipodedoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("tempodedoenca")) Then Me.tempodedoenca = Dataset.Tables(0).Rows(0).Item("tempodedoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("undtempodoenca")) Then Me.undtempodoenca = Dataset.Tables(0).Rows(0).Item("undtempodoenca")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("indicacaoclinica")) Then Me.indicacaoclinica = Dataset.Tables(0).Rows(0).Item("indicacaoclinica")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("previstaentrega")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("previstaentrega").ToString) Then Me.previstaentrega = Dataset.Tables(0).Rows(0).Item("previstaentrega").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horarioentrega")) Then Me.horarioentrega = Dataset.Tables(0).Rows(0).Item("horarioentrega")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("data")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("data").ToString) Then Me.data = Dataset.Tables(0).Rows(0).Item("data").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horario")) Then Me.horario = Dataset.Tables(0).Rows(0).Item("horario")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idcliente")) Then Me.idcliente = Dataset.Tables(0).Rows(0).Item("idcliente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idadestr")) Then Me.idadestr = Dataset.Tables(0).Rows(0).Item("idadestr")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idrequisitante")) Then Me.idrequisitante = Dataset.Tables(0).Rows(0).Item("idrequisitante")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("observacoes")) Then Me.observacoes = Dataset.Tables(0).Rows(0).Item("observacoes")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("qtdexames")) Then Me.qtdexames = Dataset.Tables(0).Rows(0).Item("qtdexames")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("pacienteinternado")) Then Me.pacienteinternado = Dataset.Tables(0).Rows(0).Item("pacienteinternado")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroquarto")) Then Me.numeroquarto = Dataset.Tables(0).Rows(0).Item("numeroquarto")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("localizacaopaciente")) Then Me.localizacaopaciente = Dataset.Tables(0).Rows(0).Item("localizacaopaciente")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("nivelprioridade")) Then Me.nivelprioridade = Dataset.Tables(0).Rows(0).Item("nivelprioridade")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("protocolo")) Then Me.protocolo = Dataset.Tables(0).Rows(0).Item("protocolo")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dataautorizacao")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dataautorizacao").ToString) Then Me.dataautorizacao = Dataset.Tables(0).Rows(0).Item("dataautorizacao").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroguiaautorizacao")) Then Me.numeroguiaautorizacao = Dataset.Tables(0).Rows(0).Item("numeroguiaautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("horaautorizacao")) Then Me.horaautorizacao = Dataset.Tables(0).Rows(0).Item("horaautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dataemissaoguia")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dataemissaoguia").ToString) Then Me.dataemissaoguia = Dataset.Tables(0).Rows(0).Item("dataemissaoguia").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("numeroguiaprincipal")) Then Me.numeroguiaprincipal = Dataset.Tables(0).Rows(0).Item("numeroguiaprincipal")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("senhautorizacao")) Then Me.senhautorizacao = Dataset.Tables(0).Rows(0).Item("senhautorizacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("validadesenha")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("validadesenha").ToString) Then Me.validadesenha = Dataset.Tables(0).Rows(0).Item("validadesenha").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("caratersolicitacao")) Then Me.caratersolicitacao = Dataset.Tables(0).Rows(0).Item("caratersolicitacao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("cid10")) Then Me.cid10 = Dataset.Tables(0).Rows(0).Item("cid10")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("dum")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("dum").ToString) Then Me.dum = Dataset.Tables(0).Rows(0).Item("dum").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idinstituicao")) Then Me.idinstituicao = Dataset.Tables(0).Rows(0).Item("idinstituicao")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idpedidosistemaorigem")) Then Me.idpedidosistemaorigem = Dataset.Tables(0).Rows(0).Item("idpedidosistemaorigem")
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("datarecebimentoped")) Then If IsDate(Dataset.Tables(0).Rows(0).Item("datarecebimentoped").ToString) Then Me.datarecebimentoped = Dataset.Tables(0).Rows(0).Item("datarecebimentoped").ToString
            If Not IsDBNull(Dataset.Tables(0).Rows(0).Item("idempresa")) Then Me.idempresa = Dataset.Tables(0).Rows(0).Item("idempresa")
        End If
    End Sub
    ''' <summary>
    ''' Builds one INSERT covering 36 columns, leaving out idpedidoweb so the database assigns it,
    ''' then runs it and returns the new key. Columns and values are paired by position, so a column
    ''' added to the first list needs its value at the same place in VALUES. Gravar does not store
    ''' the new key in midpedidoweb. The caller must assign the returned value to idpedidoweb before
    ''' calling Editar or Excluir on this object.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim objSQL As New System.Text.StringBuilder
        objSQL.Append("insert into jalnenexmonitor.tbpedidosweb ")
        objSQL.Append(" (")
        objSQL.Append("idusuario")
        objSQL.Append(", ")
        objSQL.Append("tipoatendimento")
        objSQL.Append(", ")
        objSQL.Append("indicacaoacidente")
        objSQL.Append(", ")
        objSQL.Append("tipodesaida")
        objSQL.Append(", ")
        objSQL.Append("tipodedoenca")
        objSQL.Append(", ")
        objSQL.Append("tempodedoenca")
        objSQL.Append(", ")
        objSQL.Append("undtempodoenca")
        objSQL.Append(", ")
        objSQL.Append("indicacaoclinica")
        objSQL.Append(", ")
        objSQL.Append("previstaentrega")
        objSQL.Append(", ")
        objSQL.Append("horarioentrega")
        objSQL.Append(", ")
        objSQL.Append("data")
        objSQL.Append(", ")
        objSQL.Append("horario")
        objSQL.Append(", ")
        objSQL.Append("idcliente")
        objSQL.Append(", ")
        objSQL.Append("idadestr")
        objSQL.Append(", ")
        objSQL.Append("idrequisitante")
        objSQL.Append(", ")
        objSQL.Append("observacoes")
        objSQL.Append(", ")
        objSQL.Append("qtdexames")
        objSQL.Append(", ")
        objSQL.Append("pacienteinternado")
        objSQL.Append(", ")
        objSQL.Append("numeroquarto")
        objSQL.Append(", ")
        objSQL.Append("localizacaopaciente")
        objSQL.Append(", ")
        objSQL.Append("nivelprioridade")
        objSQL.Append(", ")
        objSQL.Append("protocolo")
        objSQL.Append(", ")
        objSQL.Append("dataautorizacao")
        objSQL.Append(", ")
        objSQL.Append("numeroguiaautorizacao")
        objSQL.Append(", ")
        objSQL.Append("horaautorizacao")
        objSQL.Append(", ")
        objSQL.Append("dataemissaoguia")
        objSQL.Append(", ")
        objSQL.Append("numeroguiaprincipal")
        objSQL.Append(", ")
        objSQL.Append("senhautorizacao")
        objSQL.Append(", ")
        objSQL.Append("validadesenha")
        objSQL.Append(", ")
        objSQL.Append("caratersolicitacao")
        objSQL.Append(", ")
        objSQL.Append("cid10")
        objSQL.Append(", ")
        objSQL.Append("dum")
        objSQL.Append(", ")
        objSQL.Append("idinstituicao")
        objSQL.Append(", ")
        objSQL.Append("idpedidosistemaorigem")
        objSQL.Append(", ")
        objSQL.Append("datarecebimentoped")
        objSQL.Append(", ")
        objSQL.Append("idempresa")
        objSQL.Append(") ")
        objSQL.Append(" VALUES (")
        ' Numeric fields are concatenated without quotes, using their default string conversion.
        objSQL.Append("" & midusuario & "")
        objSQL.Append(", ")
        objSQL.Append("" & mtipoatendimento & "")
        objSQL.Append(", ")
        objSQL.Append("" & mindicacaoacidente & "")
        objSQL.Append(", ")
        objSQL.Append("" & mtipodesaida & "")
        objSQL.Append(", ")
        ' Text values are escaped before quoting. Doubling backslashes makes MySQL read each one
        ' as a literal backslash, so a value ending in \ cannot consume the closing quote. Single
        ' quotes are dropped rather than escaped, so D'Avila is stored as DAvila.
        objSQL.Append("'" & Replace(Replace(mtipodedoenca, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & mtempodedoenca & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mundtempodoenca, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mindicacaoclinica, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        ' No quotes are added around dates, so FormatoDataSql's return value is placed in the
        ' statement exactly as it comes back.
        objSQL.Append("" & FormatoDataSql(mprevistaentrega) & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mdata) & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & midcliente & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & midrequisitante & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & mqtdexames & "")
        objSQL.Append(", ")
        ' The Boolean becomes True or False in the SQL text, and MySQL reads those words as its
        ' boolean keywords.
        objSQL.Append("" & mpacienteinternado & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mnumeroquarto, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mlocalizacaopaciente, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & mnivelprioridade & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mprotocolo, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mdataautorizacao) & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mnumeroguiaautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mhoraautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mdataemissaoguia) & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mnumeroguiaprincipal, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(msenhautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mvalidadesenha) & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mcaratersolicitacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(mcid10, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mdum) & "")
        objSQL.Append(", ")
        objSQL.Append("" & midinstituicao & "")
        objSQL.Append(", ")
        objSQL.Append("'" & Replace(Replace(midpedidosistemaorigem, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("" & FormatoDataSql(mdatarecebimentoped) & "")
        objSQL.Append(", ")
        objSQL.Append("" & midempresa & "")
        objSQL.Append(");")
        Dim clsDados As New clsDados
        ' The insert has to run before the key lookup below, which reads the id generated by the
        ' most recent insert.
        clsDados.ExecutarComando(objSQL.ToString)
        ' MySQL's last_insert_id() is tracked per connection. The value read here belongs to this
        ' insert only when clsDados runs both statements on the same connection.
        Dim Dataset As DataSet = clsDados.RetornarDataSet("Select last_insert_id()")
        ' The first cell of the single-row result holds the new key, converted implicitly to
        ' Integer.
        Dim lngCodigo As Integer = Dataset.Tables(0).Rows(0).Item(0)
        Dataset = Nothing
        Return lngCodigo
    End Function
    ''' <summary>
    ''' Overwrites all 36 non-key columns of the row whose idpedidoweb equals midpedidoweb with the
    ''' current field values. Fields the caller never set are written too, as 0, '' or
    ''' FormatoDataSql of Date.MinValue. Loading the row with Buscar before changing properties
    ''' keeps the other columns' existing values.
    ''' </summary>
    Public Sub Editar()
        Dim objSQL As New System.Text.StringBuilder
        objSQL.Append("Update jalnenexmonitor.tbpedidosweb ")
        objSQL.Append("set ")
        objSQL.Append("idusuario=")
        objSQL.Append("" & midusuario & "")
        objSQL.Append(", ")
        objSQL.Append("tipoatendimento=")
        objSQL.Append("" & mtipoatendimento & "")
        objSQL.Append(", ")
        objSQL.Append("indicacaoacidente=")
        objSQL.Append("" & mindicacaoacidente & "")
        objSQL.Append(", ")
        objSQL.Append("tipodesaida=")
        objSQL.Append("" & mtipodesaida & "")
        objSQL.Append(", ")
        objSQL.Append("tipodedoenca=")
        objSQL.Append("'" & Replace(Replace(mtipodedoenca, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("tempodedoenca=")
        objSQL.Append("" & mtempodedoenca & "")
        objSQL.Append(", ")
        objSQL.Append("undtempodoenca=")
        objSQL.Append("'" & Replace(Replace(mundtempodoenca, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("indicacaoclinica=")
        objSQL.Append("'" & Replace(Replace(mindicacaoclinica, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("previstaentrega=")
        ' Date columns take FormatoDataSql's output verbatim, the same way Gravar writes them.
        objSQL.Append(FormatoDataSql(mprevistaentrega))
        objSQL.Append(", ")
        objSQL.Append("horarioentrega=")
        objSQL.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("data=")
        objSQL.Append(FormatoDataSql(mdata))
        objSQL.Append(", ")
        objSQL.Append("horario=")
        objSQL.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("idcliente=")
        objSQL.Append("" & midcliente & "")
        objSQL.Append(", ")
        objSQL.Append("idadestr=")
        objSQL.Append("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("idrequisitante=")
        objSQL.Append("" & midrequisitante & "")
        objSQL.Append(", ")
        objSQL.Append("observacoes=")
        objSQL.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("qtdexames=")
        objSQL.Append("" & mqtdexames & "")
        objSQL.Append(", ")
        objSQL.Append("pacienteinternado=")
        objSQL.Append("" & mpacienteinternado & "")
        objSQL.Append(", ")
        objSQL.Append("numeroquarto=")
        objSQL.Append("'" & Replace(Replace(mnumeroquarto, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("localizacaopaciente=")
        objSQL.Append("'" & Replace(Replace(mlocalizacaopaciente, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("nivelprioridade=")
        objSQL.Append("" & mnivelprioridade & "")
        objSQL.Append(", ")
        objSQL.Append("protocolo=")
        objSQL.Append("'" & Replace(Replace(mprotocolo, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("dataautorizacao=")
        objSQL.Append(FormatoDataSql(mdataautorizacao))
        objSQL.Append(", ")
        objSQL.Append("numeroguiaautorizacao=")
        objSQL.Append("'" & Replace(Replace(mnumeroguiaautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("horaautorizacao=")
        objSQL.Append("'" & Replace(Replace(mhoraautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("dataemissaoguia=")
        objSQL.Append(FormatoDataSql(mdataemissaoguia))
        objSQL.Append(", ")
        objSQL.Append("numeroguiaprincipal=")
        objSQL.Append("'" & Replace(Replace(mnumeroguiaprincipal, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("senhautorizacao=")
        objSQL.Append("'" & Replace(Replace(msenhautorizacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("validadesenha=")
        objSQL.Append(FormatoDataSql(mvalidadesenha))
        objSQL.Append(", ")
        objSQL.Append("caratersolicitacao=")
        objSQL.Append("'" & Replace(Replace(mcaratersolicitacao, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("cid10=")
        objSQL.Append("'" & Replace(Replace(mcid10, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("dum=")
        objSQL.Append(FormatoDataSql(mdum))
        objSQL.Append(", ")
        objSQL.Append("idinstituicao=")
        objSQL.Append("" & midinstituicao & "")
        objSQL.Append(", ")
        objSQL.Append("idpedidosistemaorigem=")
        objSQL.Append("'" & Replace(Replace(midpedidosistemaorigem, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("datarecebimentoped=")
        objSQL.Append(FormatoDataSql(mdatarecebimentoped))
        objSQL.Append(", ")
        objSQL.Append("idempresa=")
        objSQL.Append("" & midempresa & "")
        ' The key is the only condition. If midpedidoweb still holds 0, or a key that no longer
        ' exists, the update changes no rows.
        objSQL.Append(" where idpedidoweb=")
        ' The trailing semicolon ends the statement, the same way Gravar and Excluir end theirs.
        objSQL.Append("" & midpedidoweb & "" & ";")
        Dim clsDados As New clsDados
        clsDados.ExecutarComando(objSQL.ToString)
    End Sub
    ''' <summary>
    ''' Updates only the delivery date, delivery time, origin-system id and received date of the row
    ''' keyed by midpedidoweb. Every other column keeps its stored value, so this is the narrower
    ''' alternative to Editar when only these four values change.
    ''' </summary>
    Public Sub atualizarDadosPedido()
        Dim objSQL As New System.Text.StringBuilder
        objSQL.Append("Update jalnenexmonitor.tbpedidosweb ")
        objSQL.Append("set ")
        objSQL.Append("previstaentrega=")
        objSQL.Append(FormatoDataSql(mprevistaentrega))
        objSQL.Append(", ")
        objSQL.Append("horarioentrega=")
        objSQL.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("idpedidosistemaorigem=")
        objSQL.Append("'" & Replace(Replace(midpedidosistemaorigem, "\", "\\"), "'", "") & "'")
        objSQL.Append(", ")
        objSQL.Append("datarecebimentoped=")
        ' No comma follows the last assignment. A further column must be preceded by its own ", "
        ' to keep the SET list valid.
        objSQL.Append(FormatoDataSql(mdatarecebimentoped))

        ' The leading space keeps "where" separate from the preceding date value.
        objSQL.Append(" where idpedidoweb=")
        objSQL.Append("" & midpedidoweb & "" & ";")
        Dim clsDados As New clsDados
        clsDados.ExecutarComando(objSQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the single row keyed by midpedidoweb. With an unset key of 0, the delete matches
    ''' only a row whose key is 0.
    ''' </summary>
    Public Sub Excluir()
        Dim objSQL As New System.Text.StringBuilder
        objSQL.Append("Delete From jalnenexmonitor.tbpedidosweb ")
        objSQL.Append(" where idpedidoweb=")
        objSQL.Append("" & midpedidoweb & "" & ";")
        Dim clsDados As New clsDados
        clsDados.ExecutarComando(objSQL.ToString)
    End Sub
    ''' <summary>
    ''' Returns orders for one company, joined with client, institution and requisitante columns.
    ''' Campo, Parametro and Valor form an optional extra condition, pasted as raw SQL. Valor must
    ''' therefore already be a complete literal: Campo "c.nome", Parametro "like" and Valor
    ''' "'%ana%'" add AND c.nome like '%ana%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal idempresa As Integer) As DataSet
        Dim objSQL As New System.Text.StringBuilder
        objSQL.AppendLine("SELECT ")
        objSQL.AppendLine("    pw.*, ")
        ' The client name is returned twice, as nomecliente and as nome, so callers can read it
        ' under either column name.
        objSQL.AppendLine("    c.nome AS nomecliente, c.codsistemaorigem AS codsistemaorigemcliente, c.datanascimento, c.nome, c.cpf, c.rg, c.sexo, c.email, c.nomesocial, c.nomeresponsavel, c.nomemae, ")
        objSQL.AppendLine("    i.razaosocial as nomeinstituicao, ")
        ' Requisitante email is aliased to emailrequisitante so it does not clash with the
        ' client's email column in the same result.
        objSQL.AppendLine("    r.nome as nomerequisitante, r.numeronoconselho, r.ufconselhodeclasse, r.email as emailrequisitante ")
        objSQL.AppendLine("FROM jalnenexmonitor.tbpedidosweb pw ")
        ' INNER JOIN drops any order whose client row is missing. The two LEFT JOINs below keep
        ' orders and fill the missing side with nulls.
        objSQL.AppendLine("INNER JOIN tbclientes c ON pw.idcliente = c.idcliente ")
        objSQL.AppendLine("LEFT JOIN tbinstituicoes i ON pw.idinstituicao = i.idinstituicao ")
        objSQL.AppendLine("LEFT JOIN tbrequisitantes r ON pw.idrequisitante = r.idrequisitante")
        ' The company filter is always present, so every extra condition below is attached to it
        ' with AND.
        objSQL.AppendLine("WHERE pw.idempresa = " & idempresa.ToString)

        ' The extra condition is added only when all three pieces are non-blank. If any is empty,
        ' Nothing or whitespace, every order of the company is returned.
        If Not String.IsNullOrWhiteSpace(Campo) AndAlso Not String.IsNullOrWhiteSpace(Parametro) AndAlso Not String.IsNullOrWhiteSpace(Valor) Then
            If Campo = "pw.idpedidosistemaorigem" Then
                ' Filtering on the origin-system id also admits rows whose id is ''. The
                ' parentheses keep that OR inside the extra condition; without them, rows with an
                ' empty id from any company would match.
                objSQL.AppendLine(" AND (" & Campo & " " & Parametro & " " & Valor & " OR pw.idpedidosistemaorigem = '') ")
            ElseIf Campo = "i.razaosocial" Then
                ' Filtering on institution name also requires the origin-system id to be
                ' 'Aguardando'. All terms are joined with AND, so no parentheses are needed.
                objSQL.AppendLine(" AND " & Campo & " " & Parametro & " " & Valor & " AND pw.idpedidosistemaorigem = 'Aguardando' ")
            Else
                ' Any other column gets the plain condition. Campo may use the pw, c, i or r
                ' aliases defined above.
                objSQL.AppendLine(" AND " & Campo & " " & Parametro & " " & Valor)
            End If
        End If

        Dim Sql As String = objSQL.ToString
        Dim Dataset As DataSet
        Dim clsDados As New clsDados
        Dataset = clsDados.RetornarDataSet(Sql)
        Return Dataset
    End Function

    ''' <summary>
    ''' Returns total exam counts per institution name for one company. The optional filter follows
    ''' the same rules as Pesquisar. No client or requisitante table is joined here, so Campo can
    ''' only reference pw or i columns.
    ''' </summary>
    Public Function PesquisarResumo(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal idempresa As Integer) As DataSet
        Dim objSQL As New System.Text.StringBuilder
        objSQL.AppendLine("SELECT ")
        objSQL.AppendLine("    sum(pw.qtdexames) as qtdexames, ")
        objSQL.AppendLine("    i.razaosocial as nomeinstituicao ")
        objSQL.AppendLine("FROM jalnenexmonitor.tbpedidosweb pw ")
        ' LEFT JOIN keeps orders without an institution. Those orders are summed together in one
        ' group whose nomeinstituicao is null.
        objSQL.AppendLine("LEFT JOIN tbinstituicoes i ON pw.idinstituicao = i.idinstituicao ")
        objSQL.AppendLine("WHERE pw.idempresa = " & idempresa.ToString)

        If Not String.IsNullOrWhiteSpace(Campo) AndAlso Not String.IsNullOrWhiteSpace(Parametro) AndAlso Not String.IsNullOrWhiteSpace(Valor) Then
            If Campo = "pw.idpedidosistemaorigem" Then
                ' As in Pesquisar, the parentheses keep the OR with the empty origin id from
                ' escaping the company filter. Institution-name filters get no 'Aguardando' clause
                ' here.
                objSQL.AppendLine(" AND (" & Campo & " " & Parametro & " " & Valor & " OR pw.idpedidosistemaorigem = '') ")
            Else
                objSQL.AppendLine(" AND " & Campo & " " & Parametro & " " & Valor)
            End If
        End If

        ' Grouping is by name, not id, so two institutions with identical razaosocial share one
        ' total. Three orders with 2, 3 and 1 exams at the same name give one row with qtdexames
        ' 6. The filter must be added before this line because WHERE has to precede GROUP BY.
        objSQL.AppendLine("GROUP BY i.razaosocial ")

        Dim Sql As String = objSQL.ToString
        Dim Dataset As DataSet
        Dim clsDados As New clsDados
        Dataset = clsDados.RetornarDataSet(Sql)
        Return Dataset
    End Function
    ''' <summary>
    ''' Returns at most pLinhas rows of tbpedidosweb for one company. Unlike the other searches, the
    ''' condition is not optional: Campo, Parametro and Valor are always placed after where, so
    ''' together they must form a complete predicate on this table's own columns.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal pIdempresa As Integer) As DataSet
        Dim objSQL As New System.Text.StringBuilder
        objSQL.Append("Select * From jalnenexmonitor.tbpedidosweb ")
        ' Append adds no line breaks, so the explicit spaces around each piece are what separate
        ' the words of the SQL.
        objSQL.Append("where " & Campo & " ")
        objSQL.Append("" & Parametro & " ")
        objSQL.Append("" & Valor & "")
        objSQL.Append(" and idempresa =  " & pIdempresa & " ")
        ' limit caps the row count: with pLinhas 50, at most 50 rows come back. The query has no
        ' ORDER BY, so which rows are returned is left to the server.
        objSQL.Append(" limit " & pLinhas & " ")
        Dim Sql As String = objSQL.ToString
        Dim Dataset As DataSet
        Dim clsDados As New clsDados
        Dataset = clsDados.RetornarDataSet(Sql)
        Return Dataset
    End Function
End Class
