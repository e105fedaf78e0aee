''' <summary>
''' Holds one row of the tbexames table in private fields exposed through matching properties, and
''' moves that row to and from the database through clsDados. Buscar loads the first matching row
''' into the fields; Editar and Excluir then act on the row whose idexame the object holds, so that
''' key must be set, by Buscar or directly, before either is called. Gravar inserts the current
''' field values as a new row under whatever idexame is set, and BuscarCod reports the highest id
''' already stored. Pesquisar, PesquisarMateriais and PesquisarGrid return DataSets built from
''' caller-supplied field, operator and value text and leave the object's fields untouched. Every
''' statement except the one in BuscarCod prefixes its tables with the schema name held in
''' vNomeEsquemaWeb.
''' </summary>
Public Class clnExamesWeb
    ''' <summary>
    ''' Row key: Buscar fills it from the idexame column, Gravar writes it as the inserted id, and
    ''' Editar and Excluir put it in their where clauses.
    ''' </summary>
    Private midexame As Integer
    Private mdescricao As String
    Private mcodamb As String
    Private mcodsus As String
    Private msinominia As String
    Private mcbhpm As String
    Private midmaterial As Integer
    Private mpgpelosus As Integer
    Private midmetodologia As Integer
    Private mprazominentrega As Integer
    Private mqtdparciais As Integer
    Private mtipoprazoentrega As Integer
    Private midsecao As Integer
    Private msexoaqueseaplica As Integer
    Private mpermiteagrupar As Integer
    Private midaparelho As Integer
    Private mrotina As Integer
    Private mpermiteliberacaoeletronica As Integer
    Private mativo As Integer
    Private mcultura As Integer
    Private mdescprocedimento As String
    Private mporte As String
    Private mabreviacao As String
    Private mtabela As Integer
    ''' <summary>
    ''' Gravar and Editar pass this through FormatoDecimalSql before writing it, instead of
    ''' concatenating it directly as they do with the integer fields.
    ''' </summary>
    Private mcustooperacional As Decimal
    ''' <summary>
    ''' Row count from the last Buscar call; it stays 0 until Buscar runs, and when Buscar finds
    ''' nothing the other fields keep their previous values.
    ''' </summary>
    Private mNumRegistros As Double
    ''' <summary>
    ''' From here through midtabeladeprecos the fields are reached only through their properties:
    ''' Buscar, Gravar and Editar neither read nor write them, so values set here are not stored in
    ''' tbexames by this class.
    ''' </summary>
    Private mch As Decimal
    Private mvalor As Decimal
    Private mcobertura As Decimal
    Private mtotalcliente As Decimal
    Private mtotalconvenio As Decimal
    Private mnomeconvenio As String
    Private mdescpreco As String
    Private mdescplano As String
    Private mexame As String
    Private midconvenio As Integer
    Private midexamepreco As Integer
    Private midtabeladeprecos As Integer

    Public Property idexame() As Integer
        Get
            idexame = midexame
        End Get
        Set(ByVal value As Integer)
            midexame = value
        End Set
    End Property

    Public Property descricao() As String
        Get
            descricao = mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property codamb() As String
        Get
            codamb = mcodamb
        End Get
        Set(ByVal value As String)
            mcodamb = value
        End Set
    End Property

    Public Property codsus() As String
        Get
            codsus = mcodsus
        End Get
        Set(ByVal value As String)
            mcodsus = value
        End Set
    End Property

    Public Property sinominia() As String
        Get
            sinominia = msinominia
        End Get
        Set(ByVal value As String)
            msinominia = value
        End Set
    End Property

    Public Property cbhpm() As String
        Get
            cbhpm = mcbhpm
        End Get
        Set(ByVal value As String)
            mcbhpm = value
        End Set
    End Property

    Public Property idmaterial() As Integer
        Get
            idmaterial = midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property

    Public Property pgpelosus() As Integer
        Get
            pgpelosus = mpgpelosus
        End Get
        Set(ByVal value As Integer)
            mpgpelosus = value
        End Set
    End Property

    Public Property idmetodologia() As Integer
        Get
            idmetodologia = midmetodologia
        End Get
        Set(ByVal value As Integer)
            midmetodologia = value
        End Set
    End Property

    Public Property prazominentrega() As Integer
        Get
            prazominentrega = mprazominentrega
        End Get
        Set(ByVal value As Integer)
            mprazominentrega = value
        End Set
    End Property

    Public Property tipoprazoentrega() As Integer
        Get
            tipoprazoentrega = mtipoprazoentrega
        End Get
        Set(ByVal value As Integer)
            mtipoprazoentrega = value
        End Set
    End Property

    Public Property idsecao() As Integer
        Get
            idsecao = midsecao
        End Get
        Set(ByVal value As Integer)
            midsecao = value
        End Set
    End Property

    Public Property sexoaqueseaplica() As Integer
        Get
            sexoaqueseaplica = msexoaqueseaplica
        End Get
        Set(ByVal value As Integer)
            msexoaqueseaplica = value
        End Set
    End Property

    Public Property permiteagrupar() As Integer
        Get
            permiteagrupar = mpermiteagrupar
        End Get
        Set(ByVal value As Integer)
            mpermiteagrupar = value
        End Set
    End Property

    Public Property idaparelho() As Integer
        Get
            idaparelho = midaparelho
        End Get
        Set(ByVal value As Integer)
            midaparelho = value
        End Set
    End Property

    Public Property rotina() As Integer
        Get
            rotina = mrotina
        End Get
        Set(ByVal value As Integer)
            mrotina = value
        End Set
    End Property

    Public Property permiteliberacaoeletronica() As Integer
        Get
            permiteliberacaoeletronica = mpermiteliberacaoeletronica
        End Get
        Set(ByVal value As Integer)
            mpermiteliberacaoeletronica = value
        End Set
    End Property

    Public Property ativo() As Integer
        Get
            ativo = mativo
        End Get
        Set(ByVal value As Integer)
            mativo = value
        End Set
    End Property

    Public Property cultura() As Integer
        Get
            cultura = mcultura
        End Get
        Set(ByVal value As Integer)
            mcultura = value
        End Set
    End Property

    Public Property qtdparciais() As Integer
        Get
            qtdparciais = mqtdparciais
        End Get
        Set(ByVal value As Integer)
            mqtdparciais = value
        End Set
    End Property

    Public Property descprocedimento() As String
        Get
            descprocedimento = mdescprocedimento
        End Get
        Set(ByVal value As String)
            mdescprocedimento = value
        End Set
    End Property

    Public Property porte() As String
        Get
            porte = mporte
        End Get
        Set(ByVal value As String)
            mporte = value
        End Set
    End Property

    Public Property abreviacao() As String
        Get
            abreviacao = mabreviacao
        End Get
        Set(ByVal value As String)
            mabreviacao = value
        End Set
    End Property

    Public Property tabela() As Integer
        Get
            tabela = mtabela
        End Get
        Set(ByVal value As Integer)
            mtabela = value
        End Set
    End Property

    Public Property custooperacional() As Decimal
        Get
            custooperacional = mcustooperacional
        End Get
        Set(ByVal value As Decimal)
            mcustooperacional = value
        End Set
    End Property

    ''' <summary>
    ''' Read after Buscar to tell whether a row was found; a value above 0 means the non-null
    ''' columns of the first match have been copied into the other properties.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            NumRegistros = mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    Public Property ch() As Decimal
        Get
            ch = mch
        End Get
        Set(ByVal value As Decimal)
            mch = value
        End Set
    End Property

    Public Property valor() As Decimal
        Get
            valor = mvalor
        End Get
        Set(ByVal value As Decimal)
            mvalor = value
        End Set
    End Property

    Public Property cobertura() As Decimal
        Get
            cobertura = mcobertura
        End Get
        Set(ByVal value As Decimal)
            mcobertura = value
        End Set
    End Property

    Public Property totalcliente() As Decimal
        Get
            totalcliente = mtotalcliente
        End Get
        Set(ByVal value As Decimal)
            mtotalcliente = value
        End Set
    End Property

    Public Property totalconvenio() As Decimal
        Get
            totalconvenio = mtotalconvenio
        End Get
        Set(ByVal value As Decimal)
            mtotalconvenio = value
        End Set
    End Property

    Public Property nomeconvenio() As String
        Get
            nomeconvenio = mnomeconvenio
        End Get
        Set(ByVal value As String)
            mnomeconvenio = value
        End Set
    End Property

    Public Property descpreco() As String
        Get
            descpreco = mdescpreco
        End Get
        Set(ByVal value As String)
            mdescpreco = value
        End Set
    End Property

    Public Property descplano() As String
        Get
            descplano = mdescplano
        End Get
        Set(ByVal value As String)
            mdescplano = value
        End Set
    End Property

    Public Property exame() As String
        Get
            exame = mexame
        End Get
        Set(ByVal value As String)
            mexame = value
        End Set
    End Property

    Public Property idconvenio() As Integer
        Get
            idconvenio = midconvenio
        End Get
        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property

    Public Property idexamepreco() As Integer
        Get
            idexamepreco = midexamepreco
        End Get
        Set(ByVal value As Integer)
            midexamepreco = value
        End Set
    End Property

    Public Property idtabeladeprecos() As Integer
        Get
            idtabeladeprecos = midtabeladeprecos
        End Get
        Set(ByVal value As Integer)
            midtabeladeprecos = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest idexame currently stored, not the next free one. With ids 3, 8 and 57 in
    ''' the table, it gives 57.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSql As String
        ' The table is not prefixed with vNomeEsquemaWeb, unlike every other statement here, so
        ' this lookup resolves against the connection's default schema.
        vSql = "select idexame from tbexames order by idexame desc limit 1"

        BuscarCod = New clsDados().RetornarIdNumerico(vSql)

        ' A 0 from RetornarIdNumerico is replaced by 1, so this function never returns 0.
        If BuscarCod = 0 Then
            BuscarCod = 1
        End If
    End Function
    ''' <summary>
    ''' Loads the first tbexames row where Campo equals ValorAProcurar. Campo is placed into the SQL
    ''' exactly as given. ValorAProcurar must not be Nothing, because GetType is called on it and
    ''' would throw a NullReferenceException.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vSql As String
        Dim vVarTipo As System.Type

        vVarTipo = ValorAProcurar.GetType()
        ' The value is quoted only when it is a String or Char and the field name does not begin
        ' with "id" in any letter case. For example, Campo "descricao" with "HEMO" gives
        ' descricao='HEMO', while Campo "idsecao" with the string "3" gives idsecao=3 unquoted.
        If (vVarTipo.ToString = "System.String" Or vVarTipo.ToString = "System.Char") And Mid(Campo.ToUpper, 1, 2) <> "ID" Then
            ' Backslashes are doubled first and then single quotes are doubled, so D'Agua becomes
            ' 'D''Agua' and A\B becomes 'A\\B'.
            vSql = "Select * From " & vNomeEsquemaWeb & ".tbexames Where " & Campo & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Else
            ' Numbers and any other non-string type are appended through their default string
            ' conversion with no quotes. For example, idexame with 12 gives idexame=12.
            vSql = "Select * From " & vNomeEsquemaWeb & ".tbexames Where " & Campo & "=" & ValorAProcurar & ""

        End If
        Dim ds As Data.DataSet
        ds = New clsDados().RetornarDataSet(vSql)
        ' NumRegistros receives the full match count, but only row 0 is copied into the fields.
        ' With three matches, NumRegistros is 3 and the properties describe only the first row
        ' returned.
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is copied only when it is non-null, so a null column, or a search that
            ' finds no rows, leaves whatever an earlier Buscar or caller put there. Each Object
            ' value is converted implicitly to the property's type, and a value that cannot
            ' convert throws InvalidCastException.
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexame")) Then Me.idexame = ds.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(ds.Tables(0).Rows(0)("descricao")) Then Me.descricao = ds.Tables(0).Rows(0)("descricao")
            If Not IsDBNull(ds.Tables(0).Rows(0)("codamb")) Then Me.codamb = ds.Tables(0).Rows(0)("codamb")
            If Not IsDBNull(ds.Tables(0).Rows(0)("codsus")) Then Me.codsus = ds.Tables(0).Rows(0)("codsus")
            If Not IsDBNull(ds.Tables(0).Rows(0)("sinominia")) Then Me.sinominia = ds.Tables(0).Rows(0)("sinominia")
            If Not IsDBNull(ds.Tables(0).Rows(0)("cbhpm")) Then Me.cbhpm = ds.Tables(0).Rows(0)("cbhpm")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idmaterial")) Then Me.idmaterial = ds.Tables(0).Rows(0)("idmaterial")
            If Not IsDBNull(ds.Tables(0).Rows(0)("pgpelosus")) Then Me.pgpelosus = ds.Tables(0).Rows(0)("pgpelosus")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idmetodologia")) Then Me.idmetodologia = ds.Tables(0).Rows(0)("idmetodologia")
            If Not IsDBNull(ds.Tables(0).Rows(0)("prazominentrega")) Then Me.prazominentrega = ds.Tables(0).Rows(0)("prazominentrega")
            If Not IsDBNull(ds.Tables(0).Rows(0)("tipoprazoentrega")) Then Me.tipoprazoentrega = ds.Tables(0).Rows(0)("tipoprazoentrega")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idsecao")) Then Me.idsecao = ds.Tables(0).Rows(0)("idsecao")
            If Not IsDBNull(ds.Tables(0).Rows(0)("sexoaqueseaplica")) Then Me.sexoaqueseaplica = ds.Tables(0).Rows(0)("sexoaqueseaplica")
            If Not IsDBNull(ds.Tables(0).Rows(0)("permiteagrupar")) Then Me.permiteagrupar = ds.Tables(0).Rows(0)("permiteagrupar")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idaparelho")) Then Me.idaparelho = ds.Tables(0).Rows(0)("idaparelho")
            If Not IsDBNull(ds.Tables(0).Rows(0)("rotina")) Then Me.rotina = ds.Tables(0).Rows(0)("rotina")
            If Not IsDBNull(ds.Tables(0).Rows(0)("permiteliberacaoeletronica")) Then Me.permiteliberacaoeletronica = ds.Tables(0).Rows(0)("permiteliberacaoeletronica")
            If Not IsDBNull(ds.Tables(0).Rows(0)("ativo")) Then Me.ativo = ds.Tables(0).Rows(0)("ativo")
            If Not IsDBNull(ds.Tables(0).Rows(0)("descprocedimento")) Then Me.descprocedimento = ds.Tables(0).Rows(0)("descprocedimento")
            If Not IsDBNull(ds.Tables(0).Rows(0)("porte")) Then Me.porte = ds.Tables(0).Rows(0)("porte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("tabela")) Then Me.tabela = ds.Tables(0).Rows(0)("tabela")
            If Not IsDBNull(ds.Tables(0).Rows(0)("custooperacional")) Then Me.custooperacional = ds.Tables(0).Rows(0)("custooperacional")
            If Not IsDBNull(ds.Tables(0).Rows(0)("abreviacao")) Then Me.abreviacao = ds.Tables(0).Rows(0)("abreviacao")
            If Not IsDBNull(ds.Tables(0).Rows(0)("qtdparciais")) Then Me.qtdparciais = ds.Tables(0).Rows(0)("qtdparciais")
            If Not IsDBNull(ds.Tables(0).Rows(0)("cultura")) Then Me.cultura = ds.Tables(0).Rows(0)("cultura")
        End If
    End Sub


    ''' <summary>
    ''' Inserts the current field values as a new tbexames row with idexame given explicitly from
    ''' midexame. The id is used as set, so whether a duplicate is accepted is decided by the
    ''' database.
    ''' </summary>
    Public Sub Gravar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into " & vNomeEsquemaWeb & ".tbexames ")
        SQL.Append(" (")
        ' The column list and the VALUES list must stay in the same order; adding a column means
        ' appending it at the matching position in both.
        SQL.Append("idexame")
        SQL.Append(", ")
        SQL.Append("descricao")
        SQL.Append(", ")
        SQL.Append("codamb")
        SQL.Append(", ")
        SQL.Append("codsus")
        SQL.Append(", ")
        SQL.Append("sinominia")
        SQL.Append(", ")
        SQL.Append("cbhpm")
        SQL.Append(", ")
        SQL.Append("idmaterial")
        SQL.Append(", ")
        SQL.Append("pgpelosus")
        SQL.Append(", ")
        SQL.Append("idmetodologia")
        SQL.Append(", ")
        SQL.Append("prazominentrega")
        SQL.Append(", ")
        SQL.Append("tipoprazoentrega")
        SQL.Append(", ")
        SQL.Append("idsecao")
        SQL.Append(", ")
        SQL.Append("sexoaqueseaplica")
        SQL.Append(", ")
        SQL.Append("permiteagrupar")
        SQL.Append(", ")
        SQL.Append("idaparelho")
        SQL.Append(", ")
        SQL.Append("rotina")
        SQL.Append(", ")
        SQL.Append("permiteliberacaoeletronica")
        SQL.Append(", ")
        SQL.Append("ativo")
        SQL.Append(", ")
        SQL.Append("descprocedimento")
        SQL.Append(", ")
        SQL.Append("porte")
        SQL.Append(", ")
        SQL.Append("abreviacao")
        SQL.Append(", ")
        SQL.Append("tabela")
        SQL.Append(", ")
        SQL.Append("custooperacional")
        SQL.Append(", ")
        SQL.Append("qtdparciais")
        SQL.Append(", ")
        SQL.Append("cultura")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        ' Integer fields are written bare, so a field never assigned is stored as 0 rather than
        ' NULL.
        SQL.Append(midexame & "")
        SQL.Append(", ")
        ' Concatenating "" turns Nothing into an empty string. Single quotes are then removed, not
        ' doubled as Buscar does, and backslashes are doubled. For example, D'Agua\B is stored as
        ' DAgua\B. A later Buscar for D'Agua therefore searches for 'D''Agua' and does not match
        ' the stored text.
        SQL.Append("'" & Replace(Replace(mdescricao & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcodamb & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcodsus & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(msinominia & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcbhpm & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append(midmaterial & "")
        SQL.Append(", ")
        SQL.Append(mpgpelosus & "")
        SQL.Append(", ")
        SQL.Append(midmetodologia & "")
        SQL.Append(", ")
        SQL.Append(mprazominentrega & "")
        SQL.Append(", ")
        SQL.Append(mtipoprazoentrega & "")
        SQL.Append(", ")
        SQL.Append(midsecao & "")
        SQL.Append(", ")
        SQL.Append(msexoaqueseaplica & "")
        SQL.Append(", ")
        SQL.Append(mpermiteagrupar & "")
        SQL.Append(", ")
        SQL.Append(midaparelho & "")
        SQL.Append(", ")
        SQL.Append(mrotina & "")
        SQL.Append(", ")
        SQL.Append(mpermiteliberacaoeletronica & "")
        SQL.Append(", ")
        SQL.Append(mativo & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mdescprocedimento & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mporte & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mabreviacao & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append(mtabela & "")
        SQL.Append(", ")

        ' Decimal.ToString follows the current culture, so 12.5 may come out as 12,5. The string
        ' goes through FormatoDecimalSql and is then written unquoted.
        Dim vCustoOperacional As String
        vCustoOperacional = mcustooperacional.ToString()
        vCustoOperacional = FormatoDecimalSql(vCustoOperacional)
        SQL.Append(vCustoOperacional & "")
        SQL.Append(", ")
        SQL.Append(mqtdparciais & "")
        SQL.Append(", ")
        SQL.Append(mcultura & "")
        ' The whole statement is sent in one ExecutarComando call on a new clsDados instance.
        SQL.Append(");")

        Dim clsDados As New clsDados
        clsDados.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Overwrites every stored column except idexame on the row whose key equals Me.idexame. If no
    ''' row has that key, nothing changes and this method does not detect it.
    ''' </summary>
    Public Sub Editar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Update " & vNomeEsquemaWeb & ".tbexames ")
        SQL.Append("set ")
        SQL.Append("descricao=")
        ' The same quote-stripping as in Gravar applies here. Loading a row with Buscar and saving
        ' it with Editar therefore drops any apostrophes the text contained.
        SQL.Append("'" & Replace(Replace(mdescricao & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("codamb=")
        SQL.Append("'" & Replace(Replace(mcodamb & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("codsus=")
        SQL.Append("'" & Replace(Replace(mcodsus & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("sinominia=")
        SQL.Append("'" & Replace(Replace(msinominia & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("cbhpm=")
        SQL.Append("'" & Replace(Replace(mcbhpm & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("idmaterial=")
        SQL.Append(midmaterial & "")
        SQL.Append(", ")
        SQL.Append("pgpelosus=")
        SQL.Append(mpgpelosus & "")
        SQL.Append(", ")
        SQL.Append("idmetodologia=")
        SQL.Append(midmetodologia & "")
        SQL.Append(", ")
        SQL.Append("prazominentrega=")
        SQL.Append(mprazominentrega & "")
        SQL.Append(", ")
        SQL.Append("tipoprazoentrega=")
        SQL.Append(mtipoprazoentrega & "")
        SQL.Append(", ")
        SQL.Append("idsecao=")
        SQL.Append(midsecao & "")
        SQL.Append(", ")
        SQL.Append("sexoaqueseaplica=")
        SQL.Append(msexoaqueseaplica & "")
        SQL.Append(", ")
        SQL.Append("permiteagrupar=")
        SQL.Append(mpermiteagrupar & "")
        SQL.Append(", ")
        SQL.Append("idaparelho=")
        SQL.Append(midaparelho & "")
        SQL.Append(", ")
        SQL.Append("rotina=")
        SQL.Append(mrotina & "")
        SQL.Append(", ")
        SQL.Append("permiteliberacaoeletronica=")
        SQL.Append(mpermiteliberacaoeletronica & "")
        SQL.Append(", ")
        SQL.Append("ativo=")
        SQL.Append(mativo & "")
        SQL.Append(", ")
        SQL.Append("descprocedimento=")
        SQL.Append("'" & Replace(Replace(mdescprocedimento & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("porte=")
        SQL.Append("'" & Replace(Replace(mporte & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("abreviacao=")
        SQL.Append("'" & Replace(Replace(mabreviacao & "", "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("tabela=")
        SQL.Append(mtabela & "")
        SQL.Append(", ")

        ' Takes the same culture-dependent ToString and FormatoDecimalSql path as Gravar, so
        ' inserts and updates write this column in the same format.
        Dim vCustoOperacional As String
        vCustoOperacional = mcustooperacional.ToString()
        vCustoOperacional = FormatoDecimalSql(vCustoOperacional)
        SQL.Append("custooperacional=")
        SQL.Append(vCustoOperacional & "")
        SQL.Append(", ")
        SQL.Append("qtdparciais=")
        SQL.Append(mqtdparciais & "")
        SQL.Append(", ")
        SQL.Append("cultura=")
        SQL.Append(mcultura & "")

        ' The leading space matters because the cultura value before it is appended with no
        ' trailing space.
        SQL.Append(" where idexame=")
        SQL.Append(Me.idexame & ";")
        Dim clsDados As New clsDados
        clsDados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Removes the exam's tbexamepreco rows and then the tbexames row, using two separate commands.
    ''' The tbexames delete text is built first but executed last.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New System.Text.StringBuilder


        SQL.Append("Delete From " & vNomeEsquemaWeb & ".tbexames ")
        SQL.Append(" where idexame=")
        SQL.Append(Me.idexame & ";")

        Dim clsDados As New clsDados

        ' Price rows are deleted before the exam row so that none are left referring to a removed
        ' idexame. The two commands run separately with no transaction here, so if the second
        ' fails the price rows are already gone.
        clsDados.ExecutarComando("delete from " & vNomeEsquemaWeb & ".tbexamepreco where idexame = " & Me.idexame & ";")

        clsDados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns tbexames rows where Campo, Parametro and Valor are joined verbatim, ordered by
    ''' descricao. The caller supplies the operator and any quoting. For example, ("descricao",
    ''' "like", "'%HEMO%'") gives where descricao like '%HEMO%' order by descricao, and ("idexame",
    ''' "=", "5") gives where idexame = 5.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As Data.DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbexames ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" order by descricao ")


        Dim conteudo As String
        conteudo = SQL.ToString

        Dim ds As Data.DataSet
        ds = New clsDados().RetornarDataSet(SQL.ToString)
        Return ds

    End Function

    ''' <summary>
    ''' Returns the distinct combinations of material description, material id and exam description,
    ''' linking tbexameslaudos to tbmateriais by idmaterial and to tbexames by idexame. Because
    ''' descricao exists in both joined tables, Campo needs a table prefix when it names that
    ''' column, for example tbexames.descricao.
    ''' </summary>
    Public Function PesquisarMateriais(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As Data.DataSet
        Dim SQL As New System.Text.StringBuilder

        SQL.Append(" SELECT tbmateriais.descricao, tbmateriais.idmaterial, tbexames.descricao")
        SQL.Append(" FROM   " & vNomeEsquemaWeb & ".tbexameslaudos tbexameslaudos")
        SQL.Append(" INNER JOIN " & vNomeEsquemaWeb & ".tbmateriais tbmateriais ON tbexameslaudos.idmaterial=tbmateriais.idmaterial")
        SQL.Append(" INNER JOIN " & vNomeEsquemaWeb & ".tbexames tbexames ON tbexameslaudos.idexame=tbexames.idexame")
        SQL.Append(" WHERE " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        ' The bare column is treated as true when it is nonzero, so only tbexameslaudos rows whose
        ' ativo is neither 0 nor NULL are kept. The leading space separates it from the end of
        ' Valor.
        SQL.Append(" and tbexameslaudos.ativo ")
        ' Grouping collapses repeats, so a material linked to the same exam through several
        ' tbexameslaudos rows appears once.
        SQL.Append(" GROUP BY tbmateriais.descricao, tbmateriais.idmaterial, tbexames.descricao")

        Dim conteudo As String
        conteudo = SQL.ToString

        Dim ds As Data.DataSet
        ds = New clsDados().RetornarDataSet(SQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the grid columns, with ativo shown as text. IF gives 'NAO' only when ativo equals 0.
    ''' Any other value gives 'SIM', and so does NULL, because NULL=0 is not true.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As Data.DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select idexame, descricao, codamb, codsus, cbhpm, sinominia, descprocedimento, if(ativo=0,'NAO','SIM') as ativo From " & vNomeEsquemaWeb & ".tbexames ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        ' Caps the result at pLinhas rows; pLinhas 0 returns an empty table. There is no order by,
        ' so when more rows match than the cap allows, the database chooses which ones come back.
        SQL.Append(" limit " & pLinhas & " ")

        Dim conteudo As String
        conteudo = SQL.ToString

        Dim ds As Data.DataSet
        ds = New clsDados().RetornarDataSet(SQL.ToString)
        Return ds
    End Function

End Class
