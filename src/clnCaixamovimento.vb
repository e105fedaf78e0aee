''' <summary>
''' Maps one row of jalnenex.tbcaixamovimento onto private fields exposed as properties, and runs
''' the SQL that reads, inserts, updates, reverses, deletes and totals such rows. Buscar or
''' BuscarPosto fill the fields from the first matching row. Gravar and Editar write every field
''' back as literal SQL text built with a StringBuilder. Editar and Excluir act on the row whose
''' idcaixamovimento is held in the object, so that id must be set first. TotalDia and
''' MovimentoDoDia leave their results in the total properties instead of returning them, and the
''' Pesquisar family returns DataSets with the caller's field, operator and value text spliced into
''' the WHERE clause. Each method that touches the database creates its own clsDados instance.
''' </summary>
Public Class clnCaixamovimento

    ''' <summary>
    ''' Primary key of the loaded row. Editar and Excluir use it in their WHERE clause, and Gravar
    ''' leaves it out of the insert column list.
    ''' </summary>
    Private midcaixamovimento As Integer
    ''' <summary>
    ''' Gravar and Editar write it through FormatoDataSql as an unquoted value. TotalDia and
    ''' MovimentoDoDia compare the same column against caller-supplied text.
    ''' </summary>
    Private mdatamovimento As Date
    Private mtipodoc As String
    Private mnumerodoc As String
    Private mhistorico As String
    ''' <summary>
    ''' Gravar and Editar turn it into text with ToString, pass that text to FormatoDecimalSql and
    ''' append the result unquoted.
    ''' </summary>
    Private mvalor As Decimal
    ''' <summary>
    ''' Stored as text. TotalDia counts '1' as an entry and '0' as an exit. MovimentoDoDia counts
    ''' '1' as an entry and any other value as an exit.
    ''' </summary>
    Private moperacao As String
    ''' <summary>
    ''' The grid and print queries join it to tbcodcontabil.idcontabil, and the tipo column found
    ''' there decides whether valor is shown as vlsaida or vlentrada.
    ''' </summary>
    Private mcodcontabil As Integer
    Private mcontok As String
    Private midpostodecoleta As Integer
    ''' <summary>
    ''' Appended unquoted, so it reaches the SQL as the word True or False from VB's
    ''' Boolean-to-String conversion. Several SELECT queries exclude rows with "not estornado".
    ''' </summary>
    Private mestornado As Boolean
    Private mmotivoestorno As String
    Private moperadorestorno As Integer
    Private midos As Integer
    Private midchamado As Integer
    Private midorcamento As Integer
    Private midpedido As Integer
    Private midpedidoexamelaudo As Integer
    ''' <summary>
    ''' MovimentoDoDia puts 'CH' and 'DI' into their own buckets and every other value into the
    ''' outros totals.
    ''' </summary>
    Private mespecie As String
    Private midbanco As Integer
    ''' <summary>
    ''' The grid and print queries inner-join it to tbespecies.idespecie, so a movement whose
    ''' idespecie has no match is left out of their results.
    ''' </summary>
    Private midespecie As Integer
    Private mvenctoch As Date
    Private mnumcheque As String
    Private mfavorecido As String
    ''' <summary>
    ''' Filled by TotalDia and MovimentoDoDia. Both reset it to 0 first, so no value from an earlier
    ''' call survives into a new result.
    ''' </summary>
    Private mTotalEntradas As Decimal
    Private mTotalSaidas As Decimal
    ''' <summary>
    ''' Row count found by the last Buscar or BuscarPosto. A value of 0 means that call changed no
    ''' other field.
    ''' </summary>
    Private mNumRegistros As Double
    'totais da tela de caixa
    Private mtotaldinheiroe As Decimal
    Private mtotalchequee As Decimal
    Private mtotaloutrose As Decimal
    ''' <summary>
    ''' MovimentoDoDia fills the three fields above from rows with operacao '1' and the three below
    ''' from all other rows, each split by especie.
    ''' </summary>
    Private mtotaldinheiros As Decimal
    Private mtotalcheques As Decimal
    Private mtotaloutross As Decimal
    Private midcc As Integer

    ''' <summary>
    ''' Propriedade Idcaixamovimento
    ''' </summary>
    Public Property idcaixamovimento() As Integer
        Get
            Return midcaixamovimento
        End Get
        Set(ByVal value As Integer)
            midcaixamovimento = value
        End Set
    End Property

    ''' <summary>
    ''' Maps the idcc column. Buscar and BuscarPosto read it last, and Gravar and Editar write it
    ''' last.
    ''' </summary>
    Public Property idcc() As Integer
        Get
            Return midcc
        End Get
        Set(ByVal value As Integer)
            midcc = value
        End Set
    End Property
    ''' <summary>
    ''' Propriedade datamovimento
    ''' </summary>
    Public Property datamovimento() As Date
        Get
            Return mdatamovimento
        End Get
        Set(ByVal value As Date)
            mdatamovimento = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Tipodoc
    ''' </summary>
    Public Property tipodoc() As String
        Get
            Return mtipodoc
        End Get
        Set(ByVal value As String)
            mtipodoc = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Numerodoc
    ''' </summary>
    Public Property numerodoc() As String
        Get
            Return mnumerodoc
        End Get
        Set(ByVal value As String)
            mnumerodoc = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Historico
    ''' </summary>
    Public Property historico() As String
        Get
            Return mhistorico
        End Get
        Set(ByVal value As String)
            mhistorico = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Valor
    ''' </summary>
    Public Property valor() As Decimal
        Get
            Return mvalor
        End Get
        Set(ByVal value As Decimal)
            mvalor = value
        End Set
    End Property

    ''' <summary>
    ''' Only meaningful after TotalDia or MovimentoDoDia has run, since both of them zero and then
    ''' fill it.
    ''' </summary>
    Public Property totalentradas() As Decimal
        Get
            Return mTotalEntradas
        End Get
        Set(ByVal value As Decimal)
            mTotalEntradas = value
        End Set
    End Property

    ''' <summary>
    ''' Same lifecycle as totalentradas: zeroed and then filled by TotalDia or MovimentoDoDia.
    ''' </summary>
    Public Property totalsaidas() As Decimal
        Get
            Return mTotalSaidas
        End Get
        Set(ByVal value As Decimal)
            mTotalSaidas = value
        End Set
    End Property
    ''' <summary>
    ''' Propriedade Operacao
    ''' </summary>
    Public Property operacao() As String
        Get
            Return moperacao
        End Get
        Set(ByVal value As String)
            moperacao = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Codcontabil
    ''' </summary>
    Public Property codcontabil() As Integer
        Get
            Return mcodcontabil
        End Get
        Set(ByVal value As Integer)
            mcodcontabil = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idpostodecoleta
    ''' </summary>
    Public Property idpostodecoleta() As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(ByVal value As Integer)
            midpostodecoleta = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Contok
    ''' </summary>
    Public Property contok() As String
        Get
            Return mcontok
        End Get
        Set(ByVal value As String)
            mcontok = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Estornado
    ''' </summary>
    Public Property estornado() As Boolean
        Get
            Return mestornado
        End Get
        Set(ByVal value As Boolean)
            mestornado = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Motivoestorno
    ''' </summary>
    Public Property motivoestorno() As String
        Get
            Return mmotivoestorno
        End Get
        Set(ByVal value As String)
            mmotivoestorno = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Operadorestorno
    ''' </summary>
    Public Property operadorestorno() As Integer
        Get
            Return moperadorestorno
        End Get
        Set(ByVal value As Integer)
            moperadorestorno = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idos
    ''' </summary>
    Public Property idos() As Integer
        Get
            Return midos
        End Get
        Set(ByVal value As Integer)
            midos = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idchamado
    ''' </summary>
    Public Property idchamado() As Integer
        Get
            Return midchamado
        End Get
        Set(ByVal value As Integer)
            midchamado = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idorcamento
    ''' </summary>
    Public Property idorcamento() As Integer
        Get
            Return midorcamento
        End Get
        Set(ByVal value As Integer)
            midorcamento = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idpedido
    ''' </summary>
    Public Property idpedido() As Integer
        Get
            Return midpedido
        End Get
        Set(ByVal value As Integer)
            midpedido = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idpedidoexamelaudo
    ''' </summary>
    Public Property idpedidoexamelaudo() As Integer
        Get
            Return midpedidoexamelaudo
        End Get
        Set(ByVal value As Integer)
            midpedidoexamelaudo = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Especie
    ''' </summary>
    Public Property especie() As String
        Get
            Return mespecie
        End Get
        Set(ByVal value As String)
            mespecie = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idbanco
    ''' </summary>
    Public Property idbanco() As Integer
        Get
            Return midbanco
        End Get
        Set(ByVal value As Integer)
            midbanco = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Idespecie
    ''' </summary>
    Public Property idespecie() As Integer
        Get
            Return midespecie
        End Get
        Set(ByVal value As Integer)
            midespecie = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Venctoch
    ''' </summary>
    Public Property venctoch() As Date
        Get
            Return mvenctoch
        End Get
        Set(ByVal value As Date)
            mvenctoch = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Numcheque
    ''' </summary>
    Public Property numcheque() As String
        Get
            Return mnumcheque
        End Get
        Set(ByVal value As String)
            mnumcheque = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade Favorecido
    ''' </summary>
    Public Property favorecido() As String
        Get
            Return mfavorecido
        End Get
        Set(ByVal value As String)
            mfavorecido = value
        End Set
    End Property

    ''' <summary>
    ''' Propriedade NumRegistros
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the grouped sums of rows with operacao '1' and especie 'DI'.
    ''' </summary>
    Public Property totaldinheiroe() As Decimal
        Get
            Return mtotaldinheiroe
        End Get
        Set(ByVal value As Decimal)
            mtotaldinheiroe = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the grouped sums of rows with operacao '1' and especie 'CH'.
    ''' </summary>
    Public Property totalchequee() As Decimal
        Get
            Return mtotalchequee
        End Get
        Set(ByVal value As Decimal)
            mtotalchequee = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the grouped sums of rows with operacao '1' and any especie other
    ''' than 'CH' or 'DI'.
    ''' </summary>
    Public Property totaloutrose() As Decimal
        Get
            Return mtotaloutrose
        End Get
        Set(ByVal value As Decimal)
            mtotaloutrose = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the sums of rows whose operacao is not '1' and whose especie is
    ''' 'DI'.
    ''' </summary>
    Public Property totaldinheiros() As Decimal
        Get
            Return mtotaldinheiros
        End Get
        Set(ByVal value As Decimal)
            mtotaldinheiros = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the sums of rows whose operacao is not '1' and whose especie is
    ''' 'CH'.
    ''' </summary>
    Public Property totalcheques() As Decimal
        Get
            Return mtotalcheques
        End Get
        Set(ByVal value As Decimal)
            mtotalcheques = value
        End Set
    End Property

    ''' <summary>
    ''' MovimentoDoDia adds here the sums of rows whose operacao is not '1' and whose especie is
    ''' neither 'CH' nor 'DI'.
    ''' </summary>
    Public Property totaloutross() As Decimal
        Get
            Return mtotaloutross
        End Get
        Set(ByVal value As Decimal)
            mtotaloutross = value
        End Set
    End Property

    ''' <summary>
    ''' Retorna o último id de Caixamovimento (1 se não houver)
    ''' </summary>
    Public Function BuscarCod() As Integer
        ' The descending order with limit 1 returns the highest id already in use, not the next
        ' free one. For example, stored ids 3, 7 and 9 give 9.
        Dim Sql As String
        Dim cod As Integer
        Dim db As New clsDados

        'Monta o Sql
        Sql = "Select idcaixamovimento From jalnenex.tbcaixamovimento order by idcaixamovimento desc limit 1"

        'Executa
        cod = db.RetornarIdNumerico(Sql)

        'retorna
        If cod = Nothing Then
            ' For an Integer, Nothing is 0, so a result of 0 is returned as 1.
            cod = 1
        End If

        Return cod

    End Function


    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim clsTipo As Type
        Dim NomeTipo As String
        Dim db As New clsDados

        ' GetType on a Nothing argument throws NullReferenceException, so the caller must pass an
        ' actual value.
        clsTipo = ValorAProcurar.GetType
        NomeTipo = clsTipo.ToString

        ' The test compares the full type name. A Date or Decimal therefore takes the else branch,
        ' where VB string concatenation converts it using the current culture.
        If NomeTipo = "System.String" Or NomeTipo = "System.Char" Then
            Sql = "Select * From jalnenex.tbcaixamovimento Where " & Campo & "=@valor"
        Else
            Sql = "Select * From jalnenex.tbcaixamovimento Where " & Campo & "=" & ValorAProcurar & ""
        End If

        ' The @valor parameter is sent on both branches. On the non-string branch the SQL has no
        ' @valor marker, so the parameter goes unreferenced.
        Dim Tabela As DataSet = db.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Stored as a Double. Every matching row is counted, but only row 0 is copied below.
        NumRegistros = Tabela.Tables(0).Rows.Count

        ' A column is copied only when it is not DBNull. A NULL column leaves the field with
        ' whatever an earlier call or assignment put there, so reusing one instance can mix values
        ' from different rows.
        If NumRegistros > 0 Then
            ' Each assignment converts the Object cell to the property's type by late binding. A
            ' cell whose value cannot be converted throws at its line, and fields assigned before
            ' that line keep their new values.
            If IsDBNull(Tabela.Tables(0).Rows(0)("idcaixamovimento")) = False Then Me.idcaixamovimento = Tabela.Tables(0).Rows(0)("idcaixamovimento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("datamovimento")) = False Then Me.datamovimento = Tabela.Tables(0).Rows(0)("datamovimento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("tipodoc")) = False Then Me.tipodoc = Tabela.Tables(0).Rows(0)("tipodoc")
            If IsDBNull(Tabela.Tables(0).Rows(0)("numerodoc")) = False Then Me.numerodoc = Tabela.Tables(0).Rows(0)("numerodoc")
            If IsDBNull(Tabela.Tables(0).Rows(0)("historico")) = False Then Me.historico = Tabela.Tables(0).Rows(0)("historico")
            If IsDBNull(Tabela.Tables(0).Rows(0)("valor")) = False Then Me.valor = Tabela.Tables(0).Rows(0)("valor")
            If IsDBNull(Tabela.Tables(0).Rows(0)("operacao")) = False Then Me.operacao = Tabela.Tables(0).Rows(0)("operacao")
            If IsDBNull(Tabela.Tables(0).Rows(0)("codcontabil")) = False Then Me.codcontabil = Tabela.Tables(0).Rows(0)("codcontabil")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpostodecoleta")) = False Then Me.idpostodecoleta = Tabela.Tables(0).Rows(0)("idpostodecoleta")
            If IsDBNull(Tabela.Tables(0).Rows(0)("contok")) = False Then Me.contok = Tabela.Tables(0).Rows(0)("contok")
            If IsDBNull(Tabela.Tables(0).Rows(0)("estornado")) = False Then Me.estornado = Tabela.Tables(0).Rows(0)("estornado")
            If IsDBNull(Tabela.Tables(0).Rows(0)("motivoestorno")) = False Then Me.motivoestorno = Tabela.Tables(0).Rows(0)("motivoestorno")
            If IsDBNull(Tabela.Tables(0).Rows(0)("operadorestorno")) = False Then Me.operadorestorno = Tabela.Tables(0).Rows(0)("operadorestorno")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idos")) = False Then Me.idos = Tabela.Tables(0).Rows(0)("idos")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idchamado")) = False Then Me.idchamado = Tabela.Tables(0).Rows(0)("idchamado")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idorcamento")) = False Then Me.idorcamento = Tabela.Tables(0).Rows(0)("idorcamento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpedido")) = False Then Me.idpedido = Tabela.Tables(0).Rows(0)("idpedido")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpedidoexamelaudo")) = False Then Me.idpedidoexamelaudo = Tabela.Tables(0).Rows(0)("idpedidoexamelaudo")
            If IsDBNull(Tabela.Tables(0).Rows(0)("especie")) = False Then Me.especie = Tabela.Tables(0).Rows(0)("especie")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idbanco")) = False Then Me.idbanco = Tabela.Tables(0).Rows(0)("idbanco")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idespecie")) = False Then Me.idespecie = Tabela.Tables(0).Rows(0)("idespecie")
            If IsDBNull(Tabela.Tables(0).Rows(0)("venctoch")) = False Then Me.venctoch = Tabela.Tables(0).Rows(0)("venctoch")
            If IsDBNull(Tabela.Tables(0).Rows(0)("numcheque")) = False Then Me.numcheque = Tabela.Tables(0).Rows(0)("numcheque")
            If IsDBNull(Tabela.Tables(0).Rows(0)("favorecido")) = False Then Me.favorecido = Tabela.Tables(0).Rows(0)("favorecido")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idcc")) = False Then Me.idcc = Tabela.Tables(0).Rows(0)("idcc")
        End If
    End Sub

    ''' <summary>
    ''' Works like Buscar, but the WHERE clause also requires idpostodecoleta to equal
    ''' pIdpostodecoleta. That String is appended as it stands, so "5" gives "... and
    ''' idpostodecoleta = 5".
    ''' </summary>
    Public Sub BuscarPosto(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdpostodecoleta As String)
        Dim Sql As String
        Dim clsTipo As Type
        Dim NomeTipo As String
        Dim db As New clsDados

        clsTipo = ValorAProcurar.GetType
        NomeTipo = clsTipo.ToString

        If NomeTipo = "System.String" Or NomeTipo = "System.Char" Then
            ' Only the compared value is parameterised. Campo and pIdpostodecoleta are
            ' concatenated into the statement.
            Sql = "Select * From jalnenex.tbcaixamovimento Where " & Campo & "=@valor and idpostodecoleta = " & pIdpostodecoleta & ""
        Else
            Sql = "Select * From jalnenex.tbcaixamovimento Where " & Campo & "=" & ValorAProcurar & " and idpostodecoleta = " & pIdpostodecoleta & ""
        End If

        Dim Tabela As DataSet = db.RetornarDataSet(Sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' As in Buscar, only the first row is copied, and a NULL column leaves its field as it
        ' was.
        NumRegistros = Tabela.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If IsDBNull(Tabela.Tables(0).Rows(0)("idcaixamovimento")) = False Then Me.idcaixamovimento = Tabela.Tables(0).Rows(0)("idcaixamovimento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("datamovimento")) = False Then Me.datamovimento = Tabela.Tables(0).Rows(0)("datamovimento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("tipodoc")) = False Then Me.tipodoc = Tabela.Tables(0).Rows(0)("tipodoc")
            If IsDBNull(Tabela.Tables(0).Rows(0)("numerodoc")) = False Then Me.numerodoc = Tabela.Tables(0).Rows(0)("numerodoc")
            If IsDBNull(Tabela.Tables(0).Rows(0)("historico")) = False Then Me.historico = Tabela.Tables(0).Rows(0)("historico")
            If IsDBNull(Tabela.Tables(0).Rows(0)("valor")) = False Then Me.valor = Tabela.Tables(0).Rows(0)("valor")
            If IsDBNull(Tabela.Tables(0).Rows(0)("operacao")) = False Then Me.operacao = Tabela.Tables(0).Rows(0)("operacao")
            If IsDBNull(Tabela.Tables(0).Rows(0)("codcontabil")) = False Then Me.codcontabil = Tabela.Tables(0).Rows(0)("codcontabil")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpostodecoleta")) = False Then Me.idpostodecoleta = Tabela.Tables(0).Rows(0)("idpostodecoleta")
            If IsDBNull(Tabela.Tables(0).Rows(0)("contok")) = False Then Me.contok = Tabela.Tables(0).Rows(0)("contok")
            If IsDBNull(Tabela.Tables(0).Rows(0)("estornado")) = False Then Me.estornado = Tabela.Tables(0).Rows(0)("estornado")
            If IsDBNull(Tabela.Tables(0).Rows(0)("motivoestorno")) = False Then Me.motivoestorno = Tabela.Tables(0).Rows(0)("motivoestorno")
            If IsDBNull(Tabela.Tables(0).Rows(0)("operadorestorno")) = False Then Me.operadorestorno = Tabela.Tables(0).Rows(0)("operadorestorno")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idos")) = False Then Me.idos = Tabela.Tables(0).Rows(0)("idos")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idchamado")) = False Then Me.idchamado = Tabela.Tables(0).Rows(0)("idchamado")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idorcamento")) = False Then Me.idorcamento = Tabela.Tables(0).Rows(0)("idorcamento")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpedido")) = False Then Me.idpedido = Tabela.Tables(0).Rows(0)("idpedido")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idpedidoexamelaudo")) = False Then Me.idpedidoexamelaudo = Tabela.Tables(0).Rows(0)("idpedidoexamelaudo")
            If IsDBNull(Tabela.Tables(0).Rows(0)("especie")) = False Then Me.especie = Tabela.Tables(0).Rows(0)("especie")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idbanco")) = False Then Me.idbanco = Tabela.Tables(0).Rows(0)("idbanco")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idespecie")) = False Then Me.idespecie = Tabela.Tables(0).Rows(0)("idespecie")
            If IsDBNull(Tabela.Tables(0).Rows(0)("venctoch")) = False Then Me.venctoch = Tabela.Tables(0).Rows(0)("venctoch")
            If IsDBNull(Tabela.Tables(0).Rows(0)("numcheque")) = False Then Me.numcheque = Tabela.Tables(0).Rows(0)("numcheque")
            If IsDBNull(Tabela.Tables(0).Rows(0)("favorecido")) = False Then Me.favorecido = Tabela.Tables(0).Rows(0)("favorecido")
            If IsDBNull(Tabela.Tables(0).Rows(0)("idcc")) = False Then Me.idcc = Tabela.Tables(0).Rows(0)("idcc")
        End If
    End Sub

    ''' <summary>
    ''' pData is pasted straight after "datamovimento =", so the caller must pass it already in SQL
    ''' literal form, including any quotes it needs. Neither query filters by idpostodecoleta or
    ''' estornado, so reversed rows and all collection points are included.
    ''' </summary>
    Public Sub TotalDia(ByVal pData As String)
        Dim mysql As String
        Dim retorno As DataSet
        Dim db As New clsDados
        ' Resetting first keeps a day with no rows at 0 instead of the previous call's result.
        totalentradas = 0
        totalsaidas = 0
        mysql = "Select sum(valor) as totalentradas From jalnenex.tbcaixamovimento Where datamovimento =" & pData & " and operacao='1'"
        retorno = db.RetornarDataSet(mysql)
        ' SUM over no rows still returns one row, holding NULL. This DBNull check is what keeps
        ' the total at 0 on an empty day.
        If IsDBNull(retorno.Tables(0).Rows(0)("totalentradas")) = False Then
            totalentradas = retorno.Tables(0).Rows(0)("totalentradas")
        End If

        ' A second round trip for operacao '0'. Rows with any other operacao value are counted in
        ' neither total.
        mysql = "Select sum(valor) as totalsaidas From jalnenex.tbcaixamovimento Where datamovimento =" & pData & " and operacao = '0'"
        retorno = db.RetornarDataSet(mysql)
        If IsDBNull(retorno.Tables(0).Rows(0)("totalsaidas")) = False Then
            totalsaidas = retorno.Tables(0).Rows(0)("totalsaidas")
        End If
    End Sub

    ''' <summary>
    ''' Sums valor over the rows of one pedido that are not reversed. pIdPedido is concatenated
    ''' unquoted. The sum is returned as a Double, or 0 when no row qualifies.
    ''' </summary>
    Public Function TotalPago(ByVal pIdPedido As String) As Double
        Dim mysql As String
        Dim retorno As DataSet
        Dim db As New clsDados

        ' A NULL estornado makes "not estornado" evaluate to NULL, so such rows are left out of
        ' the sum along with reversed ones.
        mysql = "Select sum(valor) as total From jalnenex.tbcaixamovimento Where idpedido =" & pIdPedido & " and not estornado"
        retorno = db.RetornarDataSet(mysql)
        If IsDBNull(retorno.Tables(0).Rows(0)("total")) = False Then
            Return retorno.Tables(0).Rows(0)("total")
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Recomputes all eight totals for one day and one collection point in a single grouped query,
    ''' skipping reversed rows. pData must already be a SQL date literal, as in TotalDia.
    ''' </summary>
    Public Sub MovimentoDoDia(ByVal pData As String, ByVal pidpostodecoleta As Integer)
        Dim mysql As String
        Dim retorno As DataSet
        Dim db As New clsDados
        Dim i As Integer

        ' All eight totals are zeroed here because the loop below only adds to them.
        totalentradas = 0
        totalsaidas = 0
        totaldinheiroe = 0
        totalchequee = 0
        totaloutrose = 0
        totaldinheiros = 0
        totalcheques = 0
        totaloutross = 0


        ' Grouping by especie and operacao returns at most one row per pair, so each bucket below
        ' receives each pair's sum once.
        mysql = "Select especie, operacao, sum(valor) as total From jalnenex.tbcaixamovimento where datamovimento =" & pData & " and not estornado and idpostodecoleta = " & pidpostodecoleta & " group by especie, operacao"
        retorno = db.RetornarDataSet(mysql)

        ' Example: grouped rows (CH,'1',100), (DI,'1',50), (PX,'1',30) and (DI,'0',20) give
        ' totalchequee 100, totaldinheiroe 50, totaloutrose 30 and totaldinheiros 20. Lines below
        ' then derive totalentradas 180 and totalsaidas 20.
        For i = 0 To retorno.Tables(0).Rows.Count - 1
            ' Any operacao other than '1', not just '0', falls through to the exit branch.
            If retorno.Tables(0).Rows(i)("operacao") = "1" Then
                If retorno.Tables(0).Rows(i)("especie") = "CH" Then
                    totalchequee += retorno.Tables(0).Rows(i)("total")
                ElseIf retorno.Tables(0).Rows(i)("especie") = "DI" Then
                    totaldinheiroe += retorno.Tables(0).Rows(i)("total")
                Else
                    totaloutrose += retorno.Tables(0).Rows(i)("total")
                End If
            Else
                If retorno.Tables(0).Rows(i)("especie") = "CH" Then
                    totalcheques += retorno.Tables(0).Rows(i)("total")
                ElseIf retorno.Tables(0).Rows(i)("especie") = "DI" Then
                    totaldinheiros += retorno.Tables(0).Rows(i)("total")
                Else
                    totaloutross += retorno.Tables(0).Rows(i)("total")
                End If
            End If
        Next

        ' Both totals are derived from the buckets rather than queried, so each always equals the
        ' sum of its three parts.
        totalentradas = totaldinheiroe + totalchequee + totaloutrose
        totalsaidas = totaldinheiros + totalcheques + totaloutross

    End Sub

    ''' <summary>
    ''' Grava no Banco de Dados um novo Caixamovimento
    ''' </summary>
    Public Sub Gravar()
        ' Inserts the current field values as one literal INSERT. idcaixamovimento is not in the
        ' column list, so the database supplies the key, and this method does not copy that key
        ' back into midcaixamovimento.
        Dim SQL As New System.Text.StringBuilder
        Dim db As New clsDados

        'Monta o SQL
        SQL.Append("insert into jalnenex.tbcaixamovimento ")
        ' The column list and the VALUES list must stay in the same order. A new column has to be
        ' added to both at matching positions.
        SQL.Append(" (")
        SQL.Append("datamovimento")
        SQL.Append(", ")
        SQL.Append("tipodoc")
        SQL.Append(", ")
        SQL.Append("numerodoc")
        SQL.Append(", ")
        SQL.Append("historico")
        SQL.Append(", ")
        SQL.Append("valor")
        SQL.Append(", ")
        SQL.Append("operacao")
        SQL.Append(", ")
        SQL.Append("codcontabil")
        SQL.Append(", ")
        SQL.Append("idpostodecoleta")
        SQL.Append(", ")
        SQL.Append("contok")
        SQL.Append(", ")
        SQL.Append("estornado")
        SQL.Append(", ")
        SQL.Append("motivoestorno")
        SQL.Append(", ")
        SQL.Append("operadorestorno")
        SQL.Append(", ")
        SQL.Append("idos")
        SQL.Append(", ")
        SQL.Append("idchamado")
        SQL.Append(", ")
        SQL.Append("idorcamento")
        SQL.Append(", ")
        SQL.Append("idpedido")
        SQL.Append(", ")
        SQL.Append("idpedidoexamelaudo")
        SQL.Append(", ")
        SQL.Append("especie")
        SQL.Append(", ")
        SQL.Append("idbanco")
        SQL.Append(", ")
        SQL.Append("idespecie")
        SQL.Append(", ")
        SQL.Append("venctoch")
        SQL.Append(", ")
        SQL.Append("numcheque")
        SQL.Append(", ")
        SQL.Append("favorecido")
        SQL.Append(", ")
        SQL.Append("idcc")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        ' Date fields go through FormatoDataSql and are appended with no quotes added here, so
        ' that helper's output lands in the statement exactly as returned.
        SQL.Append("" & FormatoDataSql(mdatamovimento) & "")
        SQL.Append(", ")
        ' Each text field has its backslashes doubled and its single quotes deleted, then is
        ' wrapped in quotes. For example, it's a\b is sent as 'its a\\b' and MySQL stores its a\b.
        SQL.Append("'" & Replace(Replace(mtipodoc, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnumerodoc, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mhistorico, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' Decimal.ToString follows the current culture. FormatoDecimalSql receives that text, and
        ' its result is appended unquoted.
        Dim strDecimal As String = mvalor.ToString
        strDecimal = FormatoDecimalSql(strDecimal)
        SQL.Append(strDecimal)
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(moperacao, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' Integer fields go in unquoted. One never set is written as 0, not NULL.
        SQL.Append("" & mcodcontabil & "")
        SQL.Append(", ")
        SQL.Append("" & midpostodecoleta & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcontok, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' Concatenating the Boolean yields True or False, which MySQL accepts as 1 or 0.
        SQL.Append("" & mestornado & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mmotivoestorno, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("" & moperadorestorno & "")
        SQL.Append(", ")
        SQL.Append("" & midos & "")
        SQL.Append(", ")
        SQL.Append("" & midchamado & "")
        SQL.Append(", ")
        SQL.Append("" & midorcamento & "")
        SQL.Append(", ")
        SQL.Append("" & midpedido & "")
        SQL.Append(", ")
        SQL.Append("" & midpedidoexamelaudo & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mespecie, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("" & midbanco & "")
        SQL.Append(", ")
        SQL.Append("" & midespecie & "")
        SQL.Append(", ")
        SQL.Append("" & FormatoDataSql(mvenctoch) & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnumcheque, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mfavorecido, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("" & midcc & "")
        SQL.Append(");")


        'Executar o comando SQL
        db.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Edita o Banco de Dados um Caixamovimento
    ''' </summary>
    Public Sub Editar()
        ' Overwrites every column of the row whose idcaixamovimento equals midcaixamovimento. A
        ' field never loaded or set still holds its default and overwrites the stored value. If no
        ' row has that id, the UPDATE changes nothing.
        Dim SQL As New System.Text.StringBuilder
        Dim db As New clsDados

        'Monta o SQL
        SQL.Append("Update jalnenex.tbcaixamovimento ")
        SQL.Append("set ")
        SQL.Append("datamovimento=")
        ' As in Gravar, the helper's output is placed after "=" without added quotes.
        SQL.Append(FormatoDataSql(mdatamovimento))
        SQL.Append(", ")
        SQL.Append("tipodoc=")
        SQL.Append("'" & Replace(Replace(mtipodoc, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("numerodoc=")
        SQL.Append("'" & Replace(Replace(mnumerodoc, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("historico=")
        SQL.Append("'" & Replace(Replace(mhistorico, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' Same culture-dependent text passed through FormatoDecimalSql as in Gravar.
        Dim strDecimal As String = mvalor.ToString
        strDecimal = FormatoDecimalSql(strDecimal)
        SQL.Append("valor=")
        SQL.Append("" & strDecimal & "")
        SQL.Append(", ")
        SQL.Append("operacao=")
        SQL.Append("'" & Replace(Replace(moperacao, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("codcontabil=")
        SQL.Append("" & mcodcontabil & "")
        SQL.Append(", ")
        SQL.Append("idpostodecoleta=")
        SQL.Append("" & midpostodecoleta & "")
        SQL.Append(", ")
        SQL.Append("contok=")
        SQL.Append("'" & Replace(Replace(mcontok, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("estornado=")
        ' Replace takes a String, so mestornado is first converted to True or False. The two
        ' replaces then change nothing, and the word is appended unquoted.
        SQL.Append("" & Replace(Replace(mestornado, "\", "\\"), "'", "") & "")
        SQL.Append(", ")
        SQL.Append("motivoestorno=")
        SQL.Append("'" & Replace(Replace(mmotivoestorno, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("operadorestorno=")
        SQL.Append("" & moperadorestorno & "")
        SQL.Append(", ")
        SQL.Append("idos=")
        SQL.Append("" & midos & "")
        SQL.Append(", ")
        SQL.Append("idchamado=")
        SQL.Append("" & midchamado & "")
        SQL.Append(", ")
        SQL.Append("idorcamento=")
        SQL.Append("" & midorcamento & "")
        SQL.Append(", ")
        SQL.Append("idpedido=")
        SQL.Append("" & midpedido & "")
        SQL.Append(", ")
        SQL.Append("idpedidoexamelaudo=")
        SQL.Append("" & midpedidoexamelaudo & "")
        SQL.Append(", ")
        SQL.Append("especie=")
        SQL.Append("'" & Replace(Replace(mespecie, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("idbanco=")
        SQL.Append("" & midbanco & "")
        SQL.Append(", ")
        SQL.Append("idespecie=")
        SQL.Append("" & midespecie & "")
        SQL.Append(", ")
        SQL.Append("venctoch=")
        SQL.Append(FormatoDataSql(mvenctoch))
        SQL.Append(", ")
        SQL.Append("numcheque=")
        SQL.Append("'" & Replace(Replace(mnumcheque, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("favorecido=")
        SQL.Append("'" & Replace(Replace(mfavorecido, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("idcc=")
        SQL.Append("" & midcc & "")
        ' The WHERE clause follows the last SET item with no comma. A column added to SET must
        ' keep its ", " before it, not after it.
        SQL.Append(" where idcaixamovimento=")
        ' With midcaixamovimento still 0 because nothing was loaded, the statement targets id 0.
        SQL.Append(midcaixamovimento & ";")

        'Executar o comando SQL
        db.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Estorna os lançamentos de um orçamento em Caixamovimento
    ''' </summary>
    Public Sub Estornar(pIdOrcamento As Integer)
        ' Updates every row of orçamento pIdOrcamento, not a single movement. It writes this
        ' object's mestornado, mmotivoestorno and moperadorestorno, so the caller sets those three
        ' properties first. Other columns are untouched.
        Dim SQL As New System.Text.StringBuilder
        Dim db As New clsDados

        'Monta o SQL
        SQL.Append("Update jalnenex.tbcaixamovimento ")
        SQL.Append("set ")
        SQL.Append("estornado=")
        ' Same Boolean-to-text path as in Editar, ending in an unquoted True or False.
        SQL.Append("" & Replace(Replace(mestornado, "\", "\\"), "'", "") & "")
        SQL.Append(", ")
        SQL.Append("motivoestorno=")
        SQL.Append("'" & Replace(Replace(mmotivoestorno, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("operadorestorno=")
        SQL.Append("" & moperadorestorno & "")
        SQL.Append(" where idorcamento=")
        ' pIdOrcamento is an Integer, so only digits reach the SQL. A value of 0 updates the rows
        ' whose idorcamento is 0, which is what Gravar writes when idorcamento was never set.
        SQL.Append(pIdOrcamento & ";")

        'Executar o comando SQL
        db.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Exclui do Banco de Dados um Caixamovimento
    ''' </summary>
    Public Sub Excluir()
        ' Deletes the row whose id is in midcaixamovimento, so set it first, for example through
        ' Buscar. The fields of this object keep their values after the delete.
        Dim SQL As New System.Text.StringBuilder
        Dim db As New clsDados

        'Monta o SQL
        SQL.Append("Delete From jalnenex.tbcaixamovimento ")
        SQL.Append(" where idcaixamovimento=")
        SQL.Append(midcaixamovimento & ";")

        'Executa o comando SQL
        db.ExecutarComando(SQL.ToString)


    End Sub

    ''' <summary>
    ''' Deletes all movements tied to one document. pCampoChave names the key column and is inserted
    ''' as text, and pId gives its value. Deletion happens only when such rows exist and CaixaAberto
    ''' reports the register not open for today and pidpostocoleta.
    ''' </summary>
    Public Sub ExcluirMvAutomatico(ByVal pCampoChave As String, ByVal pId As Integer, ByVal pidpostocoleta As Integer)
        Dim SQL As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim objds As DataSet

        'verificar se já tem movimento nesse documento
        SQL.Append("Select datamovimento From jalnenex.tbcaixamovimento ")
        SQL.Append("where " & pCampoChave & " =")
        SQL.Append(pId & "; ")

        'Executar o comando SQL
        objds = db.RetornarDataSet(SQL.ToString)

        ' When no row matches, the open-register check is skipped and nothing is deleted.
        If objds.Tables(0).Rows.Count > 0 Then
            'tem movimento, se o caixa estiver aberto, não pode excluir
            Dim objCaixa As New clnCaixaAbertura
            'verificar se caixa está aberto
            vCaixaAberto = objCaixa.CaixaAberto(Date.Today.ToString, pidpostocoleta)
            ' Date.Today.ToString passes today's date as culture-formatted text, and the result is
            ' kept in vCaixaAberto. When the register is open the method returns without deleting,
            ' so the caller cannot tell from the call whether any rows were removed.
            If vCaixaAberto = False Then
                'pode excluir
                SQL.Clear()
                'Monta o SQL
                SQL.Append("Delete From jalnenex.tbcaixamovimento ")
                ' The builder was cleared just above, so the DELETE does not carry the SELECT
                ' text. It uses the same key column and value as the check, so it removes every
                ' matching row regardless of date or collection point. pidpostocoleta is used only
                ' for the open-register test.
                SQL.Append(" where " & pCampoChave & "=")
                SQL.Append(pId & ";")

                'Executa o comando SQL
                db.ExecutarComando(SQL.ToString)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Executa uma consulta de Caixamovimento
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Returns all columns for "where Campo Parametro Valor", with the three parts joined by
        ' single spaces. For example, "idpedido", "=", "12" gives "where idpedido = 12". Valor
        ' must carry its own quotes when it is text. The tipo argument has no effect on the query.
        Dim Sql As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim Ds As DataSet

        'Monta o SQL
        Sql.Append("Select * From jalnenex.tbcaixamovimento ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        ' Nothing is appended after Valor, so Valor may carry further clauses such as ORDER BY.
        Sql.Append(Valor)
        Dim strSQL As String
        strSQL = Sql.ToString

        'Executar a consulta
        Ds = db.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function


    ''' <summary>
    ''' Executa uma consulta de Caixamovimento para o grid com descrição de tipos
    ''' </summary>
    Public Function PesquisarGridRecebimento(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Grid query that labels tipodoc, splits valor into vlsaida or vlentrada by
        ' tbcodcontabil.tipo and adds the especie description. It always ends with "and not
        ' estornado;", so reversed movements never appear.
        Dim Sql As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim Ds As DataSet

        'Monta o SQL
        Sql.Append("Select ")
        Sql.Append("       tbcaixamovimento.idcaixamovimento,")
        Sql.Append("       tbcaixamovimento.tipodoc,")
        Sql.Append("       case")
        ' The labels map tipodoc '1' through '4' to names. '0' and any other value become
        ' 'Outros'.
        Sql.Append("          when tbcaixamovimento.tipodoc='0' then")
        Sql.Append("	            'Outros'")
        Sql.Append("          when tbcaixamovimento.tipodoc='1' then")
        Sql.Append("               'Nota Fiscal'")
        Sql.Append("          when tbcaixamovimento.tipodoc='2' then")
        Sql.Append("               'Cupom'")
        Sql.Append("          when tbcaixamovimento.tipodoc='3' then")
        Sql.Append("               'DANFE'")
        Sql.Append("          when tbcaixamovimento.tipodoc='4' then")
        Sql.Append("               'Pedido'")
        Sql.Append("          else")
        Sql.Append("               'Outros'")
        Sql.Append("       end")
        Sql.Append("       as tipodocumento,")
        Sql.Append("       case")
        ' tipo '0' puts valor in vlsaida and tipo '1' puts it in vlentrada. Any other tipo gives 0
        ' in both. For example, valor 80 with tipo '1' yields vlsaida 0 and vlentrada 80.
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            tbcaixamovimento.valor")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               0")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlsaida,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            0")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               tbcaixamovimento.valor")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlentrada,")
        Sql.Append("       tbcaixamovimento.numerodoc,")
        Sql.Append("       tbcaixamovimento.historico,")
        Sql.Append("       tbcaixamovimento.valor,")
        Sql.Append("       tbespecies.descricao as especiedescricao ")
        Sql.Append(" From ")
        Sql.Append("       jalnenex.tbcaixamovimento tbcaixamovimento ")
        ' The inner joins drop movements whose codcontabil or idespecie has no matching row.
        Sql.Append("       INNER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcaixamovimento.codcontabil=tbcodcontabil.idcontabil")
        Sql.Append("       INNER JOIN jalnenex.tbespecies tbespecies ON tbcaixamovimento.idespecie=tbespecies.idespecie")
        ' idespecie exists in both tbcaixamovimento and tbespecies, so a Campo naming it must be
        ' table-qualified or MySQL rejects the column as ambiguous.
        Sql.Append(" Where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' This filter is appended after Valor, so Valor cannot end with ORDER BY, LIMIT or a
        ' semicolon.
        Sql.Append(" and not estornado;")
        Dim strSQL As String
        strSQL = Sql.ToString

        'Executar a consulta
        Ds = db.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Executa uma consulta de Caixamovimento para o grid com descrição de tipos
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Same select list and joins as PesquisarGridRecebimento, but nothing is appended after
        ' Valor. Reversed movements are therefore included unless Valor filters them out.
        Dim Sql As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim Ds As DataSet

        'Monta o SQL
        Sql.Append("Select ")
        Sql.Append("       tbcaixamovimento.idcaixamovimento,")
        Sql.Append("       tbcaixamovimento.tipodoc,")
        Sql.Append("       case")
        Sql.Append("          when tbcaixamovimento.tipodoc='0' then")
        Sql.Append("	            'Outros'")
        Sql.Append("          when tbcaixamovimento.tipodoc='1' then")
        Sql.Append("               'Nota Fiscal'")
        Sql.Append("          when tbcaixamovimento.tipodoc='2' then")
        Sql.Append("               'Cupom'")
        Sql.Append("          when tbcaixamovimento.tipodoc='3' then")
        Sql.Append("               'DANFE'")
        Sql.Append("          when tbcaixamovimento.tipodoc='4' then")
        Sql.Append("               'Pedido'")
        Sql.Append("          else")
        Sql.Append("               'Outros'")
        Sql.Append("       end")
        Sql.Append("       as tipodocumento,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            tbcaixamovimento.valor")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               0")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlsaida,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            0")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               tbcaixamovimento.valor")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlentrada,")
        Sql.Append("       tbcaixamovimento.numerodoc,")
        Sql.Append("       tbcaixamovimento.historico,")
        Sql.Append("       tbcaixamovimento.valor,")
        Sql.Append("       tbespecies.descricao as especiedescricao ")
        Sql.Append(" From ")
        Sql.Append("       jalnenex.tbcaixamovimento tbcaixamovimento ")
        Sql.Append("       INNER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcaixamovimento.codcontabil=tbcodcontabil.idcontabil")
        Sql.Append("       INNER JOIN jalnenex.tbespecies tbespecies ON tbcaixamovimento.idespecie=tbespecies.idespecie")
        ' Nothing follows Valor, so it may also carry ORDER BY or LIMIT.
        Sql.Append(" Where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim strSQL As String
        strSQL = Sql.ToString

        'Executar a consulta
        Ds = db.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Executa uma consulta de Caixamovimento para o grid limitada a pLinhas linhas
    ''' </summary>
    Public Function PesquisarGridLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        ' Adds datamovimento to the PesquisarGrid columns and caps the result with a LIMIT of
        ' pLinhas appended after Valor. For example, pLinhas 50 returns at most 50 rows. Without
        ' an ORDER BY inside Valor, MySQL decides which rows those are.
        Dim Sql As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim Ds As DataSet

        'Monta o SQL
        Sql.Append("Select ")
        Sql.Append("       tbcaixamovimento.idcaixamovimento,")
        Sql.Append("       tbcaixamovimento.datamovimento,")
        Sql.Append("       tbcaixamovimento.tipodoc,")
        Sql.Append("       case")
        Sql.Append("          when tbcaixamovimento.tipodoc='0' then")
        Sql.Append("	            'Outros'")
        Sql.Append("          when tbcaixamovimento.tipodoc='1' then")
        Sql.Append("               'Nota Fiscal'")
        Sql.Append("          when tbcaixamovimento.tipodoc='2' then")
        Sql.Append("               'Cupom'")
        Sql.Append("          when tbcaixamovimento.tipodoc='3' then")
        Sql.Append("               'DANFE'")
        Sql.Append("          when tbcaixamovimento.tipodoc='4' then")
        Sql.Append("               'Pedido'")
        Sql.Append("          else")
        Sql.Append("               'Outros'")
        Sql.Append("       end")
        Sql.Append("       as tipodocumento,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            tbcaixamovimento.valor")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               0")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlsaida,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            0")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               tbcaixamovimento.valor")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlentrada,")
        Sql.Append("       tbcaixamovimento.numerodoc,")
        Sql.Append("       tbcaixamovimento.historico,")
        Sql.Append("       tbcaixamovimento.valor,")
        Sql.Append("       tbespecies.descricao as especiedescricao ")
        Sql.Append(" From ")
        Sql.Append("       jalnenex.tbcaixamovimento tbcaixamovimento ")
        Sql.Append("       INNER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcaixamovimento.codcontabil=tbcodcontabil.idcontabil")
        Sql.Append("       INNER JOIN jalnenex.tbespecies tbespecies ON tbcaixamovimento.idespecie=tbespecies.idespecie")
        Sql.Append(" Where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' A pLinhas of 0 returns no rows. Valor may end with ORDER BY because LIMIT comes after
        ' it.
        Sql.Append(" limit " & pLinhas & " ")
        Dim strSQL As String
        strSQL = Sql.ToString

        'Executar a consulta
        Ds = db.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function

    ''' <summary>
    ''' Executa consulta de impressão de caixa diário
    ''' </summary>
    Public Function impressaoCaixaDiario(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pIdpostodecoleta As Integer) As DataSet
        ' Builds the rows of the daily cash print: one row per movement, with the caixa's opening
        ' date, initial and final balances and four user names repeated on each row. The tipo
        ' argument has no effect on the query.
        Dim Sql As New System.Text.StringBuilder
        Dim db As New clsDados
        Dim Ds As DataSet

        'Monta o SQL
        Sql.Append(" SELECT")
        ' dataabertura comes from tbcaixa. The movement columns are matched to it by date in the
        ' join below.
        Sql.Append("       tbcaixa.dataabertura,")
        Sql.Append("       tbcaixamovimento.idcaixamovimento,")
        Sql.Append("       tbcaixamovimento.tipodoc,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            tbcaixamovimento.valor")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               0")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlsaida,")
        Sql.Append("       case")
        Sql.Append("          when tbcodcontabil.tipo='0' then")
        Sql.Append("	            0")
        Sql.Append("          when tbcodcontabil.tipo='1' then")
        Sql.Append("               tbcaixamovimento.valor")
        Sql.Append("          else")
        Sql.Append("               0")
        Sql.Append("       end")
        Sql.Append("       as vlentrada,")
        Sql.Append("       case")
        Sql.Append("          when tbcaixamovimento.tipodoc='0' then")
        Sql.Append("	            'Outros'")
        Sql.Append("          when tbcaixamovimento.tipodoc='1' then")
        Sql.Append("               'Nota Fiscal'")
        Sql.Append("          when tbcaixamovimento.tipodoc='2' then")
        Sql.Append("               'Cupom'")
        Sql.Append("          when tbcaixamovimento.tipodoc='3' then")
        Sql.Append("               'DANFE'")
        Sql.Append("          when tbcaixamovimento.tipodoc='4' then")
        Sql.Append("               'Pedido'")
        Sql.Append("          else")
        Sql.Append("               'Outros'")
        Sql.Append("       end")
        Sql.Append("       as tipodocumento,")
        Sql.Append("       tbcaixamovimento.numerodoc,")
        Sql.Append("       tbcaixamovimento.historico,")
        Sql.Append("       tbcaixamovimento.valor,")
        Sql.Append("       tbcodcontabil.tipo,")
        Sql.Append("       tbcaixamovimento.especie,")
        Sql.Append("       case")
        ' especiedescricao is derived from the especie code: 'DI' gives Dinheiro, 'CH' gives
        ' Cheque, anything else gives Outros. especiedescricao2 comes from tbespecies through
        ' idespecie, so the two can differ.
        Sql.Append("          when tbcaixamovimento.especie = 'DI' then")
        Sql.Append("	       'Dinheiro'")
        Sql.Append("          when tbcaixamovimento.especie = 'CH' then")
        Sql.Append("               'Cheque'")
        Sql.Append("          when tbcaixamovimento.especie = 'OU' then")
        Sql.Append("               'Outros'")
        Sql.Append("          else")
        Sql.Append("               'Outros'")
        Sql.Append("       end")
        Sql.Append("       as especiedescricao,")
        Sql.Append("       tbespecies.descricao as especiedescricao2,")
        Sql.Append("       tbcaixa.saldoinicialdinheiro,")
        Sql.Append("       tbcaixa.saldoinicialcheque,")
        Sql.Append("       tbcaixa.saldoinicialoutros,")
        Sql.Append("       tbcaixa.saldoinicialtotal,")
        Sql.Append("       tbcaixa.saldofinaldinheiro,")
        Sql.Append("       tbcaixa.saldofinalcheque,")
        Sql.Append("       tbcaixa.saldofinaloutros,")
        Sql.Append("       tbcaixa.saldofinaltotal,")
        Sql.Append("       tbusuario.usuario as usuarioabertura,")
        Sql.Append("       tbusuario_1.usuario as supervisorabertura,")
        Sql.Append("       tbusuario_2.usuario as usuariofechamento,")
        Sql.Append("       tbusuario_3.usuario as supervisorfechamento, ")
        ' Reversed movements are returned together with motivoestorno and estornado. No estornado
        ' filter is applied here.
        Sql.Append("       tbcaixamovimento.motivoestorno, ")
        Sql.Append("       tbcaixamovimento.estornado")
        Sql.Append(" FROM")
        Sql.Append("       jalnenex.tbcaixa tbcaixa")
        ' A movement attaches to a caixa when datamovimento equals dataabertura and the
        ' idpostodecoleta values match. Two caixa rows with the same date and point would each
        ' repeat that day's movements.
        Sql.Append("       LEFT OUTER JOIN jalnenex.tbcaixamovimento tbcaixamovimento ON tbcaixa.dataabertura=tbcaixamovimento.datamovimento and tbcaixa.idpostodecoleta = tbcaixamovimento.idpostodecoleta")
        ' Four aliases of tbusuarios resolve the four operator and supervisor ids. The LEFT joins
        ' keep the row when an id has no matching user.
        Sql.Append("       LEFT OUTER JOIN jalnenex.tbusuarios tbusuario ON tbcaixa.operadorabertura=tbusuario.idusuario")
        Sql.Append("       LEFT OUTER JOIN jalnenex.tbusuarios tbusuario_1 ON tbcaixa.supervisorabertura=tbusuario_1.idusuario")
        Sql.Append("       LEFT OUTER JOIN jalnenex.tbusuarios tbusuario_2 ON tbcaixa.operadorfechamento=tbusuario_2.idusuario")
        Sql.Append("       LEFT OUTER JOIN jalnenex.tbusuarios tbusuario_3 ON tbcaixa.supervisorfechamento=tbusuario_3.idusuario")
        ' These inner joins, and the posto filter below, refer to tbcaixamovimento columns. A
        ' caixa with no movements therefore produces no rows, despite the outer join above.
        Sql.Append("       INNER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcaixamovimento.codcontabil=tbcodcontabil.idcontabil")
        Sql.Append("       INNER JOIN jalnenex.tbespecies tbespecies ON tbcaixamovimento.idespecie=tbespecies.idespecie")

        ' Campo, Parametro and Valor are joined with no separators, so the caller supplies any
        ' spacing. For example, "x", " = " and "5" give "WHERE x = 5".
        Sql.Append(" WHERE " & Campo & "")
        Sql.Append(Parametro & "")
        Sql.Append(Valor)
        ' This condition is appended after Valor, so Valor cannot end with ORDER BY or LIMIT. Only
        ' movements whose idpostodecoleta equals pIdpostodecoleta are kept.
        Sql.Append(" AND tbcaixamovimento.idpostodecoleta = " & pIdpostodecoleta & "")

        Dim strSQL As String
        strSQL = Sql.ToString

        'Executar a consulta
        Ds = db.RetornarDataSet(Sql.ToString)

        Return Ds

    End Function
End Class
