''' <summary>
''' Maps one order row of the tbpedidos table in the web schema onto private fields exposed as
''' properties, and builds the SQL that reads, inserts and updates that row. It also runs read-only
''' searches over tbpedidos_p and its exam lines. Buscar copies the first matching row into the
''' properties through their setters. Gravar and Editar read the backing fields directly, turn them
''' into SQL literals inside a StringBuilder, and pass the text to clsDados.ExecutarComando. The
''' instance fields are the only state shared between these methods. A typical update therefore runs
''' Buscar, then property changes, then Editar. BuscarCod, EditarNumPedidoLaboratorio and the
''' Pesquisar functions work only from their arguments and never touch the instance fields.
''' </summary>
Public Class clnPedidosWeb
    ''' <summary>
    ''' Backing fields for the properties below. Gravar and Editar read them directly, so a value
    ''' assigned here is exactly what gets written. Numeric fields start at 0 and String fields
    ''' start as Nothing until something sets them.
    ''' </summary>
    Private midpedido, midpedido_p, midpostodecoleta, midcliente As Integer
    Private mdata As Date
    Private midrequisitante, midconvenio As Integer
    Private midusuario As Integer
    ''' <summary>
    ''' Money totals kept as Decimal. Gravar and Editar turn each one into text with ToString and
    ''' FormatoDecimalSql before adding it to the statement.
    ''' </summary>
    Private mtotalchs, mtotalreal As Decimal
    Private midinstituicao As Integer
    Private mqtdexames As Integer
    Private mtotaladicional As Decimal
    Private mtotaladiantamento, mtotaldesconto, mtotalconvenio As Decimal
    Private mtotaladicionalclie, mtotaladicionalconv As Decimal
    Private mtotaldescontoclie, mtotaldescontoconv As Decimal
    Private mtotalcliente As Decimal
    ''' <summary>
    ''' horario, horaautorizacao and horarioentrega are the only text fields that Gravar and Editar
    ''' write as SQL null when empty. Buscar reads all three with ToString.
    ''' </summary>
    Private mhorario As String
    Private mnumeroguiaautorizacao As String
    ''' <summary>
    ''' Held as a number and written to the SQL unquoted, like the other Integer fields.
    ''' </summary>
    Private mpacienteinternado As Integer
    Private mnumeroguiaprincipal As String
    ''' <summary>
    ''' A Date field that is never set holds the Date type's default value (Date.MinValue). Gravar
    ''' and Editar still pass that value to FormatoDataSql.
    ''' </summary>
    Private mdataautorizacao As Date
    Private mhoraautorizacao As String
    Private mprevistaentrega As Date
    Private mhorarioentrega As String
    Private msenhautorizacao As String
    Private mvalidadesenha As Date
    Private mdum As Date
    Private mdataemissaoguia As Date
    Private midconvenioplano As Integer
    Private mcaratersolicitacao As String
    Private mcid10 As String
    Private mtipoatendimento As Integer
    Private mindicacaoacidente As Integer
    Private mtipodesaida As Integer
    Private mtipodedoenca As String
    Private mtempodedoenca As Integer
    Private mundtempodoenca As String
    Private mindicacaoclinica As String
    Private midadestr As String
    ''' <summary>
    ''' Primary key of the row. Gravar inserts it exactly as given, and Editar uses it only in its
    ''' WHERE clause, so set it before either call.
    ''' </summary>
    Public Property idpedido As Integer
        Get
            Return midpedido
        End Get
        Set(value As Integer)
            midpedido = value
        End Set
    End Property
    ''' <summary>
    ''' Written at the end of both the INSERT column list and the UPDATE SET list.
    ''' </summary>
    Public Property idpedido_p As Integer
        Get
            Return midpedido_p
        End Get
        Set(value As Integer)
            midpedido_p = value
        End Set
    End Property
    Public Property idpostodecoleta As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(value As Integer)
            midpostodecoleta = value
        End Set
    End Property
    Public Property idcliente As Integer
        Get
            Return midcliente
        End Get
        Set(value As Integer)
            midcliente = value
        End Set
    End Property
    Public Property data As Date
        Get
            Return mdata
        End Get
        Set(value As Date)
            mdata = value
        End Set
    End Property
    Public Property idrequisitante As Integer
        Get
            Return midrequisitante
        End Get
        Set(value As Integer)
            midrequisitante = value
        End Set
    End Property
    Public Property idinstituicao As Integer
        Get
            Return midinstituicao
        End Get
        Set(value As Integer)
            midinstituicao = value
        End Set
    End Property
    Public Property idconvenio As Integer
        Get
            Return midconvenio
        End Get
        Set(value As Integer)
            midconvenio = value
        End Set
    End Property
    Public Property idusuario As Integer
        Get
            Return midusuario
        End Get
        Set(value As Integer)
            midusuario = value
        End Set
    End Property
    Public Property totalchs As Decimal
        Get
            Return mtotalchs
        End Get
        Set(value As Decimal)
            mtotalchs = value
        End Set
    End Property
    Public Property totalreal As Decimal
        Get
            Return mtotalreal
        End Get
        Set(value As Decimal)
            mtotalreal = value
        End Set
    End Property
    Public Property qtdexames As Integer
        Get
            Return mqtdexames
        End Get
        Set(value As Integer)
            mqtdexames = value
        End Set
    End Property
    Public Property totaladicional As Decimal
        Get
            Return mtotaladicional
        End Get
        Set(value As Decimal)
            mtotaladicional = value
        End Set
    End Property
    Public Property totaladiantamento As Decimal
        Get
            Return mtotaladiantamento
        End Get
        Set(value As Decimal)
            mtotaladiantamento = value
        End Set
    End Property
    Public Property totaldesconto As Decimal
        Get
            Return mtotaldesconto
        End Get
        Set(value As Decimal)
            mtotaldesconto = value
        End Set
    End Property
    Public Property totalconvenio As Decimal
        Get
            Return mtotalconvenio
        End Get
        Set(value As Decimal)
            mtotalconvenio = value
        End Set
    End Property
    Public Property totaladicionalclie As Decimal
        Get
            Return mtotaladicionalclie
        End Get
        Set(value As Decimal)
            mtotaladicionalclie = value
        End Set
    End Property
    Public Property totaladicionalconv As Decimal
        Get
            Return mtotaladicionalconv
        End Get
        Set(value As Decimal)
            mtotaladicionalconv = value
        End Set
    End Property
    Public Property totaldescontoclie As Decimal
        Get
            Return mtotaldescontoclie
        End Get
        Set(value As Decimal)
            mtotaldescontoclie = value
        End Set
    End Property
    Public Property totaldescontoconv As Decimal
        Get
            Return mtotaldescontoconv
        End Get
        Set(value As Decimal)
            mtotaldescontoconv = value
        End Set
    End Property
    Public Property totalcliente As Decimal
        Get
            Return mtotalcliente
        End Get
        Set(value As Decimal)
            mtotalcliente = value
        End Set
    End Property
    Public Property horario As String
        Get
            Return mhorario
        End Get
        Set(value As String)
            mhorario = value
        End Set
    End Property
    Public Property numeroguiaautorizacao As String
        Get
            Return mnumeroguiaautorizacao
        End Get
        Set(value As String)
            mnumeroguiaautorizacao = value
        End Set
    End Property
    Public Property pacienteinternado As Integer
        Get
            Return mpacienteinternado
        End Get
        Set(value As Integer)
            mpacienteinternado = value
        End Set
    End Property
    Public Property numeroguiaprincipal As String
        Get
            Return mnumeroguiaprincipal
        End Get
        Set(value As String)
            mnumeroguiaprincipal = value
        End Set
    End Property
    Public Property dataautorizacao As Date
        Get
            Return mdataautorizacao
        End Get
        Set(value As Date)
            mdataautorizacao = value
        End Set
    End Property
    Public Property horaautorizacao As String
        Get
            Return mhoraautorizacao
        End Get
        Set(value As String)
            mhoraautorizacao = value
        End Set
    End Property
    Public Property previstaentrega As Date
        Get
            Return mprevistaentrega
        End Get
        Set(value As Date)
            mprevistaentrega = value
        End Set
    End Property
    Public Property horarioentrega As String
        Get
            Return mhorarioentrega
        End Get
        Set(value As String)
            mhorarioentrega = value
        End Set
    End Property
    Public Property senhautorizacao As String
        Get
            Return msenhautorizacao
        End Get
        Set(value As String)
            msenhautorizacao = value
        End Set
    End Property
    Public Property validadesenha As Date
        Get
            Return mvalidadesenha
        End Get
        Set(value As Date)
            mvalidadesenha = value
        End Set
    End Property
    Public Property dum As Date
        Get
            Return mdum
        End Get
        Set(value As Date)
            mdum = value
        End Set
    End Property
    Public Property dataemissaoguia As Date
        Get
            Return mdataemissaoguia
        End Get
        Set(value As Date)
            mdataemissaoguia = value
        End Set
    End Property
    Public Property idconvenioplano As Integer
        Get
            Return midconvenioplano
        End Get
        Set(value As Integer)
            midconvenioplano = value
        End Set
    End Property
    Public Property caratersolicitacao As String
        Get
            Return mcaratersolicitacao
        End Get
        Set(value As String)
            mcaratersolicitacao = value
        End Set
    End Property
    Public Property cid10 As String
        Get
            Return mcid10
        End Get
        Set(value As String)
            mcid10 = value
        End Set
    End Property
    Public Property tipoatendimento As Integer
        Get
            Return mtipoatendimento
        End Get
        Set(value As Integer)
            mtipoatendimento = value
        End Set
    End Property
    Public Property indicacaoacidente As Integer
        Get
            Return mindicacaoacidente
        End Get
        Set(value As Integer)
            mindicacaoacidente = value
        End Set
    End Property
    Public Property tipodesaida As Integer
        Get
            Return mtipodesaida
        End Get
        Set(value As Integer)
            mtipodesaida = value
        End Set
    End Property
    Public Property tipodedoenca As String
        Get
            Return mtipodedoenca
        End Get
        Set(value As String)
            mtipodedoenca = value
        End Set
    End Property
    Public Property tempodedoenca As Integer
        Get
            Return mtempodedoenca
        End Get
        Set(value As Integer)
            mtempodedoenca = value
        End Set
    End Property
    Public Property undtempodoenca As String
        Get
            Return mundtempodoenca
        End Get
        Set(value As String)
            mundtempodoenca = value
        End Set
    End Property
    Public Property indicacaoclinica As String
        Get
            Return mindicacaoclinica
        End Get
        Set(value As String)
            mindicacaoclinica = value
        End Set
    End Property
    Public Property idadestr As String
        Get
            Return midadestr
        End Get
        Set(value As String)
            midadestr = value
        End Set
    End Property

    ''' <summary>
    ''' Number of rows matched by the last Buscar. It is stored as Double even though it comes from
    ''' an integer row count.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the highest idpedido in tbpedidos by sorting in descending order and keeping one row. A
    ''' result of 0 becomes 1, so the function never returns 0. If ids 5, 9 and 12 are stored, it
    ''' returns 12 itself, not 13.
    ''' </summary>
    Public Function BuscarCod() As Integer

        Dim Retorno As Integer
        ' The schema name is prefixed to every table, so the same statement can run against
        ' whichever schema vNomeEsquemaWeb holds.
        Dim SQL = "select idpedido from " & vNomeEsquemaWeb & ".tbpedidos order by idpedido desc limit 1"
        Dim clsD As New clsDados
        Retorno = clsD.RetornarIdNumerico(SQL)
        If Retorno = 0 Then Retorno = 1
        Return Retorno

    End Function

    ''' <summary>
    ''' Loads the first tbpedidos row whose column Campo equals ValorAProcurar into this instance's
    ''' properties. It also records in NumRegistros how many rows matched. Campo becomes part of the
    ''' SQL text as the column name.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)

        Dim SQL As String
        ' GetType is called on ValorAProcurar, so that argument must not be Nothing.
        Dim tipo As Type = ValorAProcurar.GetType()

        ' String and Char values are compared through the @valor parameter, so quotes inside them
        ' need no escaping.
        If tipo.ToString() = "System.String" Or tipo.ToString() = "System.Char" Then
            SQL = "Select * From " & vNomeEsquemaWeb & ".tbpedidos Where " & Campo & "=@valor"
        Else
            ' Any other type, such as an integer key, is concatenated through its VB string
            ' conversion. For example, Campo "idpedido" with 42 gives Where idpedido=42.
            SQL = "Select * From " & vNomeEsquemaWeb & ".tbpedidos Where " & Campo & "=" & ValorAProcurar & ""
        End If


        Dim ds As DataSet
        Dim clsD As New clsDados
        ' The parameter is built from ValorAProcurar.ToString in both branches, but only the text
        ' branch's SQL contains @valor.
        ds = clsD.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' This is the full number of matching rows, even though only row 0 is copied into the
        ' properties.
        NumRegistros = ds.Tables(0).Rows.Count
        ' When nothing matches, every property keeps its current value. Check NumRegistros rather
        ' than the properties to detect a miss.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A null column therefore leaves the
            ' property as it was, which can include a value from an earlier Buscar on the same
            ' instance. The assignments convert from Object implicitly, so each column's type must
            ' convert to the matching property type.
            If IsDBNull(ds.Tables(0).Rows(0).Item("idpedido")) = False Then idpedido = ds.Tables(0).Rows(0).Item("idpedido")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idpedido_p")) = False Then idpedido_p = ds.Tables(0).Rows(0).Item("idpedido_p")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idpostodecoleta")) = False Then idpostodecoleta = ds.Tables(0).Rows(0).Item("idpostodecoleta")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idcliente")) = False Then idcliente = ds.Tables(0).Rows(0).Item("idcliente")
            If IsDBNull(ds.Tables(0).Rows(0).Item("data")) = False Then data = ds.Tables(0).Rows(0).Item("data")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idrequisitante")) = False Then idrequisitante = ds.Tables(0).Rows(0).Item("idrequisitante")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idinstituicao")) = False Then idinstituicao = ds.Tables(0).Rows(0).Item("idinstituicao")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idconvenio")) = False Then idconvenio = ds.Tables(0).Rows(0).Item("idconvenio")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idusuario")) = False Then idusuario = ds.Tables(0).Rows(0).Item("idusuario")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totalchs")) = False Then totalchs = ds.Tables(0).Rows(0).Item("totalchs")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totalreal")) = False Then totalreal = ds.Tables(0).Rows(0).Item("totalreal")
            If IsDBNull(ds.Tables(0).Rows(0).Item("qtdexames")) = False Then qtdexames = ds.Tables(0).Rows(0).Item("qtdexames")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaladicional")) = False Then totaladicional = ds.Tables(0).Rows(0).Item("totaladicional")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaldesconto")) = False Then totaldesconto = ds.Tables(0).Rows(0).Item("totaldesconto")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaladiantamento")) = False Then totaladiantamento = ds.Tables(0).Rows(0).Item("totaladiantamento")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totalconvenio")) = False Then totalconvenio = ds.Tables(0).Rows(0).Item("totalconvenio")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaladicionalclie")) = False Then totaladicionalclie = ds.Tables(0).Rows(0).Item("totaladicionalclie")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaldescontoclie")) = False Then totaldescontoclie = ds.Tables(0).Rows(0).Item("totaldescontoclie")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaladicionalconv")) = False Then totaladicionalconv = ds.Tables(0).Rows(0).Item("totaladicionalconv")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totaldescontoconv")) = False Then totaldescontoconv = ds.Tables(0).Rows(0).Item("totaldescontoconv")
            If IsDBNull(ds.Tables(0).Rows(0).Item("totalcliente")) = False Then totalcliente = ds.Tables(0).Rows(0).Item("totalcliente")
            ' The three time-of-day columns go through ToString, so whatever type the driver
            ' returns for them is stored as text.
            If IsDBNull(ds.Tables(0).Rows(0).Item("horario")) = False Then horario = ds.Tables(0).Rows(0).Item("horario").ToString
            If IsDBNull(ds.Tables(0).Rows(0).Item("numeroguiaautorizacao")) = False Then numeroguiaautorizacao = ds.Tables(0).Rows(0).Item("numeroguiaautorizacao")
            If IsDBNull(ds.Tables(0).Rows(0).Item("pacienteinternado")) = False Then pacienteinternado = ds.Tables(0).Rows(0).Item("pacienteinternado")
            If IsDBNull(ds.Tables(0).Rows(0).Item("numeroguiaprincipal")) = False Then numeroguiaprincipal = ds.Tables(0).Rows(0).Item("numeroguiaprincipal")
            ' Date columns are assigned directly, so the driver must return a value that converts
            ' to Date.
            If IsDBNull(ds.Tables(0).Rows(0).Item("dataautorizacao")) = False Then dataautorizacao = ds.Tables(0).Rows(0).Item("dataautorizacao")
            If IsDBNull(ds.Tables(0).Rows(0).Item("horaautorizacao")) = False Then horaautorizacao = ds.Tables(0).Rows(0).Item("horaautorizacao").ToString
            If IsDBNull(ds.Tables(0).Rows(0).Item("previstaentrega")) = False Then previstaentrega = ds.Tables(0).Rows(0).Item("previstaentrega")
            If IsDBNull(ds.Tables(0).Rows(0).Item("horarioentrega")) = False Then horarioentrega = ds.Tables(0).Rows(0).Item("horarioentrega").ToString
            If IsDBNull(ds.Tables(0).Rows(0).Item("senhautorizacao")) = False Then senhautorizacao = ds.Tables(0).Rows(0).Item("senhautorizacao")
            If IsDBNull(ds.Tables(0).Rows(0).Item("validadesenha")) = False Then validadesenha = ds.Tables(0).Rows(0).Item("validadesenha")
            If IsDBNull(ds.Tables(0).Rows(0).Item("dum")) = False Then dum = ds.Tables(0).Rows(0).Item("dum")
            If IsDBNull(ds.Tables(0).Rows(0).Item("dataemissaoguia")) = False Then dataemissaoguia = ds.Tables(0).Rows(0).Item("dataemissaoguia")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idconvenioplano")) = False Then idconvenioplano = ds.Tables(0).Rows(0).Item("idconvenioplano")
            If IsDBNull(ds.Tables(0).Rows(0).Item("caratersolicitacao")) = False Then caratersolicitacao = ds.Tables(0).Rows(0).Item("caratersolicitacao")
            If IsDBNull(ds.Tables(0).Rows(0).Item("cid10")) = False Then cid10 = ds.Tables(0).Rows(0).Item("cid10")
            If IsDBNull(ds.Tables(0).Rows(0).Item("tipoatendimento")) = False Then tipoatendimento = ds.Tables(0).Rows(0).Item("tipoatendimento")
            If IsDBNull(ds.Tables(0).Rows(0).Item("indicacaoacidente")) = False Then indicacaoacidente = ds.Tables(0).Rows(0).Item("indicacaoacidente")
            If IsDBNull(ds.Tables(0).Rows(0).Item("tipodesaida")) = False Then tipodesaida = ds.Tables(0).Rows(0).Item("tipodesaida")
            If IsDBNull(ds.Tables(0).Rows(0).Item("tipodedoenca")) = False Then tipodedoenca = ds.Tables(0).Rows(0).Item("tipodedoenca")
            If IsDBNull(ds.Tables(0).Rows(0).Item("tempodedoenca")) = False Then tempodedoenca = ds.Tables(0).Rows(0).Item("tempodedoenca")
            If IsDBNull(ds.Tables(0).Rows(0).Item("undtempodoenca")) = False Then undtempodoenca = ds.Tables(0).Rows(0).Item("undtempodoenca")
            If IsDBNull(ds.Tables(0).Rows(0).Item("indicacaoclinica")) = False Then indicacaoclinica = ds.Tables(0).Rows(0).Item("indicacaoclinica")
            If IsDBNull(ds.Tables(0).Rows(0).Item("idadestr")) = False Then idadestr = ds.Tables(0).Rows(0).Item("idadestr")
        End If

    End Sub

    ''' <summary>
    ''' Inserts the current field values as a new tbpedidos row, including an explicit idpedido. The
    ''' caller sets the key and the other properties first. The statement is plain SQL text with
    ''' literals built here, and it runs through clsDados.ExecutarComando.
    ''' </summary>
    Public Sub Gravar()
        'Monta a instrução SQL
        Dim StrSQL As New Text.StringBuilder

        ' The column list is built first, then the VALUES list.
        StrSQL.Append("insert into " & vNomeEsquemaWeb & ".tbpedidos ")
        StrSQL.Append(" (")
        ' Columns and values are matched by position, not by name. Adding, removing or moving a
        ' column needs the same change at the same place in the VALUES section below.
        StrSQL.Append("idpedido")
        StrSQL.Append(", ")
        StrSQL.Append("idpostodecoleta")
        StrSQL.Append(", ")
        StrSQL.Append("idcliente")
        StrSQL.Append(", ")
        StrSQL.Append("data")
        StrSQL.Append(", ")
        StrSQL.Append("idrequisitante")
        StrSQL.Append(", ")
        StrSQL.Append("idinstituicao")
        StrSQL.Append(", ")
        StrSQL.Append("idconvenio")
        StrSQL.Append(", ")
        StrSQL.Append("idusuario")
        StrSQL.Append(", ")
        StrSQL.Append("totalchs")
        StrSQL.Append(", ")
        StrSQL.Append("totalreal")
        StrSQL.Append(", ")
        StrSQL.Append("qtdexames")
        StrSQL.Append(", ")
        StrSQL.Append("totaladicional")
        StrSQL.Append(", ")
        StrSQL.Append("totaladiantamento")
        StrSQL.Append(", ")
        StrSQL.Append("totaldesconto")
        StrSQL.Append(", ")
        StrSQL.Append("totalconvenio")
        StrSQL.Append(", ")
        StrSQL.Append("totaladicionalclie")
        StrSQL.Append(", ")
        StrSQL.Append("totaladicionalconv")
        StrSQL.Append(", ")
        StrSQL.Append("totaldescontoclie")
        StrSQL.Append(", ")
        StrSQL.Append("totaldescontoconv")
        StrSQL.Append(", ")
        StrSQL.Append("totalcliente")
        StrSQL.Append(", ")
        StrSQL.Append("horario")
        StrSQL.Append(", ")
        StrSQL.Append("numeroguiaautorizacao")
        StrSQL.Append(", ")
        StrSQL.Append("pacienteinternado")
        StrSQL.Append(", ")
        StrSQL.Append("numeroguiaprincipal")
        StrSQL.Append(", ")
        StrSQL.Append("dataautorizacao")
        StrSQL.Append(", ")
        StrSQL.Append("horaautorizacao")
        StrSQL.Append(", ")
        StrSQL.Append("previstaentrega")
        StrSQL.Append(", ")
        StrSQL.Append("horarioentrega")
        StrSQL.Append(", ")
        StrSQL.Append("senhautorizacao")
        StrSQL.Append(", ")
        StrSQL.Append("validadesenha")
        StrSQL.Append(", ")
        StrSQL.Append("dum")
        StrSQL.Append(", ")
        StrSQL.Append("dataemissaoguia")
        StrSQL.Append(", ")
        StrSQL.Append("idconvenioplano")
        StrSQL.Append(", ")
        StrSQL.Append("caratersolicitacao")
        StrSQL.Append(", ")
        StrSQL.Append("cid10")
        StrSQL.Append(", ")
        StrSQL.Append("tipoatendimento")
        StrSQL.Append(", ")
        StrSQL.Append("indicacaoacidente")
        StrSQL.Append(", ")
        StrSQL.Append("tipodesaida")
        StrSQL.Append(", ")
        StrSQL.Append("tipodedoenca")
        StrSQL.Append(", ")
        StrSQL.Append("tempodedoenca")
        StrSQL.Append(", ")
        StrSQL.Append("undtempodoenca")
        StrSQL.Append(", ")
        StrSQL.Append("indicacaoclinica")
        StrSQL.Append(", ")
        StrSQL.Append("idadestr")
        StrSQL.Append(", ")
        ' idpedido_p is the last column here and also the last value appended before ");".
        StrSQL.Append("idpedido_p")
        StrSQL.Append(") ")
        ' Each value below is followed by ", " except the last, which keeps the value count equal
        ' to the column count.
        StrSQL.Append(" VALUES (")
        ' Integer fields are appended unquoted through VB's string conversion, giving only digits
        ' and an optional minus sign. An unset Integer is written as 0.
        StrSQL.Append("" & midpedido & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midpostodecoleta & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midcliente & "")
        StrSQL.Append(", ")
        ' The result of FormatoDataSql is appended with nothing around it, so that result is the
        ' whole SQL literal for the date.
        StrSQL.Append("" & FormatoDataSql(mdata) & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midrequisitante & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midinstituicao & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midconvenio & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & midusuario & "")
        StrSQL.Append(", ")
        ' Decimal.ToString follows the current culture, so the text passed to FormatoDecimalSql
        ' may use a comma as the decimal separator. For example, 12.5 becomes "12,5" under a
        ' Portuguese culture. The formatted result goes in unquoted.
        Dim vtotalchs As String = mtotalchs.ToString
        vtotalchs = FormatoDecimalSql(vtotalchs)
        StrSQL.Append("" & vtotalchs & "")
        StrSQL.Append(", ")
        Dim vtotalreal As String = mtotalreal.ToString
        vtotalreal = FormatoDecimalSql(vtotalreal)
        StrSQL.Append("" & vtotalreal & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & mqtdexames & "")
        StrSQL.Append(", ")
        Dim vtotaladicional As String = mtotaladicional.ToString
        vtotaladicional = FormatoDecimalSql(vtotaladicional)
        StrSQL.Append("" & vtotaladicional & "")
        StrSQL.Append(", ")
        Dim vtotaladiantamento As String = mtotaladiantamento.ToString
        vtotaladiantamento = FormatoDecimalSql(vtotaladiantamento)
        StrSQL.Append("" & vtotaladiantamento & "")
        StrSQL.Append(", ")
        Dim vtotaldesconto As String = mtotaldesconto.ToString
        vtotaldesconto = FormatoDecimalSql(vtotaldesconto)
        StrSQL.Append("" & vtotaldesconto & "")
        StrSQL.Append(", ")
        Dim vtotalconvenio As String = mtotalconvenio.ToString
        vtotalconvenio = FormatoDecimalSql(vtotalconvenio)
        StrSQL.Append("" & vtotalconvenio & "")
        StrSQL.Append(", ")
        Dim vtotaladicionalclie As String = mtotaladicionalclie.ToString
        vtotaladicionalclie = FormatoDecimalSql(vtotaladicionalclie)
        StrSQL.Append("" & vtotaladicionalclie & "")
        StrSQL.Append(", ")
        Dim vtotaladicionalconv As String = mtotaladicionalconv.ToString
        vtotaladicionalconv = FormatoDecimalSql(vtotaladicionalconv)
        StrSQL.Append("" & vtotaladicionalconv & "")
        StrSQL.Append(", ")
        Dim vtotaldescontoclie As String = mtotaldescontoclie.ToString
        vtotaldescontoclie = FormatoDecimalSql(vtotaldescontoclie)
        StrSQL.Append("" & vtotaldescontoclie & "")
        StrSQL.Append(", ")
        Dim vtotaldescontoconv As String = mtotaldescontoconv.ToString
        vtotaldescontoconv = FormatoDecimalSql(vtotaldescontoconv)
        StrSQL.Append("" & vtotaldescontoconv & "")
        StrSQL.Append(", ")
        Dim vtotalcliente As String = mtotalcliente.ToString
        vtotalcliente = FormatoDecimalSql(vtotalcliente)
        StrSQL.Append("" & vtotalcliente & "")
        StrSQL.Append(", ")
        ' An empty horario becomes SQL null instead of ''. In VB a Nothing string compares equal
        ' to "", so an unset horario also becomes null.
        If mhorario = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        ' Text values are wrapped in single quotes after each backslash is doubled and each single
        ' quote is removed. A value O'Neil\A is written as 'ONeil\\A', which MySQL's default
        ' escaping stores as ONeil\A. Unlike horario, an empty value here is written as '' rather
        ' than null.
        StrSQL.Append("'" & Replace(Replace(mnumeroguiaautorizacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("" & mpacienteinternado & "")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mnumeroguiaprincipal, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        ' Dates are written with FormatoDataSql whether or not they were ever set.
        StrSQL.Append("" & FormatoDataSql(mdataautorizacao) & "")
        StrSQL.Append(", ")
        ' The same null-on-empty rule applies to horaautorizacao and, further down, to
        ' horarioentrega.
        If mhoraautorizacao = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhoraautorizacao, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        StrSQL.Append("" & FormatoDataSql(mprevistaentrega) & "")
        StrSQL.Append(", ")
        If mhorarioentrega = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(msenhautorizacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("" & FormatoDataSql(mvalidadesenha) & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & FormatoDataSql(mdum) & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & FormatoDataSql(mdataemissaoguia) & "")
        StrSQL.Append(", ")
        ' idconvenioplano is written as a bare number, so an unset plan is stored as 0.
        StrSQL.Append("" & midconvenioplano & "")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mcaratersolicitacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mcid10, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("" & mtipoatendimento & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & mindicacaoacidente & "")
        StrSQL.Append(", ")
        StrSQL.Append("" & mtipodesaida & "")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mtipodedoenca, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("" & mtempodedoenca & "")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mundtempodoenca, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(mindicacaoclinica, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        ' midpedido_p closes the VALUES list and lines up with idpedido_p, the last entry in the
        ' column list.
        StrSQL.Append("" & midpedido_p & "")
        StrSQL.Append(");")

        Dim clsD As New clsDados
        ' The statement runs as a single command. Nothing in this method checks the number of
        ' affected rows or catches errors, so a duplicate idpedido or any database failure
        ' surfaces however ExecutarComando reports it.
        clsD.ExecutarComando(StrSQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every column of the tbpedidos row whose idpedido equals the idpedido property.
    ''' Fields left at their defaults are written too, so a Buscar beforehand keeps unchanged
    ''' columns intact. Literals are formatted the same way as in Gravar. If no row has that
    ''' idpedido, the UPDATE changes nothing and this method raises no error of its own.
    ''' </summary>
    Public Sub Editar()

        'Monta a instrução SQL
        Dim StrSQL As New Text.StringBuilder

        ' idpedido is not in the SET list, so Editar cannot change a row's key.
        StrSQL.Append("Update " & vNomeEsquemaWeb & ".tbpedidos ")
        StrSQL.Append("set ")
        ' Every name=value pair except the last (idpedido_p) is followed by ", ". A pair added
        ' after idpedido_p needs a separator in front of it.
        StrSQL.Append("idpostodecoleta=")
        StrSQL.Append("" & midpostodecoleta & "")
        StrSQL.Append(", ")
        StrSQL.Append("idcliente=")
        StrSQL.Append("" & midcliente & "")
        StrSQL.Append(", ")
        StrSQL.Append("data=")
        ' Dates are unquoted here as well, matching Gravar.
        StrSQL.Append(FormatoDataSql(mdata))
        StrSQL.Append(", ")
        StrSQL.Append("idrequisitante=")
        StrSQL.Append("" & midrequisitante & "")
        StrSQL.Append(", ")
        StrSQL.Append("idinstituicao=")
        StrSQL.Append("" & midinstituicao & "")
        StrSQL.Append(", ")
        StrSQL.Append("idconvenio=")
        StrSQL.Append("" & midconvenio & "")
        StrSQL.Append(", ")
        StrSQL.Append("idusuario=")
        StrSQL.Append("" & midusuario & "")
        StrSQL.Append(", ")
        ' Totals go through the same culture-dependent ToString and FormatoDecimalSql as in
        ' Gravar.
        Dim vtotalchs As String = mtotalchs.ToString
        vtotalchs = FormatoDecimalSql(vtotalchs)
        StrSQL.Append("totalchs=")
        StrSQL.Append("" & vtotalchs & "")
        StrSQL.Append(", ")
        Dim vtotalreal As String = mtotalreal.ToString
        vtotalreal = FormatoDecimalSql(vtotalreal)
        StrSQL.Append("totalreal=")
        StrSQL.Append("" & vtotalreal & "")
        StrSQL.Append(", ")
        StrSQL.Append("qtdexames=")
        StrSQL.Append("" & mqtdexames & "")
        StrSQL.Append(", ")
        Dim vtotaladicional As String = mtotaladicional.ToString
        vtotaladicional = FormatoDecimalSql(vtotaladicional)
        StrSQL.Append("totaladicional=")
        StrSQL.Append("" & vtotaladicional & "")
        StrSQL.Append(", ")
        Dim vtotaladiantamento As String = mtotaladiantamento.ToString
        vtotaladiantamento = FormatoDecimalSql(vtotaladiantamento)
        StrSQL.Append("totaladiantamento=")
        StrSQL.Append("" & vtotaladiantamento & "")
        StrSQL.Append(", ")
        Dim vtotaldesconto As String = mtotaldesconto.ToString
        vtotaldesconto = FormatoDecimalSql(vtotaldesconto)
        StrSQL.Append("totaldesconto=")
        StrSQL.Append("" & vtotaldesconto & "")
        StrSQL.Append(", ")
        Dim vtotalconvenio As String = mtotalconvenio.ToString
        vtotalconvenio = FormatoDecimalSql(vtotalconvenio)
        StrSQL.Append("totalconvenio=")
        StrSQL.Append("" & vtotalconvenio & "")
        StrSQL.Append(", ")
        Dim vtotaladicionalclie As String = mtotaladicionalclie.ToString
        vtotaladicionalclie = FormatoDecimalSql(vtotaladicionalclie)
        StrSQL.Append("totaladicionalclie=")
        StrSQL.Append("" & vtotaladicionalclie & "")
        StrSQL.Append(", ")
        Dim vtotaladicionalconv As String = mtotaladicionalconv.ToString
        vtotaladicionalconv = FormatoDecimalSql(vtotaladicionalconv)
        StrSQL.Append("totaladicionalconv=")
        StrSQL.Append("" & vtotaladicionalconv & "")
        StrSQL.Append(", ")
        Dim vtotaldescontoclie As String = mtotaldescontoclie.ToString
        vtotaldescontoclie = FormatoDecimalSql(vtotaldescontoclie)
        StrSQL.Append("totaldescontoclie=")
        StrSQL.Append("" & vtotaldescontoclie & "")
        StrSQL.Append(", ")
        Dim vtotaldescontoconv As String = mtotaldescontoconv.ToString
        vtotaldescontoconv = FormatoDecimalSql(vtotaldescontoconv)
        StrSQL.Append("totaldescontoconv=")
        StrSQL.Append("" & vtotaldescontoconv & "")
        StrSQL.Append(", ")
        Dim vtotalcliente As String = mtotalcliente.ToString
        vtotalcliente = FormatoDecimalSql(vtotalcliente)
        StrSQL.Append("totalcliente=")
        StrSQL.Append("" & vtotalcliente & "")
        StrSQL.Append(", ")
        StrSQL.Append("horario=")
        ' An empty horario writes null, so clearing the property also clears the stored time.
        If mhorario = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhorario, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        StrSQL.Append("numeroguiaautorizacao=")
        ' Text columns use the same quoting as Gravar: backslashes are doubled and single quotes
        ' are dropped.
        StrSQL.Append("'" & Replace(Replace(mnumeroguiaautorizacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("pacienteinternado=")
        StrSQL.Append("" & mpacienteinternado & "")
        StrSQL.Append(", ")
        StrSQL.Append("numeroguiaprincipal=")
        StrSQL.Append("'" & Replace(Replace(mnumeroguiaprincipal, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("dataautorizacao=")
        StrSQL.Append(FormatoDataSql(mdataautorizacao))
        StrSQL.Append(", ")
        StrSQL.Append("horaautorizacao=")
        If mhoraautorizacao = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhoraautorizacao, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        StrSQL.Append("previstaentrega=")
        StrSQL.Append(FormatoDataSql(mprevistaentrega))
        StrSQL.Append(", ")
        StrSQL.Append("horarioentrega=")
        If mhorarioentrega = "" Then
            StrSQL.Append("null")
        Else
            StrSQL.Append("'" & Replace(Replace(mhorarioentrega, "\", "\\"), "'", "") & "'")
        End If
        StrSQL.Append(", ")
        StrSQL.Append("senhautorizacao=")
        StrSQL.Append("'" & Replace(Replace(msenhautorizacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("validadesenha=")
        StrSQL.Append(FormatoDataSql(mvalidadesenha))
        StrSQL.Append(", ")
        StrSQL.Append("dum=")
        StrSQL.Append(FormatoDataSql(mdum))
        StrSQL.Append(", ")
        StrSQL.Append("dataemissaoguia=")
        StrSQL.Append(FormatoDataSql(mdataemissaoguia))
        StrSQL.Append(", ")
        StrSQL.Append("idconvenioplano=")
        StrSQL.Append("" & midconvenioplano & "")
        StrSQL.Append(", ")
        StrSQL.Append("caratersolicitacao=")
        StrSQL.Append("'" & Replace(Replace(mcaratersolicitacao, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("cid10=")
        StrSQL.Append("'" & Replace(Replace(mcid10, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("tipoatendimento=")
        StrSQL.Append("" & mtipoatendimento & "")
        StrSQL.Append(", ")
        StrSQL.Append("indicacaoacidente=")
        StrSQL.Append("" & mindicacaoacidente & "")
        StrSQL.Append(", ")
        StrSQL.Append("tipodesaida=")
        StrSQL.Append("" & mtipodesaida & "")
        StrSQL.Append(", ")
        StrSQL.Append("tipodedoenca=")
        StrSQL.Append("'" & Replace(Replace(mtipodedoenca, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("tempodedoenca=")
        StrSQL.Append("" & mtempodedoenca & "")
        StrSQL.Append(", ")
        StrSQL.Append("undtempodoenca=")
        StrSQL.Append("'" & Replace(Replace(mundtempodoenca, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("indicacaoclinica=")
        StrSQL.Append("'" & Replace(Replace(mindicacaoclinica, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("idadestr=")
        StrSQL.Append("'" & Replace(Replace(midadestr, "\", "\\"), "'", "") & "'")
        StrSQL.Append(", ")
        StrSQL.Append("idpedido_p=")
        StrSQL.Append("" & midpedido_p & "")

        ' The leading space separates the WHERE from the last SET value. With idpedido left at 0,
        ' the statement targets idpedido=0.
        StrSQL.Append(" where idpedido=")
        StrSQL.Append("" & midpedido & ";")

        Dim clsD As New clsDados
        ' Like Gravar, this method neither inspects the result nor catches errors.
        clsD.ExecutarComando(StrSQL.ToString)
    End Sub

    ''' <summary>
    ''' Works on tbpedidos_p rather than tbpedidos and uses only its arguments, not the instance
    ''' fields. It sets idpedido_lab on one order. For example, the arguments 15 and 3021 produce:
    ''' Update schema.tbpedidos_p set idpedido_lab=3021 where idpedido_p=15;
    ''' </summary>
    Public Sub EditarNumPedidoLaboratorio(pidpedido_p As Integer, pidpedido_laboratorio As Integer)

        'Monta a instrução SQL
        Dim StrSQL As New Text.StringBuilder

        StrSQL.Append("Update " & vNomeEsquemaWeb & ".tbpedidos_p ")
        StrSQL.Append("set ")
        StrSQL.Append("idpedido_lab=")
        StrSQL.Append("" & pidpedido_laboratorio & "")

        StrSQL.Append(" where idpedido_p=")
        StrSQL.Append("" & pidpedido_p & ";")

        Dim clsD As New clsDados
        clsD.ExecutarComando(StrSQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns tbpedidos_p rows together with the client's name and birth date and the
    ''' requisitante's name and council number. The rows are filtered by Campo, Parametro and Valor
    ''' joined with spaces. Valor is inserted verbatim, so the caller supplies the quotes for text.
    ''' The instance fields are neither read nor set.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet

        Dim SQL As New Text.StringBuilder

        ' The left joins keep orders that have no matching client or requisitante; those joined
        ' columns come back as DBNull. c.nome is aliased as nomerequisitante so that it does not
        ' clash with b.nome in the result.
        SQL.Append("Select a.*, b.nome, b.datanascimento, c.nome as nomerequisitante, c.numeronoconselho " &
                        "From " & vNomeEsquemaWeb & ".tbpedidos_p a " &
                        "left join " & vNomeEsquemaWeb & ".tbclientes_p b on b.idcliente_p = a.idcliente_p " &
                        "left join " & vNomeEsquemaWeb & ".tbrequisitantes_p c on c.idrequisitante_p = a.idrequisitante_p ")

        ' For example, Campo "a.idpedido_p", Parametro "=" and Valor "15" give where a.idpedido_p
        ' = 15. A column that exists in more than one joined table needs its alias prefix.
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")

        SQL.Append(Valor)
        Dim Strsql = SQL.ToString

        Dim ds As DataSet
        Dim clsD As New clsDados
        ' No parameters are passed, so the query text must carry every value itself.
        ds = clsD.RetornarDataSet(Strsql)
        Return ds

    End Function

    ''' <summary>
    ''' Uses the same filter as Pesquisar and adds an inclusive range on data plus the condition
    ''' fechado &lt;&gt; 0. The result is only orders marked closed within the period. Both bounds
    ''' arrive as strings and are formatted by FormatoDataSql.
    ''' </summary>
    Public Function PesquisarFechados(Campo As String, Parametro As String, Valor As String, pdataInicial As String, pdataFinal As String) As DataSet

        Dim SQL As New Text.StringBuilder

        ' Unlike Pesquisar, this query does not select c.numeronoconselho.
        SQL.Append("Select a.*, b.nome, b.datanascimento, c.nome as nomerequisitante " &
                        "From " & vNomeEsquemaWeb & ".tbpedidos_p a " &
                        "left join " & vNomeEsquemaWeb & ".tbclientes_p b on b.idcliente_p = a.idcliente_p " &
                        "left join " & vNomeEsquemaWeb & ".tbrequisitantes_p c on c.idrequisitante_p = a.idrequisitante_p ")

        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")

        SQL.Append(Valor)
        ' Both bounds are inclusive (>= and <=). data has no alias prefix, so it must exist in
        ' only one of the joined tables for the query to resolve.
        SQL.Append(" and data >= " & FormatoDataSql(pdataInicial) & " and data <= " & FormatoDataSql(pdataFinal) & " ")
        ' Any nonzero fechado counts as closed. A null fechado fails the comparison under SQL null
        ' rules, so that row is excluded.
        SQL.Append(" and fechado <> 0 ")

        Dim Strsql = SQL.ToString

        Dim ds As DataSet
        Dim clsD As New clsDados
        ds = clsD.RetornarDataSet(Strsql)
        Return ds

    End Function

    ''' <summary>
    ''' Lists the exam lines of orders from tbpedidosexames_p with exam and material descriptions,
    ''' dates, amounts, and the authorization and coverage flags from the price rule of the order's
    ''' convenio. The WHERE clause is built the same way as in Pesquisar.
    ''' </summary>
    Public Function PesquisarGridExames(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet

        Dim SQL As New Text.StringBuilder

        ' The exam and material descriptions are aliased as exame and material because both source
        ' columns are named descricao.
        SQL.Append(" SELECT tbpedidosexames.idpedidoexame_p, tbpedidosexames.idpedido_p, tbpedidosexames.idexame, ")
        SQL.Append("        tbexames.descricao as exame, tbmateriais.descricao as material, tbpedidosexames.datacoleta, ")
        SQL.Append("        tbpedidosexames.senhaautorizacaoconvenio, tbpedidosexames.dataautorizacao, tbconveioexamepreco.necessitaautorizacao, tbconveioexamepreco.naocobre, ")
        SQL.Append("        tbpedidosexames.dataprevistaentreda, tbpedidosexames.enviaremail, tbpedidosexames.valorreal, tbpedidosexames.qtdch, tbpedidosexames.valoracobrar, tbpedidosexames.percentualpagoconvenio, tbpedidosexames.valoradicionalacobrar, tbpedidosexames.valorpago, tbpedidosexames.idfuncionariocoleta ")
        SQL.Append("  FROM  " & vNomeEsquemaWeb & ".tbpedidosexames_p tbpedidosexames ")
        ' All joins are inner joins. An exam line appears only if its material, exam, order,
        ' convenio, price entry and convenio price rule all exist; a line missing any of them is
        ' left out rather than shown with blanks.
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbmateriais tbmateriais ON tbpedidosexames.idmaterial=tbmateriais.idmaterial ")
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame ")
        ' Some fragments, this one included, end without a trailing space and rely on the leading
        ' spaces of the next Append. Keep a space on at least one side of each join.
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbpedidos_p tbpedidos ON tbpedidosexames.idpedido_p=tbpedidos.idpedido_p")
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbconvenios tbconvenios ON tbpedidos.idconvenio=tbconvenios.idconvenio")
        ' The price entry is chosen by the convenio's idtabeladeprecos together with the exam. The
        ' rule on the next join then matches that entry and the same convenio as the order. As a
        ' result, necessitaautorizacao and naocobre come from that convenio's own rule. If several
        ' rules match, the exam line repeats once per rule.
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        SQL.Append("                 AND tbpedidosexames.idexame = tbexamepreco.idexame")
        SQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        SQL.Append("                 AND tbconveioexamepreco.idconvenio = tbpedidos.idconvenio")

        ' Campo needs its table alias, for example tbpedidosexames.idpedido_p, because idexame,
        ' idpedido_p and idconvenio appear in more than one joined table. With Parametro "=" and
        ' Valor "15", this gives WHERE tbpedidosexames.idpedido_p = 15.
        SQL.Append(" WHERE " & Campo & " ")
        SQL.Append(Parametro & " ")

        SQL.Append(Valor)
        Dim Strsql = SQL.ToString

        Dim ds As DataSet
        Dim clsD As New clsDados
        ' The DataSet is returned as built, and the instance fields are left unchanged.
        ds = clsD.RetornarDataSet(Strsql)
        Return ds

    End Function
End Class
