''' <summary>
''' Holds one row of tbexames as properties and moves it to and from MySQL through clsDados,
''' alongside several read-only queries that return DataSets. Buscar copies the first matching row
''' into the properties. Gravar and Editar turn the current property values back into an INSERT or
''' UPDATE, so a caller normally loads or fills every property before saving. Gravar also reads back
''' the new idexame and creates a zero-valued clnExamepreco row for each price table that
''' clnTabeladeprecos.Pesquisar returns. Excluir removes the exam's tbexamepreco rows before the
''' exam row. The Pesquisar methods splice the caller's field, operator and value text into a WHERE
''' clause and return the DataSet unchanged, while the price-related properties mirror column
''' aliases of PesquisarTabelaDePrecos.
''' </summary>
Public Class clnExames

#Region "Atributos e Propriedades da Classe"

    ''' <summary>
    ''' Primary key of the exam row. Buscar and Gravar set it, and Editar and Excluir use it as
    ''' their only WHERE condition, so it must identify the intended row before either of them is
    ''' called.
    ''' </summary>
    Private midexame As Integer
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal value As Integer)
            midexame = value
        End Set
    End Property


    ''' <summary>
    ''' Every String property written by Gravar and Editar has its apostrophes removed and is
    ''' wrapped in single quotes. A property left as Nothing is concatenated as an empty string, so
    ''' the column receives ''.
    ''' </summary>
    Private mdescricao As String
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property


    Private mcodamb As String
    Public Property codamb() As String
        Get
            Return mcodamb
        End Get
        Set(ByVal value As String)
            mcodamb = value
        End Set
    End Property


    Private mcodsus As String
    Public Property codsus() As String
        Get
            Return mcodsus
        End Get
        Set(ByVal value As String)
            mcodsus = value
        End Set
    End Property


    Private msinominia As String
    Public Property sinominia() As String
        Get
            Return msinominia
        End Get
        Set(ByVal value As String)
            msinominia = value
        End Set
    End Property


    Private mcbhpm As String
    Public Property cbhpm() As String
        Get
            Return mcbhpm
        End Get
        Set(ByVal value As String)
            mcbhpm = value
        End Set
    End Property


    Private midmaterial As Integer
    Public Property idmaterial() As Integer
        Get
            Return midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property


    ''' <summary>
    ''' Stored as an integer flag. PesquisarImpressaoTabela prints 0 as NÃO, -1 as SIM and anything
    ''' else as NI. The value -1 is what VB gives when True is converted to Integer.
    ''' </summary>
    Private mpgpelosus As Integer
    Public Property pgpelosus() As Integer
        Get
            Return mpgpelosus
        End Get
        Set(ByVal value As Integer)
            mpgpelosus = value
        End Set
    End Property


    Private midmetodologia As Integer
    Public Property idmetodologia() As Integer
        Get
            Return midmetodologia
        End Get
        Set(ByVal value As Integer)
            midmetodologia = value
        End Set
    End Property


    Private mprazominentrega As Integer
    Public Property prazominentrega() As Integer
        Get
            Return mprazominentrega
        End Get
        Set(ByVal value As Integer)
            mprazominentrega = value
        End Set
    End Property


    Private mtipoprazoentrega As Integer
    Public Property tipoprazoentrega() As Integer
        Get
            Return mtipoprazoentrega
        End Get
        Set(ByVal value As Integer)
            mtipoprazoentrega = value
        End Set
    End Property


    Private midsecao As Integer
    Public Property idsecao() As Integer
        Get
            Return midsecao
        End Get
        Set(ByVal value As Integer)
            midsecao = value
        End Set
    End Property


    ''' <summary>
    ''' PesquisarImpressaoTabela reads 0 as MASC., -1 as FEM. and any other value, such as 1 or 2,
    ''' as AMBOS.
    ''' </summary>
    Private msexoaqueseaplica As Integer
    Public Property sexoaqueseaplica() As Integer
        Get
            Return msexoaqueseaplica
        End Get
        Set(ByVal value As Integer)
            msexoaqueseaplica = value
        End Set
    End Property


    Private mpermiteagrupar As Integer
    Public Property permiteagrupar() As Integer
        Get
            Return mpermiteagrupar
        End Get
        Set(ByVal value As Integer)
            mpermiteagrupar = value
        End Set
    End Property


    Private midaparelho As Integer
    Public Property idaparelho() As Integer
        Get
            Return midaparelho
        End Get
        Set(ByVal value As Integer)
            midaparelho = value
        End Set
    End Property


    ''' <summary>
    ''' PesquisarImpressaoTabela maps 0 to DIÁRIA and 1 through 7 to the days from DOMINGO to
    ''' SÁBADO. Any value outside 0 to 7 prints as NI.
    ''' </summary>
    Private mrotina As Integer
    Public Property rotina() As Integer
        Get
            Return mrotina
        End Get
        Set(ByVal value As Integer)
            mrotina = value
        End Set
    End Property


    Private mqtdparciais As Integer
    Public Property qtdparciais() As Integer
        Get
            Return mqtdparciais
        End Get
        Set(ByVal value As Integer)
            mqtdparciais = value
        End Set
    End Property


    Private mpermiteliberacaoeletronica As Integer
    Public Property permiteliberacaoeletronica() As Integer
        Get
            Return mpermiteliberacaoeletronica
        End Get
        Set(ByVal value As Integer)
            mpermiteliberacaoeletronica = value
        End Set
    End Property


    Private mativo As Integer
    Public Property ativo() As Integer
        Get
            Return mativo
        End Get
        Set(ByVal value As Integer)
            mativo = value
        End Set
    End Property


    Private mcultura As Integer
    Public Property cultura() As Integer
        Get
            Return mcultura
        End Get
        Set(ByVal value As Integer)
            mcultura = value
        End Set
    End Property


    ''' <summary>
    ''' Buscar (pVet) and PesquisarGrid (pSomenteVet) can restrict their results to rows where this
    ''' column is non-zero.
    ''' </summary>
    Private mvet As Integer
    Public Property vet() As Integer
        Get
            Return mvet
        End Get
        Set(ByVal value As Integer)
            mvet = value
        End Set
    End Property


    Private mdescprocedimento As String
    Public Property descprocedimento() As String
        Get
            Return mdescprocedimento
        End Get
        Set(ByVal value As String)
            mdescprocedimento = value
        End Set
    End Property


    Private mporte As String
    Public Property porte() As String
        Get
            Return mporte
        End Get
        Set(ByVal value As String)
            mporte = value
        End Set
    End Property


    Private mabreviacao As String
    Public Property abreviacao() As String
        Get
            Return mabreviacao
        End Get
        Set(ByVal value As String)
            mabreviacao = value
        End Set
    End Property


    Private mtabela As Integer
    Public Property tabela() As Integer
        Get
            Return mtabela
        End Get
        Set(ByVal value As Integer)
            mtabela = value
        End Set
    End Property


    ''' <summary>
    ''' Gravar and Editar pass this value through modJalnenex.FormatoDecimalSql before writing it.
    ''' </summary>
    Private mcustooperacional As Decimal
    Public Property custooperacional() As Decimal
        Get
            Return mcustooperacional
        End Get
        Set(ByVal value As Decimal)
            mcustooperacional = value
        End Set
    End Property


    ''' <summary>
    ''' Set by Buscar to the number of rows its query matched, although only the first of those rows
    ''' is copied into the properties. A value of 0 means nothing was loaded by the last call.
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
    ''' This property and the value, coverage, total and name properties below match column names or
    ''' aliases produced by PesquisarTabelaDePrecos. Buscar, Gravar and Editar neither read nor
    ''' write any of them.
    ''' </summary>
    Private miniciovigencia As Date
    Public Property iniciovigencia() As Date
        Get
            Return miniciovigencia
        End Get
        Set(ByVal value As Date)
            miniciovigencia = value
        End Set
    End Property


    Private mfinalvigencia As Date
    Public Property finalvigencia() As Date
        Get
            Return mfinalvigencia
        End Get
        Set(ByVal value As Date)
            mfinalvigencia = value
        End Set
    End Property


    Private mch As Decimal
    Public Property ch() As Decimal
        Get
            Return mch
        End Get
        Set(ByVal value As Decimal)
            mch = value
        End Set
    End Property


    Private mvalor As Decimal
    Public Property valor() As Decimal
        Get
            Return mvalor
        End Get
        Set(ByVal value As Decimal)
            mvalor = value
        End Set
    End Property


    Private mcobertura As Decimal
    Public Property cobertura() As Decimal
        Get
            Return mcobertura
        End Get
        Set(ByVal value As Decimal)
            mcobertura = value
        End Set
    End Property


    Private mtotalcliente As Decimal
    Public Property totalcliente() As Decimal
        Get
            Return mtotalcliente
        End Get
        Set(ByVal value As Decimal)
            mtotalcliente = value
        End Set
    End Property


    Private mtotalconvenio As Decimal
    Public Property totalconvenio() As Decimal
        Get
            Return mtotalconvenio
        End Get
        Set(ByVal value As Decimal)
            mtotalconvenio = value
        End Set
    End Property


    Private mnomeconvenio As String
    Public Property nomeconvenio() As String
        Get
            Return mnomeconvenio
        End Get
        Set(ByVal value As String)
            mnomeconvenio = value
        End Set
    End Property


    Private mdescpreco As String
    Public Property descpreco() As String
        Get
            Return mdescpreco
        End Get
        Set(ByVal value As String)
            mdescpreco = value
        End Set
    End Property


    Private mdescplano As String
    Public Property descplano() As String
        Get
            Return mdescplano
        End Get
        Set(ByVal value As String)
            mdescplano = value
        End Set
    End Property


    Private mexame As String
    Public Property exame() As String
        Get
            Return mexame
        End Get
        Set(ByVal value As String)
            mexame = value
        End Set
    End Property


    Private midconvenio As Integer
    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property


    Private midexamepreco As Integer
    Public Property idexamepreco() As Integer
        Get
            Return midexamepreco
        End Get
        Set(ByVal value As Integer)
            midexamepreco = value
        End Set
    End Property


    Private midtabeladeprecos As Integer
    Public Property idtabeladeprecos() As Integer
        Get
            Return midtabeladeprecos
        End Get
        Set(ByVal value As Integer)
            midtabeladeprecos = value
        End Set
    End Property

#End Region

#Region "Métodos da Classe"

    ' 1     Buscar o código do último exame inserido
    Public Function BuscarCod() As Integer
        ' Returns the highest idexame currently stored, not a fresh one. Sorting in descending
        ' order with limit 1 picks the largest key, so with ids 1 to 40 the result is 40.
        Dim lstrSQL As String
        Dim Cod As Integer
        Dim clsDados As New clsDados
        ' Unlike the other queries, this table name has no schema prefix, so it resolves against
        ' the connection's default database.
        lstrSQL = "select idexame from tbexames order by idexame desc limit 1"
        Cod = clsDados.RetornarIdNumerico(lstrSQL)
        ' When the helper yields 0, the method returns 1, so callers never receive 0 from it.
        If Cod = 0 Then Cod = 1 'caso seja a primeira vez que vá inserir
        BuscarCod = Cod
    End Function

    ' 2     Buscar um exame ja cadastrado
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, Optional ByVal Campo2 As String = "", Optional ByVal ValorAProcurar2 As String = "", Optional ByVal pVet As Boolean = False)
        ' Loads the first tbexames row where Campo equals ValorAProcurar into this object. When
        ' Campo2 is given, the row must also have Campo2 equal to ValorAProcurar2.
        Dim lstrSQL As String
        Dim DataSet As DataSet
        ' GetType is called on ValorAProcurar, so the argument must not be Nothing.
        Dim Tipo As System.Type = ValorAProcurar.GetType

        ' Only a String or Char value searched on a field whose name does not start with ID
        ' (compared in upper case) is sent as the MySQL parameter @valor. Everything else is
        ' spliced into the SQL as its text. Buscar("descricao", "HEMOGRAMA") gives "Where
        ' descricao=@valor", while Buscar("idexame", "15") gives "Where idexame=15" because the
        ' field name starts with ID.
        If (Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char") And Mid(Campo.ToUpper, 1, 2) <> "ID" Then
            lstrSQL = "Select * From jalnenex.tbexames Where " & Campo & "=@valor"
            ' The branch for the second condition follows the type of the first value, and Campo2
            ' is only checked for being non-empty. Here ValorAProcurar2 travels as the parameter
            ' @valor2.
            If Campo2 <> "" Then lstrSQL = lstrSQL & " and " & Campo2 & "=@valor2"
        Else
            lstrSQL = "Select * From jalnenex.tbexames Where " & Campo & "=" & ValorAProcurar & ""
            ' In this branch ValorAProcurar2 is spliced in without quotes, so a text value must
            ' already contain its own quotes.
            If Campo2 <> "" Then lstrSQL = lstrSQL & " and " & Campo2 & "=" & ValorAProcurar2 & ""
        End If
        If pVet Then
            ' Appended after both equality conditions, so it further narrows the match to rows
            ' whose vet is non-zero.
            lstrSQL += " and vet <> 0 "
        End If
        Dim clsDados As New clsDados
        ' Both parameters are always supplied, even when the SQL references neither.
        ' ValorAProcurar2 & "" turns Nothing into an empty string, and ValorAProcurar.ToString is
        ' the text bound to @valor.
        DataSet = clsDados.RetornarDataSet(lstrSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString), New MySql.Data.MySqlClient.MySqlParameter("@valor2", ValorAProcurar2 & ""))
        Me.NumRegistros = DataSet.Tables(0).Rows.Count
        ' When no row matches, nothing is assigned, so every property keeps the value it held
        ' before the call.
        If Me.NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL. A NULL leaves the property at its
            ' previous value, which on a reused instance may belong to an earlier exam. The
            ' assignments rely on implicit conversion from the column's Object value to the
            ' property's type.
            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("idexame")) Then
                Me.idexame = DataSet.Tables(0).Rows(0).Item("idexame")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("descricao")) Then
                Me.descricao = DataSet.Tables(0).Rows(0).Item("descricao")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("codamb")) Then
                Me.codamb = DataSet.Tables(0).Rows(0).Item("codamb")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("codsus")) Then
                Me.codsus = DataSet.Tables(0).Rows(0).Item("codsus")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("sinominia")) Then
                Me.sinominia = DataSet.Tables(0).Rows(0).Item("sinominia")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("cbhpm")) Then
                Me.cbhpm = DataSet.Tables(0).Rows(0).Item("cbhpm")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("idmaterial")) Then
                Me.idmaterial = DataSet.Tables(0).Rows(0).Item("idmaterial")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("pgpelosus")) Then
                Me.pgpelosus = DataSet.Tables(0).Rows(0).Item("pgpelosus")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("idmetodologia")) Then
                Me.idmetodologia = DataSet.Tables(0).Rows(0).Item("idmetodologia")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("prazominentrega")) Then
                Me.prazominentrega = DataSet.Tables(0).Rows(0).Item("prazominentrega")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("tipoprazoentrega")) Then
                Me.tipoprazoentrega = DataSet.Tables(0).Rows(0).Item("tipoprazoentrega")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("idsecao")) Then
                Me.idsecao = DataSet.Tables(0).Rows(0).Item("idsecao")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("sexoaqueseaplica")) Then
                Me.sexoaqueseaplica = DataSet.Tables(0).Rows(0).Item("sexoaqueseaplica")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("permiteagrupar")) Then
                Me.permiteagrupar = DataSet.Tables(0).Rows(0).Item("permiteagrupar")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("idaparelho")) Then
                Me.idaparelho = DataSet.Tables(0).Rows(0).Item("idaparelho")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("rotina")) Then
                Me.rotina = DataSet.Tables(0).Rows(0).Item("rotina")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("qtdparciais")) Then
                Me.qtdparciais = DataSet.Tables(0).Rows(0).Item("qtdparciais")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("permiteliberacaoeletronica")) Then
                Me.permiteliberacaoeletronica = DataSet.Tables(0).Rows(0).Item("permiteliberacaoeletronica")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("ativo")) Then
                Me.ativo = DataSet.Tables(0).Rows(0).Item("ativo")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("cultura")) Then
                Me.cultura = DataSet.Tables(0).Rows(0).Item("cultura")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("vet")) Then
                Me.vet = DataSet.Tables(0).Rows(0).Item("vet")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("descprocedimento")) Then
                Me.descprocedimento = DataSet.Tables(0).Rows(0).Item("descprocedimento")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("porte")) Then
                Me.porte = DataSet.Tables(0).Rows(0).Item("porte")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("abreviacao")) Then
                Me.abreviacao = DataSet.Tables(0).Rows(0).Item("abreviacao")
            End If

            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("tabela")) Then
                Me.tabela = DataSet.Tables(0).Rows(0).Item("tabela")
            End If

            ' custooperacional is the last column copied. The price and vigência properties are
            ' left untouched by Buscar.
            If Not IsDBNull(DataSet.Tables(0).Rows(0).Item("custooperacional")) Then
                Me.custooperacional = DataSet.Tables(0).Rows(0).Item("custooperacional")
            End If
        End If
    End Sub

    ' 3     Gravar um novo exame
    Public Sub Gravar()
        ' Builds one INSERT from the current properties, with the column list and the VALUES list
        ' in the same order. A new column must be added at the same position in both lists, or
        ' values will land in the wrong columns. idexame is not listed, so the database generates
        ' it.
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append("insert into jalnenex.tbexames ")
        lstrSQL.Append(" (")

        lstrSQL.Append("descricao")
        lstrSQL.Append(", ")

        lstrSQL.Append("codamb")
        lstrSQL.Append(", ")

        lstrSQL.Append("codsus")
        lstrSQL.Append(", ")

        lstrSQL.Append("sinominia")
        lstrSQL.Append(", ")

        lstrSQL.Append("cbhpm")
        lstrSQL.Append(", ")

        lstrSQL.Append("idmaterial")
        lstrSQL.Append(", ")

        lstrSQL.Append("pgpelosus")
        lstrSQL.Append(", ")

        lstrSQL.Append("idmetodologia")
        lstrSQL.Append(", ")

        lstrSQL.Append("prazominentrega")
        lstrSQL.Append(", ")

        lstrSQL.Append("tipoprazoentrega")
        lstrSQL.Append(", ")

        lstrSQL.Append("idsecao")
        lstrSQL.Append(", ")

        lstrSQL.Append("sexoaqueseaplica")
        lstrSQL.Append(", ")

        lstrSQL.Append("permiteagrupar")
        lstrSQL.Append(", ")

        lstrSQL.Append("idaparelho")
        lstrSQL.Append(", ")

        lstrSQL.Append("rotina")
        lstrSQL.Append(", ")

        lstrSQL.Append("qtdparciais")
        lstrSQL.Append(", ")

        lstrSQL.Append("permiteliberacaoeletronica")
        lstrSQL.Append(", ")

        lstrSQL.Append("ativo")
        lstrSQL.Append(", ")

        lstrSQL.Append("cultura")
        lstrSQL.Append(", ")

        lstrSQL.Append("vet")
        lstrSQL.Append(", ")

        lstrSQL.Append("descprocedimento")
        lstrSQL.Append(", ")

        lstrSQL.Append("porte")
        lstrSQL.Append(", ")

        lstrSQL.Append("abreviacao")
        lstrSQL.Append(", ")

        lstrSQL.Append("tabela")
        lstrSQL.Append(", ")

        lstrSQL.Append("custooperacional")
        lstrSQL.Append(") ")

        lstrSQL.Append(" VALUES (")
        ' The apostrophe is removed rather than doubled, so the stored text changes: D'AGUA is
        ' saved as DAGUA. Editar does the same, so the text stays consistent on later saves.
        lstrSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.codamb, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.codsus, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.sinominia, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.cbhpm, "'", "") & "'")
        lstrSQL.Append(", ")

        ' Integer properties are appended without quotes as their decimal text. A property never
        ' assigned is written as 0.
        lstrSQL.Append("" & Me.idmaterial & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.pgpelosus & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.idmetodologia & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.prazominentrega & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.tipoprazoentrega & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.idsecao & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.sexoaqueseaplica & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.permiteagrupar & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.idaparelho & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.rotina & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.qtdparciais & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.permiteliberacaoeletronica & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.ativo & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.cultura & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.vet & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.descprocedimento, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.porte, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("'" & Replace(Me.abreviacao, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("" & Me.tabela & "")
        lstrSQL.Append(", ")

        ' Decimal.ToString follows the current culture and may use a comma as the separator. The
        ' helper's result is appended without quotes, so it must be a literal that MySQL reads as
        ' a number.
        Dim Cust As String = Me.custooperacional.ToString
        Cust = modJalnenex.FormatoDecimalSql(Cust)
        lstrSQL.Append("" & Cust & "")
        lstrSQL.Append(");")

        Dim clsDados As New clsDados
        ' The INSERT and the SELECT last_insert_id() run as one command text. Because MySQL keeps
        ' last_insert_id per connection, the number read back is the key this INSERT generated.
        ' The result overwrites idexame, so any value set before the call is discarded.
        Me.idexame = clsDados.RetornarIdNumerico(lstrSQL.ToString & " select last_insert_id();")

        'gravar na tabela de preços com o valor
        Dim Cod As Integer = Me.idexame 'o código novo, lido na conexão do próprio insert
        ' If no positive id came back, no price rows are created and the method returns without
        ' any message.
        If Cod > 0 Then
            Dim clsTabelaDePrecos As New clnTabeladeprecos
            ' Fetches every price table whose idtabeladeprecos differs from 0. The loop then
            ' creates one price row per returned table for the new exam.
            Dim dts As DataSet = clsTabelaDePrecos.Pesquisar("idtabeladeprecos", "<>", "0", "System.String")
            Dim I As Integer
            For I = 0 To dts.Tables(0).Rows.Count - 1
                Dim clsExamePreco As New clnExamepreco
                clsExamePreco.idtabeladeprecos = dts.Tables(0).Rows(I).Item("idtabeladeprecos")
                clsExamePreco.idexame = Cod
                ' Each new price row starts on today's date, with qtdch and valorreal both at 0.
                clsExamePreco.iniciovigencia = Date.Today
                clsExamePreco.qtdch = 0
                clsExamePreco.valorreal = 0.0

                ' On a failure, a message is shown and the loop stops. Price rows already written
                ' stay, the remaining tables get no row, and the exam row is not removed. The
                ' exception is not rethrown, so the caller sees Gravar complete normally.
                Try
                    clsExamePreco.Gravar(False)
                Catch ex As Exception
                    MsgBox("Houve um erro na gravação do exame na tabela de preço", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Rotina interna de inclusão do exame na tabela de preços")
                    Exit For
                End Try
            Next
        End If
    End Sub

    ' 4     Editar um exame ja cadastrado
    Public Sub Editar()
        ' Rewrites every column of the row identified by idexame from the current properties. Any
        ' property not loaded first, for example by Buscar, overwrites the stored value with 0 or
        ' ''.
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append("Update jalnenex.tbexames ")
        lstrSQL.Append("set ")

        lstrSQL.Append("descricao=")
        lstrSQL.Append("'" & Replace(Me.descricao, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("codamb=")
        lstrSQL.Append("'" & Replace(Me.codamb, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("codsus=")
        lstrSQL.Append("'" & Replace(Me.codsus, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("sinominia=")
        lstrSQL.Append("'" & Replace(Me.sinominia, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("cbhpm=")
        lstrSQL.Append("'" & Replace(Me.cbhpm, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("idmaterial=")
        lstrSQL.Append("" & Me.idmaterial & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("pgpelosus=")
        lstrSQL.Append("" & Me.pgpelosus & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("idmetodologia=")
        lstrSQL.Append("" & Me.idmetodologia & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("prazominentrega=")
        lstrSQL.Append("" & Me.prazominentrega & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("tipoprazoentrega=")
        lstrSQL.Append("" & Me.tipoprazoentrega & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("idsecao=")
        lstrSQL.Append("" & Me.idsecao & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("sexoaqueseaplica=")
        lstrSQL.Append("" & Me.sexoaqueseaplica & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("permiteagrupar=")
        lstrSQL.Append("" & Me.permiteagrupar & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("idaparelho=")
        lstrSQL.Append("" & Me.idaparelho & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("rotina=")
        lstrSQL.Append("" & Me.rotina & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("qtdparciais=")
        lstrSQL.Append("" & Me.qtdparciais & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("permiteliberacaoeletronica=")
        lstrSQL.Append("" & Me.permiteliberacaoeletronica & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("ativo=")
        lstrSQL.Append("" & Me.ativo & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("cultura=")
        lstrSQL.Append("" & Me.cultura & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("vet=")
        lstrSQL.Append("" & Me.vet & "")
        lstrSQL.Append(", ")

        lstrSQL.Append("descprocedimento=")
        lstrSQL.Append("'" & Replace(Me.descprocedimento, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("porte=")
        lstrSQL.Append("'" & Replace(Me.porte, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("abreviacao=")
        lstrSQL.Append("'" & Replace(Me.abreviacao, "'", "") & "'")
        lstrSQL.Append(", ")

        lstrSQL.Append("tabela=")
        lstrSQL.Append("" & Me.tabela & "")
        lstrSQL.Append(", ")

        ' Uses the same culture-dependent conversion as Gravar, because the value is written
        ' without quotes.
        Dim Cust As String = Me.custooperacional.ToString
        Cust = modJalnenex.FormatoDecimalSql(Cust)
        lstrSQL.Append("custooperacional=")
        lstrSQL.Append("" & Cust & "")
        ' idexame is the only condition. If it matches no row, MySQL updates nothing.
        lstrSQL.Append(" where idexame=")
        lstrSQL.Append(Me.idexame & ";")

        Dim clsDados As New clsDados
        clsDados.ExecutarComando(lstrSQL.ToString)
    End Sub

    ' 5     Excluir um exame
    Public Sub Excluir()
        ' Deletes the exam's price rows and then the exam itself, as two separate commands on the
        ' same clsDados instance.
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append("Delete From jalnenex.tbexames ")
        lstrSQL.Append(" where idexame=")
        lstrSQL.Append(Me.idexame & ";")
        Dim clsDados As New clsDados
        ' Runs before the tbexames delete. The two commands are independent, so if the second one
        ' fails, the price rows are already gone while the exam row remains.
        clsDados.ExecutarComando("delete from jalnenex.tbexamepreco where idexame = " & Me.idexame & ";")
        clsDados.ExecutarComando(lstrSQL.ToString)
    End Sub

    ' 6     Pesquisar Exames
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Joins Campo, Parametro and Valor with spaces into the WHERE clause exactly as given, so
        ' Valor must carry its own quotes for text. For example, Pesquisar("descricao", "like",
        ' "'%GLI%'", ...) yields "where descricao like '%GLI%' order by descricao".
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append("Select * From jalnenex.tbexames ")
        lstrSQL.Append("where " & Campo & " ")
        lstrSQL.Append("" & Parametro & " ")
        lstrSQL.Append("" & Valor)
        ' Results always come back sorted by descricao, whatever field was searched.
        lstrSQL.Append(" order by descricao ")
        Dim st As String = lstrSQL.ToString()


        Dim DataSet As DataSet
        Dim clsDados As New clsDados
        DataSet = clsDados.RetornarDataSet(lstrSQL.ToString)
        Return DataSet

    End Function

    ' 6     Pesquisar Exames para a impressão da tabela de preços
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Uses the same WHERE construction as Pesquisar but returns chosen columns plus text
        ' versions of the coded flags for printing. The table is aliased as tbexames, so Campo may
        ' be written qualified, for example tbexames.idsecao.
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append("  SELECT ")
        lstrSQL.Append("    tbexames.idexame, ")
        lstrSQL.Append("    tbexames.descricao, ")
        lstrSQL.Append("    tbexames.codamb, ")
        lstrSQL.Append("    tbexames.codsus, ")
        lstrSQL.Append("    tbexames.sinominia, ")
        lstrSQL.Append("    tbexames.cbhpm, ")

        ' Only 0 and -1 are recognised, so a stored 1 prints as NI.
        lstrSQL.Append("    case")
        lstrSQL.Append("      when tbexames.pgpelosus = 0 then ")
        lstrSQL.Append("           'NÃO'")
        lstrSQL.Append("      when tbexames.pgpelosus = -1 then ")
        lstrSQL.Append(" 	        'SIM' ")
        lstrSQL.Append("      else")
        lstrSQL.Append("           'NI'")
        lstrSQL.Append("    end")
        lstrSQL.Append("    as pgpelosusstr,")

        ' The fallback here is AMBOS rather than NI, so any value other than 0 or -1 prints as
        ' applying to both.
        lstrSQL.Append("    case")
        lstrSQL.Append("      when tbexames.sexoaqueseaplica = 0 then ")
        lstrSQL.Append("           'MASC.'")
        lstrSQL.Append("      when tbexames.sexoaqueseaplica = -1 then ")
        lstrSQL.Append(" 	        'FEM.' ")
        lstrSQL.Append("      else")
        lstrSQL.Append("           'AMBOS'")
        lstrSQL.Append("    end")
        lstrSQL.Append("    as sexoaqueseaplicastr,")

        lstrSQL.Append("    tbexames.prazominentrega, ")
        lstrSQL.Append("    tbexames.idsecao, ")
        lstrSQL.Append("    tbexames.sexoaqueseaplica, ")
        lstrSQL.Append("    tbexames.tipoprazoentrega, ")

        ' Each value picks one label; a row with rotina = 3, for example, prints TERÇA in the
        ' rotinastr column.
        lstrSQL.Append("    case")
        lstrSQL.Append("      when tbexames.rotina = 0 then ")
        lstrSQL.Append("           'DIÁRIA'")
        lstrSQL.Append("      when tbexames.rotina = 1 then ")
        lstrSQL.Append(" 	        'DOMINGO' ")
        lstrSQL.Append("      when tbexames.rotina = 2 then ")
        lstrSQL.Append(" 	        'SEGUNDA' ")
        lstrSQL.Append("      when tbexames.rotina = 3 then ")
        lstrSQL.Append(" 	        'TERÇA' ")
        lstrSQL.Append("      when tbexames.rotina = 4 then ")
        lstrSQL.Append(" 	        'QUARTA' ")
        lstrSQL.Append("      when tbexames.rotina = 5 then ")
        lstrSQL.Append(" 	        'QUINTA' ")
        lstrSQL.Append("      when tbexames.rotina = 6 then ")
        lstrSQL.Append(" 	        'SEXTA' ")
        lstrSQL.Append("      when tbexames.rotina = 7 then ")
        lstrSQL.Append(" 	        'SÁBADO' ")
        lstrSQL.Append("      else")
        lstrSQL.Append("           'NI'")
        lstrSQL.Append("    end")
        lstrSQL.Append("    as rotinastr ")

        lstrSQL.Append(" From jalnenex.tbexames tbexames ")
        lstrSQL.Append(" where " & Campo & " ")
        lstrSQL.Append("" & Parametro & " ")
        lstrSQL.Append("" & Valor)
        ' Sorted by description so the printed list comes out in alphabetical order.
        lstrSQL.Append(" Order by  tbexames.descricao; ")

        Dim st As String = lstrSQL.ToString()

        Dim DataSet As DataSet
        Dim clsDados As New clsDados
        DataSet = clsDados.RetornarDataSet(lstrSQL.ToString)
        Return DataSet

    End Function

    ''' <summary>
    ''' Lists the distinct materials linked to exams through tbexameslaudos, with the exam
    ''' description next to each material. Campo should name its table, such as tbexames.idexame,
    ''' because descricao, idmaterial and idexame each appear in more than one joined table.
    ''' </summary>
    Public Function PesquisarMateriais(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append(" SELECT DISTINCT tbmateriais.descricao, tbmateriais.idmaterial, tbexames.descricao")
        lstrSQL.Append(" FROM   jalnenex.tbexameslaudos tbexameslaudos")
        lstrSQL.Append(" INNER JOIN jalnenex.tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial")
        lstrSQL.Append(" INNER JOIN jalnenex.tbexames tbexames ON tbexameslaudos.idexame=tbexames.idexame")
        lstrSQL.Append(" WHERE " & Campo & " ")
        lstrSQL.Append("" & Parametro & " ")
        lstrSQL.Append("" & Valor)

        ' vPermitirVariosLeiautes is read from outside this class. When it is False, only
        ' tbexameslaudos rows with a non-zero ativo count, and this condition is ANDed after the
        ' caller's Valor.
        If vPermitirVariosLeiautes = False Then
            lstrSQL.Append(" and tbexameslaudos.ativo ")
        End If

        ' Rows are ordered by tbexameslaudos.ativo rather than by any description.
        lstrSQL.Append(" GROUP BY tbmateriais.descricao, tbmateriais.idmaterial, tbexames.descricao order by tbexameslaudos.ativo")
        Dim st As String = lstrSQL.ToString()

        Dim DataSet As DataSet
        Dim clsDados As New clsDados
        DataSet = clsDados.RetornarDataSet(lstrSQL.ToString)
        Return DataSet

    End Function

    ' 6-a     Pesquisar Exames somente o grid
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer, Optional ByVal pSomenteVet As Boolean = False) As DataSet
        ' Returns a reduced set of columns for a grid, capped at pLinhas rows. The WHERE clause is
        ' built the same way as in Pesquisar.
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        ' ativo and cultura come back as text: 0 becomes NAO, and any other value, including -1,
        ' becomes SIM. This differs from the 0/-1/else mapping in PesquisarImpressaoTabela.
        lstrSQL.Append("Select idexame, descricao, abreviacao, codamb, codsus, cbhpm, sinominia, descprocedimento, if(ativo=0,'NAO','SIM') as ativo, if(cultura=0,'NAO','SIM') as cultura From jalnenex.tbexames ")
        lstrSQL.Append("where " & Campo & " ")
        lstrSQL.Append("" & Parametro & " ")
        lstrSQL.Append("" & Valor)
        ' The vet filter is ANDed after the caller's Valor.
        If pSomenteVet Then
            lstrSQL.Append(" and vet <> 0 ")
        End If
        ' No ORDER BY comes before the LIMIT, so when more than pLinhas rows match, the rows kept
        ' are whichever the server returns first.
        lstrSQL.Append(" limit " & pLinhas & " ")
        Dim st As String = lstrSQL.ToString()
        Dim DataSet As DataSet
        Dim clsDados As New clsDados
        DataSet = clsDados.RetornarDataSet(lstrSQL.ToString)
        Return DataSet
    End Function

    ' 7     Pesquisar Preços para os Exames
    Public Function PesquisarTabelaDePrecos(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Joins the convênio price links, plans, convênios, exam prices, price tables and exams,
        ' giving one row per plan and exam price. Campo must use one of the aliases conveniopreco,
        ' plano, convenio, examepreco, preco or exame, for example exame.idexame with "=" and
        ' "12".
        Dim lstrSQL As System.Text.StringBuilder
        lstrSQL = New System.Text.StringBuilder
        lstrSQL.Append(" Select convenio.nome        as nomeconvenio,")
        lstrSQL.Append("        preco.descricao      as descpreco,")
        lstrSQL.Append("        plano.descricao      as descplano,")
        lstrSQL.Append("        exame.descricao      as exame,")
        lstrSQL.Append("        exame.codamb,")
        lstrSQL.Append("        examepreco.qtdch     as ch,   ")
        lstrSQL.Append("        examepreco.valorreal as valor,")
        lstrSQL.Append("        examepreco.iniciovigencia,")
        lstrSQL.Append("        examepreco.finalvigencia,")
        lstrSQL.Append("        plano.percentualpagoconvenio as cobertura,")
        ' percentualpagoconvenio is a percentage, hence the division by 100. With valorreal 80 and
        ' 25 percent, totalconvenio is 80 × 0.25 = 20 and totalcliente is 80 − 20 = 60.
        lstrSQL.Append("        examepreco.valorreal - (examepreco.valorreal * (plano.percentualpagoconvenio/100)) as totalcliente,")
        lstrSQL.Append("        (examepreco.valorreal * (plano.percentualpagoconvenio/100)) as totalconvenio")

        lstrSQL.Append(" From   jalnenex.tbconveioexamepreco conveniopreco")
        lstrSQL.Append("        Inner Join jalnenex.tbconvenioplanos plano  on conveniopreco.idconvenio = plano.idconvenio")
        lstrSQL.Append("        Inner Join jalnenex.tbconvenios convenio    on plano.idconvenio = convenio.idconvenio")
        lstrSQL.Append("        Inner Join jalnenex.tbexamepreco examepreco on (conveniopreco.idexamepreco = examepreco.idexamepreco)")
        lstrSQL.Append("        Inner Join jalnenex.tbtabeladeprecos preco  on (examepreco.idtabeladeprecos = preco.idtabeladeprecos)")
        lstrSQL.Append("        Inner Join jalnenex.tbexames exame          on examepreco.idexame = exame.idexame")
        lstrSQL.Append(" Where " & Campo & " ")
        lstrSQL.Append("" & Parametro & " ")
        lstrSQL.Append("" & Valor)
        ' Rows whose conveniopreco.naocobre is true are dropped. The condition is ANDed after the
        ' caller's Valor.
        lstrSQL.Append(" and not conveniopreco.naocobre ")
        ' Sorts by the output aliases descpreco, nomeconvenio, descplano and exame.
        lstrSQL.Append(" Order by descpreco, nomeconvenio, descplano, exame;")

        Dim st As String = lstrSQL.ToString()
        Dim DataSet As DataSet
        Dim clsDados As New clsDados
        DataSet = clsDados.RetornarDataSet(st)
        Return DataSet

    End Function


#End Region

End Class
