Imports MySql.Data.MySqlClient
Imports Npgsql


''' <summary>
''' Holds one row of jalnenex.tbconvenios in private fields exposed as read/write properties, and
''' builds the SQL that reads, inserts, updates and deletes that row through clsDados. Buscar loads
''' the fields from the first matching row. Gravar and Editar write them back as literal text inside
''' the SQL. A typical edit is Buscar, then changing properties, then Editar, which depends on
''' idconvenio having been loaded first.
''' </summary>
Public Class clnConvenios
    ''' <summary>
    ''' Key of the row. Buscar fills it, and Editar, EditarValorDoCH and Excluir use it in their
    ''' WHERE clause. Gravar never writes it.
    ''' </summary>
    Private midconvenio As Integer
    Private mnome As String
    Private mcnpj As String
    Private mim As String
    Private mie As String
    Private mcep As String
    Private mcodmunibge As Integer
    Private mlogradouro As String
    Private mbairro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    Private mnomecontato As String
    Private mtelefonefixo1 As String
    Private mtelefonefixo2 As String
    Private mtelefonefax As String
    Private memail As String
    Private msite As String
    ''' <summary>
    ''' These option flags are kept as Integer rather than Boolean, and Gravar and Editar write them
    ''' as bare numbers.
    ''' </summary>
    Private msepararfaturas As Integer
    Private mfaturarnaoautorizados As Integer
    Private mprazovenctoaposemissaofatura As Integer
    Private mdiaemissaofatura As Integer
    Private mschematiss As Integer
    Private msolicitarautorizacao As Integer
    Private msolicitarnumcartao As Integer
    Private mcodigonoconvenio As String
    ''' <summary>
    ''' Vigência dates. If neither Buscar nor a caller sets them, they keep Date's default value,
    ''' and FormatoDataSql then formats that default.
    ''' </summary>
    Private miniciovigencia As Date
    Private mfinalvigencia As Date
    Private mnumerocontrato As String
    ''' <summary>
    ''' Retention amounts and valordoch are Decimal. Gravar and Editar convert each one with
    ''' ToString, which follows the current culture, and then pass the text through
    ''' FormatoDecimalSql before it goes into the SQL.
    ''' </summary>
    Private mretinss As Decimal
    Private mretcofins As Decimal
    Private mretcsll As Decimal
    Private mretpis As Decimal
    Private mretissqn As Decimal
    Private midtabeladeprecos As Integer
    Private mtipovalor As Integer
    ''' <summary>
    ''' Monthly count set only by checaQtdExamesMes. It has no column in the INSERT or UPDATE
    ''' statements, and Buscar does not read it from the row.
    ''' </summary>
    Private mrealizadosmes As Integer
    Private mqtdexamesmes As Integer
    Private mvalordoch As Decimal
    Private mregistroans As String
    ''' <summary>
    ''' Gravar and Editar write these Booleans unquoted as the text True or False, which MySQL reads
    ''' as its TRUE/FALSE literals.
    ''' </summary>
    Private mobrigarcpf As Boolean
    Private mobrigarendereco As Boolean

    ''' <summary>
    ''' Row count of the last Buscar, stored as a Double. A value of 0 means the fields were left
    ''' untouched by that search.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal Value As Integer)
            midconvenio = Value
        End Set
    End Property

    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(ByVal Value As String)
            mnome = Value
        End Set
    End Property

    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(ByVal Value As String)
            mcnpj = Value
        End Set
    End Property

    Public Property im() As String
        Get
            Return mim
        End Get
        Set(ByVal Value As String)
            mim = Value
        End Set
    End Property

    Public Property ie() As String
        Get
            Return mie
        End Get
        Set(ByVal Value As String)
            mie = Value
        End Set
    End Property

    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(ByVal Value As String)
            mcep = Value
        End Set
    End Property

    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal Value As Integer)
            mcodmunibge = Value
        End Set
    End Property

    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(ByVal Value As String)
            mlogradouro = Value
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal Value As String)
            mbairro = Value
        End Set
    End Property

    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(ByVal Value As String)
            mnumero = Value
        End Set
    End Property

    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(ByVal Value As String)
            mcomplemento = Value
        End Set
    End Property

    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(ByVal Value As String)
            muf = Value
        End Set
    End Property

    Public Property nomecontato() As String
        Get
            Return mnomecontato
        End Get
        Set(ByVal Value As String)
            mnomecontato = Value
        End Set
    End Property

    Public Property telefonefixo1() As String
        Get
            Return mtelefonefixo1
        End Get
        Set(ByVal Value As String)
            mtelefonefixo1 = Value
        End Set
    End Property

    Public Property telefonefixo2() As String
        Get
            Return mtelefonefixo2
        End Get
        Set(ByVal Value As String)
            mtelefonefixo2 = Value
        End Set
    End Property

    Public Property telefonefax() As String
        Get
            Return mtelefonefax
        End Get
        Set(ByVal Value As String)
            mtelefonefax = Value
        End Set
    End Property

    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal Value As String)
            memail = Value
        End Set
    End Property

    Public Property site() As String
        Get
            Return msite
        End Get
        Set(ByVal Value As String)
            msite = Value
        End Set
    End Property

    Public Property separarfaturas() As Integer
        Get
            Return msepararfaturas
        End Get
        Set(ByVal Value As Integer)
            msepararfaturas = Value
        End Set
    End Property

    Public Property faturarnaoautorizados() As Integer
        Get
            Return mfaturarnaoautorizados
        End Get
        Set(ByVal Value As Integer)
            mfaturarnaoautorizados = Value
        End Set
    End Property

    Public Property prazovenctoaposemissaofatura() As Integer
        Get
            Return mprazovenctoaposemissaofatura
        End Get
        Set(ByVal Value As Integer)
            mprazovenctoaposemissaofatura = Value
        End Set
    End Property

    Public Property diaemissaofatura() As Integer
        Get
            Return mdiaemissaofatura
        End Get
        Set(ByVal Value As Integer)
            mdiaemissaofatura = Value
        End Set
    End Property

    Public Property schematiss() As Integer
        Get
            Return mschematiss
        End Get
        Set(ByVal Value As Integer)
            mschematiss = Value
        End Set
    End Property

    Public Property solicitarautorizacao() As Integer
        Get
            Return msolicitarautorizacao
        End Get
        Set(ByVal Value As Integer)
            msolicitarautorizacao = Value
        End Set
    End Property

    Public Property solicitarnumcartao() As Integer
        Get
            Return msolicitarnumcartao
        End Get
        Set(ByVal Value As Integer)
            msolicitarnumcartao = Value
        End Set
    End Property

    Public Property codigonoconvenio() As String
        Get
            Return mcodigonoconvenio
        End Get
        Set(ByVal Value As String)
            mcodigonoconvenio = Value
        End Set
    End Property

    Public Property iniciovigencia() As Date
        Get
            Return miniciovigencia
        End Get
        Set(ByVal Value As Date)
            miniciovigencia = Value
        End Set
    End Property

    Public Property finalvigencia() As Date
        Get
            Return mfinalvigencia
        End Get
        Set(ByVal Value As Date)
            mfinalvigencia = Value
        End Set
    End Property

    Public Property numerocontrato() As String
        Get
            Return mnumerocontrato
        End Get
        Set(ByVal Value As String)
            mnumerocontrato = Value
        End Set
    End Property

    Public Property retinss() As Decimal
        Get
            Return mretinss
        End Get
        Set(ByVal Value As Decimal)
            mretinss = Value
        End Set
    End Property

    Public Property retcofins() As Decimal
        Get
            Return mretcofins
        End Get
        Set(ByVal Value As Decimal)
            mretcofins = Value
        End Set
    End Property

    Public Property retcsll() As Decimal
        Get
            Return mretcsll
        End Get
        Set(ByVal Value As Decimal)
            mretcsll = Value
        End Set
    End Property

    Public Property retpis() As Decimal
        Get
            Return mretpis
        End Get
        Set(ByVal Value As Decimal)
            mretpis = Value
        End Set
    End Property

    Public Property retissqn() As Decimal
        Get
            Return mretissqn
        End Get
        Set(ByVal Value As Decimal)
            mretissqn = Value
        End Set
    End Property

    Public Property idtabeladeprecos() As Integer
        Get
            Return midtabeladeprecos
        End Get
        Set(ByVal Value As Integer)
            midtabeladeprecos = Value
        End Set
    End Property

    Public Property tipovalor() As Integer
        Get
            Return mtipovalor
        End Get
        Set(ByVal Value As Integer)
            mtipovalor = Value
        End Set
    End Property

    ''' <summary>
    ''' Compare with qtdexamesmes, which is the stored limit, to see how many exam lines the
    ''' agreement already has in a month.
    ''' </summary>
    Public Property realizadosmes() As Integer
        Get
            Return mrealizadosmes
        End Get
        Set(ByVal Value As Integer)
            mrealizadosmes = Value
        End Set
    End Property

    Public Property qtdexamesmes() As Integer
        Get
            Return mqtdexamesmes
        End Get
        Set(ByVal Value As Integer)
            mqtdexamesmes = Value
        End Set
    End Property

    Public Property valordoch() As Decimal
        Get
            Return mvalordoch
        End Get
        Set(ByVal Value As Decimal)
            mvalordoch = Value
        End Set
    End Property

    Public Property registroans() As String
        Get
            Return mregistroans
        End Get
        Set(ByVal Value As String)
            mregistroans = Value
        End Set
    End Property

    Public Property obrigarcpf() As Boolean
        Get
            Return mobrigarcpf
        End Get
        Set(ByVal Value As Boolean)
            mobrigarcpf = Value
        End Set
    End Property

    Public Property obrigarendereco() As Boolean
        Get
            Return mobrigarendereco
        End Get
        Set(ByVal Value As Boolean)
            mobrigarendereco = Value
        End Set
    End Property

    ''' <summary>
    ''' Callers check this after Buscar to tell "found" (greater than 0) from "not found" (0). When
    ''' it is more than 1, only the first row was loaded.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever clsDados.RetornarIdNumerico gives for the highest idconvenio. A table with
    ''' no rows, which yields 0, is reported as 1 instead.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Cmd As String = "select idconvenio from tbconvenios order by idconvenio desc limit 1"
        Dim Valor As Integer
        Dim dao As New clsDados
        Valor = dao.RetornarIdNumerico(Cmd)
        ' Example: with ids 3, 7 and 12 in the table the query's single row holds 12, so 12 is
        ' returned. An empty table gives 0, which is replaced by 1.
        If Valor = 0 Then
            Valor = 1
        End If
        Return Valor
    End Function

    ''' <summary>
    ''' Loads the first row whose column Campo equals ValorAProcurar into this object. Campo is
    ''' pasted into the SQL as a column name, so it must be an exact column of tbconvenios.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Cmd As String
        ' Strings and Chars go through the @valor parameter. Any other type is concatenated into
        ' the SQL as its text. For example, Buscar("idconvenio", 5) produces "...Where
        ' idconvenio=5", while Buscar("cnpj", "123") produces "...Where cnpj=@valor" with @valor =
        ' "123".
        If ValorAProcurar.GetType.ToString = "System.String" Or ValorAProcurar.GetType.ToString = "System.Char" Then
            Cmd = "Select * From jalnenex.tbconvenios Where " & Campo & "=@valor"
        Else
            Cmd = "Select * From jalnenex.tbconvenios Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim Ds As DataSet
        Dim Dao As New clsDados
        ' The @valor parameter is passed on both paths. In the numeric form the SQL has no @valor
        ' placeholder, so the parameter has nothing to bind to.
        Ds = Dao.RetornarDataSet(Cmd, New MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Must be set before the fields are filled, because the If below decides from this count
        ' whether to read row 0.
        NumRegistros = Ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            With Ds.Tables(0).Rows(0)
                ' Each column is copied only when it is not NULL. A NULL column leaves the
                ' property with whatever value it already had, so reusing one instance for several
                ' searches can carry values over from an earlier row.
                If Not IsDBNull(.Item("idconvenio")) Then
                    ' The assignments rely on Visual Basic's implicit conversion from the row's
                    ' Object value to each property's type. A column whose value cannot be
                    ' converted raises an exception at that line.
                    idconvenio = .Item("idconvenio")
                End If
                If Not IsDBNull(.Item("nome")) Then
                    nome = .Item("nome")
                End If
                If Not IsDBNull(.Item("cnpj")) Then
                    cnpj = .Item("cnpj")
                End If
                If Not IsDBNull(.Item("im")) Then
                    im = .Item("im")
                End If
                If Not IsDBNull(.Item("ie")) Then
                    ie = .Item("ie")
                End If
                If Not IsDBNull(.Item("cep")) Then
                    cep = .Item("cep")
                End If
                If Not IsDBNull(.Item("codmunibge")) Then
                    codmunibge = .Item("codmunibge")
                End If
                If Not IsDBNull(.Item("logradouro")) Then
                    logradouro = .Item("logradouro")
                End If
                If Not IsDBNull(.Item("bairro")) Then
                    bairro = .Item("bairro")
                End If
                If Not IsDBNull(.Item("numero")) Then
                    numero = .Item("numero")
                End If
                If Not IsDBNull(.Item("complemento")) Then
                    complemento = .Item("complemento")
                End If
                If Not IsDBNull(.Item("uf")) Then
                    uf = .Item("uf")
                End If
                If Not IsDBNull(.Item("nomecontato")) Then
                    nomecontato = .Item("nomecontato")
                End If
                If Not IsDBNull(.Item("telefonefixo1")) Then
                    telefonefixo1 = .Item("telefonefixo1")
                End If
                If Not IsDBNull(.Item("telefonefixo2")) Then
                    telefonefixo2 = .Item("telefonefixo2")
                End If
                If Not IsDBNull(.Item("telefonefax")) Then
                    telefonefax = .Item("telefonefax")
                End If
                If Not IsDBNull(.Item("email")) Then
                    email = .Item("email")
                End If
                If Not IsDBNull(.Item("site")) Then
                    site = .Item("site")
                End If
                If Not IsDBNull(.Item("separarfaturas")) Then
                    separarfaturas = .Item("separarfaturas")
                End If
                If Not IsDBNull(.Item("faturarnaoautorizados")) Then
                    faturarnaoautorizados = .Item("faturarnaoautorizados")
                End If
                If Not IsDBNull(.Item("prazovenctoaposemissaofatura")) Then
                    prazovenctoaposemissaofatura = .Item("prazovenctoaposemissaofatura")
                End If
                If Not IsDBNull(.Item("diaemissaofatura")) Then
                    diaemissaofatura = .Item("diaemissaofatura")
                End If
                If Not IsDBNull(.Item("schematiss")) Then
                    schematiss = .Item("schematiss")
                End If
                If Not IsDBNull(.Item("solicitarautorizacao")) Then
                    solicitarautorizacao = .Item("solicitarautorizacao")
                End If
                If Not IsDBNull(.Item("solicitarnumcartao")) Then
                    solicitarnumcartao = .Item("solicitarnumcartao")
                End If
                If Not IsDBNull(.Item("codigonoconvenio")) Then
                    codigonoconvenio = .Item("codigonoconvenio")
                End If
                If Not IsDBNull(.Item("iniciovigencia")) Then
                    iniciovigencia = .Item("iniciovigencia")
                End If
                If Not IsDBNull(.Item("finalvigencia")) Then
                    finalvigencia = .Item("finalvigencia")
                End If
                If Not IsDBNull(.Item("numerocontrato")) Then
                    numerocontrato = .Item("numerocontrato")
                End If
                If Not IsDBNull(.Item("retinss")) Then
                    retinss = .Item("retinss")
                End If
                If Not IsDBNull(.Item("retcofins")) Then
                    retcofins = .Item("retcofins")
                End If
                If Not IsDBNull(.Item("retcsll")) Then
                    retcsll = .Item("retcsll")
                End If
                If Not IsDBNull(.Item("retpis")) Then
                    retpis = .Item("retpis")
                End If
                If Not IsDBNull(.Item("retissqn")) Then
                    retissqn = .Item("retissqn")
                End If
                If Not IsDBNull(.Item("idtabeladeprecos")) Then
                    idtabeladeprecos = .Item("idtabeladeprecos")
                End If
                If Not IsDBNull(.Item("tipovalor")) Then
                    tipovalor = .Item("tipovalor")
                End If
                ' The row is read for qtdexamesmes but not for realizadosmes, which stays as
                ' checaQtdExamesMes last set it.
                If Not IsDBNull(.Item("qtdexamesmes")) Then
                    qtdexamesmes = .Item("qtdexamesmes")
                End If
                If Not IsDBNull(.Item("valordoch")) Then
                    valordoch = .Item("valordoch")
                End If
                If Not IsDBNull(.Item("registroans")) Then
                    registroans = .Item("registroans")
                End If
                If Not IsDBNull(.Item("obrigarcpf")) Then
                    obrigarcpf = .Item("obrigarcpf")
                End If
                If Not IsDBNull(.Item("obrigarendereco")) Then
                    obrigarendereco = .Item("obrigarendereco")
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Counts the rows produced by joining the orders (tbpedidos) of convênio pIdConvenio dated in
    ''' month pMes of year pAno with their exam rows (tbpedidosexames). The result goes into
    ''' realizadosmes, and the method returns nothing.
    ''' </summary>
    Public Sub checaQtdExamesMes(pMes As Integer, pAno As Integer, pIdConvenio As Integer)
        ' Reset first, so that if the query below throws, the property reads 0 rather than a
        ' figure from an earlier month or convênio.
        realizadosmes = 0
        Dim vCmd As String
        Dim vDs As DataSet
        Dim dao As New clsDados

        ' The count runs over the joined rows, so each exam of each order counts once. Example:
        ' two orders in March 2023 with 3 and 2 exams give qtd = 5, and an order with no exams
        ' adds nothing. All three values are concatenated as integers.
        vCmd = "select count(idconvenio) as qtd from jalnenex.tbpedidos a inner join jalnenex.tbpedidosexames b on (a.idpedido = b.idpedido) where a.idconvenio=" & pIdConvenio & " and month(a.data)=" & pMes & " and year(a.data)=" & pAno & ";"

        vDs = dao.RetornarDataSet(vCmd)

        ' An aggregate count with no GROUP BY always returns exactly one row, so Rows(0) exists
        ' even when the count is 0.
        realizadosmes = vDs.Tables(0).Rows(0)("qtd")
    End Sub

    ''' <summary>
    ''' Inserts the current field values as a new row, leaving idconvenio to the database. The
    ''' column list and the VALUES list are built in the same order and must stay aligned: adding,
    ''' removing or moving a column in one list without the other shifts every value after it into
    ''' the wrong column.
    ''' </summary>
    Public Sub Gravar()
        Dim str As New System.Text.StringBuilder
        ' The column list omits idconvenio and realizadosmes. Neither is written by this INSERT.
        str.Append("insert into jalnenex.tbconvenios ")
        str.Append(" (")
        str.Append("nome")
        str.Append(", ")
        str.Append("cnpj")
        str.Append(", ")
        str.Append("im")
        str.Append(", ")
        str.Append("ie")
        str.Append(", ")
        str.Append("cep")
        str.Append(", ")
        str.Append("codmunibge")
        str.Append(", ")
        str.Append("logradouro")
        str.Append(", ")
        str.Append("bairro")
        str.Append(", ")
        str.Append("numero")
        str.Append(", ")
        str.Append("complemento")
        str.Append(", ")
        str.Append("uf")
        str.Append(", ")
        str.Append("nomecontato")
        str.Append(", ")
        str.Append("telefonefixo1")
        str.Append(", ")
        str.Append("telefonefixo2")
        str.Append(", ")
        str.Append("telefonefax")
        str.Append(", ")
        str.Append("email")
        str.Append(", ")
        str.Append("site")
        str.Append(", ")
        str.Append("separarfaturas")
        str.Append(", ")
        str.Append("faturarnaoautorizados")
        str.Append(", ")
        str.Append("prazovenctoaposemissaofatura")
        str.Append(", ")
        str.Append("diaemissaofatura")
        str.Append(", ")
        str.Append("schematiss")
        str.Append(", ")
        str.Append("solicitarautorizacao")
        str.Append(", ")
        str.Append("solicitarnumcartao")
        str.Append(", ")
        str.Append("codigonoconvenio")
        str.Append(", ")
        str.Append("iniciovigencia")
        str.Append(", ")
        str.Append("finalvigencia")
        str.Append(", ")
        str.Append("numerocontrato")
        str.Append(", ")
        str.Append("retinss")
        str.Append(", ")
        str.Append("retcofins")
        str.Append(", ")
        str.Append("retcsll")
        str.Append(", ")
        str.Append("retpis")
        str.Append(", ")
        str.Append("retissqn")
        str.Append(", ")
        str.Append("idtabeladeprecos")
        str.Append(", ")
        str.Append("tipovalor")
        str.Append(", ")
        str.Append("qtdexamesmes")
        str.Append(", ")
        str.Append("valordoch")
        str.Append(", ")
        str.Append("registroans")
        str.Append(", ")
        str.Append("obrigarcpf")
        str.Append(", ")
        str.Append("obrigarendereco")
        str.Append(") ")
        ' Each text value is wrapped in single quotes after two replacements: backslashes are
        ' doubled and single quotes are removed. Example: O'Neil\A becomes 'ONeil\\A', which MySQL
        ' stores as ONeil\A, with the apostrophe gone.
        str.Append(" VALUES (")
        str.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mim, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mie, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        ' Integer fields are concatenated without quotes, so a value of 0 is written as 0.
        str.Append("" & mcodmunibge & "")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mnomecontato, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mtelefonefixo1, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mtelefonefixo2, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mtelefonefax, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("'" & Replace(Replace(msite, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("" & msepararfaturas & "")
        str.Append(", ")
        str.Append("" & mfaturarnaoautorizados & "")
        str.Append(", ")
        str.Append("" & mprazovenctoaposemissaofatura & "")
        str.Append(", ")
        str.Append("" & mdiaemissaofatura & "")
        str.Append(", ")
        str.Append("" & mschematiss & "")
        str.Append(", ")
        str.Append("" & msolicitarautorizacao & "")
        str.Append(", ")
        str.Append("" & msolicitarnumcartao & "")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mcodigonoconvenio, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        ' FormatoDataSql's result is appended with nothing around it, so whatever it returns has
        ' to form the complete date literal on its own.
        str.Append("" & FormatoDataSql(miniciovigencia) & "")
        str.Append(", ")
        str.Append("" & FormatoDataSql(mfinalvigencia) & "")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mnumerocontrato, "\", "\\"), "'", "") & "'")
        str.Append(", ")

        ' Each Decimal is turned into text with ToString, which uses the current culture's decimal
        ' separator. That text then goes through FormatoDecimalSql before being written unquoted.
        Dim lRetInss As String
        lRetInss = mretinss.ToString
        lRetInss = modJalnenex.FormatoDecimalSql(lRetInss)
        str.Append("" & lRetInss & "")
        str.Append(", ")

        Dim lRetCofins As String
        lRetCofins = mretcofins.ToString
        lRetCofins = modJalnenex.FormatoDecimalSql(lRetCofins)
        str.Append("" & lRetCofins & "")
        str.Append(", ")

        Dim lRetCsll As String
        lRetCsll = mretcsll.ToString
        lRetCsll = modJalnenex.FormatoDecimalSql(lRetCsll)
        str.Append("" & lRetCsll & "")
        str.Append(", ")

        Dim lRetPis As String
        lRetPis = mretpis.ToString
        lRetPis = modJalnenex.FormatoDecimalSql(lRetPis)
        str.Append("" & lRetPis & "")
        str.Append(", ")

        Dim lRetIss As String
        lRetIss = mretissqn.ToString
        lRetIss = modJalnenex.FormatoDecimalSql(lRetIss)
        str.Append("" & lRetIss & "")
        str.Append(", ")
        str.Append("" & midtabeladeprecos & "")
        str.Append(", ")
        str.Append("" & mtipovalor & "")
        str.Append(", ")
        str.Append("" & mqtdexamesmes & "")
        str.Append(", ")

        Dim lValorDoCh As String
        lValorDoCh = mvalordoch.ToString
        lValorDoCh = modJalnenex.FormatoDecimalSql(lValorDoCh)
        str.Append("" & lValorDoCh & "")
        str.Append(", ")
        str.Append("'" & Replace(Replace(mregistroans, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        ' Replace takes a String argument, so the Boolean is converted to "True" or "False".
        ' Neither replacement changes that text, and it is written unquoted.
        str.Append("" & Replace(Replace(mobrigarcpf, "\", "\\"), "'", "") & "")
        str.Append(", ")
        str.Append("" & Replace(Replace(mobrigarendereco, "\", "\\"), "'", "") & "")
        str.Append(");")

        ' The built statement is handed to clsDados.ExecutarComando as one string. The new row's
        ' idconvenio is not read back into midconvenio here.
        Dim Dao As New clsDados
        Dao.ExecutarComando(str.ToString)
    End Sub

    ''' <summary>
    ''' Rewrites every stored column of the row whose idconvenio equals midconvenio, using the same
    ''' quoting and formatting as Gravar. If no row has that id, the UPDATE matches nothing and
    ''' nothing changes. A property left unset is written over whatever the column held, so callers
    ''' normally run Buscar first.
    ''' </summary>
    Public Sub Editar()
        Dim str As New System.Text.StringBuilder
        str.Append("Update jalnenex.tbconvenios ")
        str.Append("set ")
        ' Each assignment is built as column=, then the formatted value, then a separating comma.
        ' The last assignment has no comma before the WHERE clause, so a column added at the end
        ' needs that comma moved.
        str.Append("nome=")
        str.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("cnpj=")
        str.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("im=")
        str.Append("'" & Replace(Replace(mim, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("ie=")
        str.Append("'" & Replace(Replace(mie, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("cep=")
        str.Append("'" & Replace(Replace(mcep, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("codmunibge=")
        str.Append("" & mcodmunibge & "")
        str.Append(", ")
        str.Append("logradouro=")
        str.Append("'" & Replace(Replace(mlogradouro, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("bairro=")
        str.Append("'" & Replace(Replace(mbairro, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("numero=")
        str.Append("'" & Replace(Replace(mnumero, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("complemento=")
        str.Append("'" & Replace(Replace(mcomplemento, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("uf=")
        str.Append("'" & Replace(Replace(muf, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("nomecontato=")
        str.Append("'" & Replace(Replace(mnomecontato, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("telefonefixo1=")
        str.Append("'" & Replace(Replace(mtelefonefixo1, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("telefonefixo2=")
        str.Append("'" & Replace(Replace(mtelefonefixo2, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("telefonefax=")
        str.Append("'" & Replace(Replace(mtelefonefax, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("email=")
        str.Append("'" & Replace(Replace(memail, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("site=")
        str.Append("'" & Replace(Replace(msite, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("separarfaturas=")
        str.Append("" & msepararfaturas & "")
        str.Append(", ")
        str.Append("faturarnaoautorizados=")
        str.Append("" & mfaturarnaoautorizados & "")
        str.Append(", ")
        str.Append("prazovenctoaposemissaofatura=")
        str.Append("" & mprazovenctoaposemissaofatura & "")
        str.Append(", ")
        str.Append("diaemissaofatura=")
        str.Append("" & mdiaemissaofatura & "")
        str.Append(", ")
        str.Append("schematiss=")
        str.Append("" & mschematiss & "")
        str.Append(", ")
        str.Append("solicitarautorizacao=")
        str.Append("" & msolicitarautorizacao & "")
        str.Append(", ")
        str.Append("solicitarnumcartao=")
        str.Append("" & msolicitarnumcartao & "")
        str.Append(", ")
        str.Append("codigonoconvenio=")
        str.Append("'" & Replace(Replace(mcodigonoconvenio, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        str.Append("iniciovigencia=")
        ' Dates use the same modJalnenex.FormatoDataSql conversion as Gravar, appended without
        ' quotes.
        str.Append(modJalnenex.FormatoDataSql(miniciovigencia))
        str.Append(", ")
        str.Append("finalvigencia=")
        str.Append(modJalnenex.FormatoDataSql(mfinalvigencia))
        str.Append(", ")
        str.Append("numerocontrato=")
        str.Append("'" & Replace(Replace(mnumerocontrato, "\", "\\"), "'", "") & "'")
        str.Append(", ")

        ' Same Decimal path as in Gravar: culture-dependent ToString, then FormatoDecimalSql.
        Dim lRetInss As String
        lRetInss = mretinss.ToString
        lRetInss = modJalnenex.FormatoDecimalSql(lRetInss)
        str.Append("retinss=")
        str.Append("" & lRetInss & "")
        str.Append(", ")

        Dim lRetCofins As String
        lRetCofins = mretcofins.ToString
        lRetCofins = modJalnenex.FormatoDecimalSql(lRetCofins)
        str.Append("retcofins=")
        str.Append("" & lRetCofins & "")
        str.Append(", ")

        Dim lRetCsll As String
        lRetCsll = mretcsll.ToString
        lRetCsll = modJalnenex.FormatoDecimalSql(lRetCsll)
        str.Append("retcsll=")
        str.Append("" & lRetCsll & "")
        str.Append(", ")

        Dim lRetPis As String
        lRetPis = mretpis.ToString
        lRetPis = modJalnenex.FormatoDecimalSql(lRetPis)
        str.Append("retpis=")
        str.Append("" & lRetPis & "")
        str.Append(", ")

        Dim lRetIss As String
        lRetIss = mretissqn.ToString
        lRetIss = modJalnenex.FormatoDecimalSql(lRetIss)
        str.Append("retissqn=")
        str.Append("" & lRetIss & "")
        str.Append(", ")
        str.Append("idtabeladeprecos=")
        str.Append("" & midtabeladeprecos & "")
        str.Append(", ")
        str.Append("tipovalor=")
        str.Append("" & mtipovalor & "")
        str.Append(", ")
        str.Append("qtdexamesmes=")
        str.Append("" & mqtdexamesmes & "")
        str.Append(", ")

        Dim lValorDoCh As String
        lValorDoCh = mvalordoch.ToString
        lValorDoCh = modJalnenex.FormatoDecimalSql(lValorDoCh)
        str.Append("valordoch=")
        str.Append("" & lValorDoCh & "")
        str.Append(", ")
        str.Append("registroans=")
        str.Append("'" & Replace(Replace(mregistroans, "\", "\\"), "'", "") & "'")
        str.Append(", ")
        ' As in Gravar, the Booleans are written as the unquoted text True or False.
        str.Append("obrigarcpf=")
        str.Append("" & Replace(Replace(mobrigarcpf, "\", "\\"), "'", "") & "")
        str.Append(", ")
        str.Append("obrigarendereco=")
        str.Append("" & Replace(Replace(mobrigarendereco, "\", "\\"), "'", "") & "")
        ' The WHERE uses the private field midconvenio directly. An id of 0, the default for a new
        ' instance, targets the row with id 0 only if one exists.
        str.Append(" where idconvenio=")
        str.Append(midconvenio & ";")
        Dim Dao As New clsDados
        Dao.ExecutarComando(str.ToString)
    End Sub

    ''' <summary>
    ''' Updates only the valordoch column for the row keyed by midconvenio and leaves every other
    ''' column as stored. The caller sets idconvenio and valordoch beforehand.
    ''' </summary>
    Public Sub EditarValorDoCH()
        Dim str As New System.Text.StringBuilder
        str.Append("Update jalnenex.tbconvenios ")
        str.Append("set ")
        Dim lValorDoCh As String
        lValorDoCh = mvalordoch.ToString
        lValorDoCh = modJalnenex.FormatoDecimalSql(lValorDoCh)
        str.Append("valordoch=")
        str.Append("" & lValorDoCh & "")
        str.Append(" where idconvenio=")
        str.Append(midconvenio & ";")
        Dim Dao As New clsDados
        Dao.ExecutarComando(str.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose idconvenio equals midconvenio. This object's properties keep their
    ''' values afterwards, so calling Gravar next would insert them again as a new row under a new
    ''' id.
    ''' </summary>
    Public Sub Excluir()
        Dim str As New System.Text.StringBuilder
        str.Append("Delete From jalnenex.tbconvenios ")
        str.Append(" where idconvenio=")
        str.Append(midconvenio & ";")
        Dim Dao As New clsDados
        Dao.ExecutarComando(str.ToString)
    End Sub

    ''' <summary>
    ''' Runs "Select * ... where &lt;Campo&gt; &lt;Parametro&gt; &lt;Valor&gt;" and returns the
    ''' DataSet unchanged. Valor is pasted in as it stands, so text values must already carry their
    ''' own quotes. Example: Campo = nome, Parametro = like, Valor = '%SAUDE%' yields "where nome
    ''' like '%SAUDE%'".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim str As New System.Text.StringBuilder
        str.Append("Select * From jalnenex.tbconvenios ")
        ' Trailing spaces keep the three pieces apart. Without them, nome and like would run
        ' together into one token.
        str.Append("where " & Campo & " ")
        str.Append(Parametro & " ")
        str.Append(Valor)
        Dim Cmd As String = str.ToString
        Dim Ds As DataSet
        Dim dao As New clsDados
        Ds = dao.RetornarDataSet(str.ToString)
        Return Ds
    End Function

    ''' <summary>
    ''' Same as Pesquisar with a second condition joined by AND. Example: (nome, like, '%A%', uf, =,
    ''' 'SP') builds "where nome like '%A%' and uf = 'SP'".
    ''' </summary>
    Public Function Pesquisar2(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal Campo2 As String, ByVal Parametro2 As String, ByVal Valor2 As String) As DataSet
        Dim str As New System.Text.StringBuilder
        str.Append("Select * From jalnenex.tbconvenios ")
        str.Append("where " & Campo & " ")
        str.Append(Parametro & " ")
        str.Append(Valor)
        ' Only AND is built here. A search needing OR between the two conditions has to put it
        ' inside Valor or use a different query.
        str.Append(" and " & Campo2 & " ")
        str.Append(Parametro2 & " ")
        str.Append(Valor2)
        Dim Cmd As String = str.ToString
        Dim Ds As DataSet
        Dim dao As New clsDados
        Ds = dao.RetornarDataSet(str.ToString)
        Return Ds
    End Function

    ''' <summary>
    ''' Same WHERE construction as Pesquisar, but it returns only the columns listed below.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim str As New System.Text.StringBuilder
        ' The result's columns are exactly the twelve named here, in this order. Code that reads
        ' the returned table by column name or position depends on this list.
        str.Append("Select idconvenio, nome, cnpj, im, ie, nomecontato, telefonefixo1, telefonefixo2, telefonefax, email, numerocontrato, registroans From jalnenex.tbconvenios ")
        str.Append("where " & Campo & " ")
        str.Append(Parametro & " ")
        str.Append(Valor)
        Dim Cmd As String = str.ToString
        Dim Ds As DataSet
        Dim dao As New clsDados
        Ds = dao.RetornarDataSet(str.ToString)
        Return Ds
    End Function

End Class
