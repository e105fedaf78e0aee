Imports System.Text
Imports System.Data.SqlClient
''' <summary>
''' Holds one row of the tbconvenios table in private fields behind plain get/set properties, and
''' reads or writes that row by building SQL text and handing it to clsDados. Buscar fills the
''' properties from the database. Gravar inserts them as a new row. Editar and EditarValorDoCH
''' update the row keyed by the current idconvenio, and Excluir deletes it. The Pesquisar functions
''' return whole result sets instead of loading the properties. Every statement except BuscarCod's
''' prefixes its tables with vNomeEsquemaWeb.
''' </summary>
Public Class clnConveniosWeb
    ''' <summary>
    ''' Row key. Editar, EditarValorDoCH and Excluir use it as their only WHERE condition, so it has
    ''' to hold the target row's id before those calls. Gravar writes it as an explicit column value
    ''' rather than letting the database choose one.
    ''' </summary>
    Private midconvenio As Int32
    Private mnome As String
    Private mcnpj As String
    Private mim As String
    Private mie As String
    Private mcep As String
    Private mcodmunibge As Int32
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
    Private msepararfaturas As Int32
    Private mfaturarnaoautorizados As Int32
    Private mprazovenctoaposemissaofatura As Int32
    Private mdiaemissaofatura As Int32
    Private mschematiss As Int32
    Private msolicitarautorizacao As Int32
    Private msolicitarnumcartao As Int32
    Private mcodigonoconvenio As String
    ''' <summary>
    ''' Dates that are never assigned, or that Buscar skipped because the column was NULL, stay at
    ''' the Date default value, and Gravar and Editar still pass them to FormatoDataSql.
    ''' </summary>
    Private miniciovigencia As Date
    Private mfinalvigencia As Date
    Private mnumerocontrato As String
    ''' <summary>
    ''' Decimal retention and price fields. Gravar and Editar turn each one into text with ToString
    ''' and then run it through FormatoDecimalSql, instead of concatenating the Decimal directly.
    ''' </summary>
    Private mretinss As Decimal
    Private mretcofins As Decimal
    Private mretcsll As Decimal
    Private mretpis As Decimal
    Private mretissqn As Decimal
    Private midtabeladeprecos As Int32
    Private mtipovalor As Int32
    ''' <summary>
    ''' Not a table column: Buscar, Gravar and Editar ignore it. Inside this class only
    ''' checaQtdExamesMes assigns it, with a count of exam rows for one month.
    ''' </summary>
    Private mrealizadosmes As Int32
    Private mqtdexamesmes As Int32
    Private mvalordoch As Decimal
    Private mregistroans As String
    ''' <summary>
    ''' Row count of the last Buscar query, so callers can tell whether anything matched. A value of
    ''' 0 means no match, and in that case the other properties are left untouched.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idconvenio() As Int32
        Get
            Return midconvenio
        End Get
        Set(value As Int32)
            midconvenio = value
        End Set
    End Property

    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(value As String)
            mnome = value
        End Set
    End Property

    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(value As String)
            mcnpj = value
        End Set
    End Property

    Public Property im() As String
        Get
            Return mim
        End Get
        Set(value As String)
            mim = value
        End Set
    End Property

    Public Property ie() As String
        Get
            Return mie
        End Get
        Set(value As String)
            mie = value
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

    Public Property codmunibge() As Int32
        Get
            Return mcodmunibge
        End Get
        Set(value As Int32)
            mcodmunibge = value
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

    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(value As String)
            mbairro = value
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

    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(value As String)
            mcomplemento = value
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

    Public Property nomecontato() As String
        Get
            Return mnomecontato
        End Get
        Set(value As String)
            mnomecontato = value
        End Set
    End Property

    Public Property telefonefixo1() As String
        Get
            Return mtelefonefixo1
        End Get
        Set(value As String)
            mtelefonefixo1 = value
        End Set
    End Property

    Public Property telefonefixo2() As String
        Get
            Return mtelefonefixo2
        End Get
        Set(value As String)
            mtelefonefixo2 = value
        End Set
    End Property

    Public Property telefonefax() As String
        Get
            Return mtelefonefax
        End Get
        Set(value As String)
            mtelefonefax = value
        End Set
    End Property

    Public Property email() As String
        Get
            Return memail
        End Get
        Set(value As String)
            memail = value
        End Set
    End Property

    Public Property site() As String
        Get
            Return msite
        End Get
        Set(value As String)
            msite = value
        End Set
    End Property

    Public Property separarfaturas() As Int32
        Get
            Return msepararfaturas
        End Get
        Set(value As Int32)
            msepararfaturas = value
        End Set
    End Property

    Public Property faturarnaoautorizados() As Int32
        Get
            Return mfaturarnaoautorizados
        End Get
        Set(value As Int32)
            mfaturarnaoautorizados = value
        End Set
    End Property

    Public Property prazovenctoaposemissaofatura() As Int32
        Get
            Return mprazovenctoaposemissaofatura
        End Get
        Set(value As Int32)
            mprazovenctoaposemissaofatura = value
        End Set
    End Property

    Public Property diaemissaofatura() As Int32
        Get
            Return mdiaemissaofatura
        End Get
        Set(value As Int32)
            mdiaemissaofatura = value
        End Set
    End Property

    Public Property schematiss() As Int32
        Get
            Return mschematiss
        End Get
        Set(value As Int32)
            mschematiss = value
        End Set
    End Property

    Public Property solicitarautorizacao() As Int32
        Get
            Return msolicitarautorizacao
        End Get
        Set(value As Int32)
            msolicitarautorizacao = value
        End Set
    End Property

    Public Property solicitarnumcartao() As Int32
        Get
            Return msolicitarnumcartao
        End Get
        Set(value As Int32)
            msolicitarnumcartao = value
        End Set
    End Property

    Public Property codigonoconvenio() As String
        Get
            Return mcodigonoconvenio
        End Get
        Set(value As String)
            mcodigonoconvenio = value
        End Set
    End Property

    Public Property iniciovigencia() As Date
        Get
            Return miniciovigencia
        End Get
        Set(value As Date)
            miniciovigencia = value
        End Set
    End Property

    Public Property finalvigencia() As Date
        Get
            Return mfinalvigencia
        End Get
        Set(value As Date)
            mfinalvigencia = value
        End Set
    End Property

    Public Property numerocontrato() As String
        Get
            Return mnumerocontrato
        End Get
        Set(value As String)
            mnumerocontrato = value
        End Set
    End Property

    Public Property retinss() As Decimal
        Get
            Return mretinss
        End Get
        Set(value As Decimal)
            mretinss = value
        End Set
    End Property

    Public Property retcofins() As Decimal
        Get
            Return mretcofins
        End Get
        Set(value As Decimal)
            mretcofins = value
        End Set
    End Property

    Public Property retcsll() As Decimal
        Get
            Return mretcsll
        End Get
        Set(value As Decimal)
            mretcsll = value
        End Set
    End Property

    Public Property retpis() As Decimal
        Get
            Return mretpis
        End Get
        Set(value As Decimal)
            mretpis = value
        End Set
    End Property

    Public Property retissqn() As Decimal
        Get
            Return mretissqn
        End Get
        Set(value As Decimal)
            mretissqn = value
        End Set
    End Property

    Public Property idtabeladeprecos() As Int32
        Get
            Return midtabeladeprecos
        End Get
        Set(value As Int32)
            midtabeladeprecos = value
        End Set
    End Property

    Public Property tipovalor() As Int32
        Get
            Return mtipovalor
        End Get
        Set(value As Int32)
            mtipovalor = value
        End Set
    End Property

    Public Property realizadosmes() As Int32
        Get
            Return mrealizadosmes
        End Get
        Set(value As Int32)
            mrealizadosmes = value
        End Set
    End Property

    Public Property qtdexamesmes() As Int32
        Get
            Return mqtdexamesmes
        End Get
        Set(value As Int32)
            mqtdexamesmes = value
        End Set
    End Property

    Public Property valordoch() As Decimal
        Get
            Return mvalordoch
        End Get
        Set(value As Decimal)
            mvalordoch = value
        End Set
    End Property

    Public Property registroans() As String
        Get
            Return mregistroans
        End Get
        Set(value As String)
            mregistroans = value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idconvenio currently stored, taken from a descending sort limited to one
    ''' row. It does not add one, so the result is an existing key, not a fresh one. For stored ids
    ''' 3, 8 and 12 the result is 12.
    ''' </summary>
    Public Function BuscarCod() As Int32
        Dim Cmdtxt As String
        ' Unlike every other statement in this class, the table name has no vNomeEsquemaWeb
        ' prefix, so it resolves against the connection's default schema.
        Cmdtxt = "select idconvenio from tbconvenios order by idconvenio desc limit 1"
        Dim Dados As New clsDados
        Dim Cod As Int32
        Cod = Dados.RetornarIdNumerico(Cmdtxt)
        ' A result of 0 from RetornarIdNumerico, whatever its cause, comes back as 1, so this
        ' function never returns 0.
        If Cod = 0 Then
            Cod = 1
        End If
        Return Cod
    End Function

    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar into the properties. Campo is
    ''' pasted into the SQL as-is, so it must be an actual column name of tbconvenios. The value's
    ''' runtime type chooses the literal form: String and Char values are quoted, and anything else
    ''' is concatenated bare.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Cmdtxt As String
        ' ValorAProcurar must not be Nothing, because GetType on a null reference throws
        ' NullReferenceException before any SQL is built.
        Dim myType As Type = ValorAProcurar.GetType
        If (myType.ToString = "System.String") Or (myType.ToString = "System.Char") Then
            ' Backslashes are doubled first and single quotes doubled second. For example, O'Brien
            ' becomes the literal 'O''Brien', and a\b becomes 'a\\b'.
            Cmdtxt = "Select * From " & vNomeEsquemaWeb & ".tbconvenios Where " & Campo & "='" & Replace(Replace(ValorAProcurar.ToString, "\", "\\"), "'", "''") & "'"
        Else
            ' Non-text values go in unquoted through VB's & conversion. For example,
            ' Buscar("idconvenio", 15) produces ... Where idconvenio=15.
            Cmdtxt = "Select * From " & vNomeEsquemaWeb & ".tbconvenios Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Ds As DataSet
        Dim Dados As New clsDados
        Ds = Dados.RetornarDataSet(Cmdtxt)
        ' Only row 0 is copied, even when several rows match. NumRegistros still reports the full
        ' count, for example 3 for three convenios sharing the same nome.
        NumRegistros = Ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL, and nothing is reset beforehand. A
            ' NULL column therefore leaves the property with whatever this instance already held:
            ' the type default on a fresh instance, or the previous row's value on a reused one.
            ' Values convert implicitly from Object to each property's type.
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idconvenio")) Then
                idconvenio = Ds.Tables(0).Rows(0).Item("idconvenio")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("nome")) Then
                nome = Ds.Tables(0).Rows(0).Item("nome")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("cnpj")) Then
                cnpj = Ds.Tables(0).Rows(0).Item("cnpj")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("im")) Then
                im = Ds.Tables(0).Rows(0).Item("im")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("ie")) Then
                ie = Ds.Tables(0).Rows(0).Item("ie")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("cep")) Then
                cep = Ds.Tables(0).Rows(0).Item("cep")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("codmunibge")) Then
                codmunibge = Ds.Tables(0).Rows(0).Item("codmunibge")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("logradouro")) Then
                logradouro = Ds.Tables(0).Rows(0).Item("logradouro")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("bairro")) Then
                bairro = Ds.Tables(0).Rows(0).Item("bairro")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("numero")) Then
                numero = Ds.Tables(0).Rows(0).Item("numero")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("complemento")) Then
                complemento = Ds.Tables(0).Rows(0).Item("complemento")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("uf")) Then
                uf = Ds.Tables(0).Rows(0).Item("uf")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("nomecontato")) Then
                nomecontato = Ds.Tables(0).Rows(0).Item("nomecontato")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("telefonefixo1")) Then
                telefonefixo1 = Ds.Tables(0).Rows(0).Item("telefonefixo1")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("telefonefixo2")) Then
                telefonefixo2 = Ds.Tables(0).Rows(0).Item("telefonefixo2")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("telefonefax")) Then
                telefonefax = Ds.Tables(0).Rows(0).Item("telefonefax")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("email")) Then
                email = Ds.Tables(0).Rows(0).Item("email")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("site")) Then
                site = Ds.Tables(0).Rows(0).Item("site")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("separarfaturas")) Then
                separarfaturas = Ds.Tables(0).Rows(0).Item("separarfaturas")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("faturarnaoautorizados")) Then
                faturarnaoautorizados = Ds.Tables(0).Rows(0).Item("faturarnaoautorizados")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("prazovenctoaposemissaofatura")) Then
                prazovenctoaposemissaofatura = Ds.Tables(0).Rows(0).Item("prazovenctoaposemissaofatura")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("diaemissaofatura")) Then
                diaemissaofatura = Ds.Tables(0).Rows(0).Item("diaemissaofatura")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("schematiss")) Then
                schematiss = Ds.Tables(0).Rows(0).Item("schematiss")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("solicitarautorizacao")) Then
                solicitarautorizacao = Ds.Tables(0).Rows(0).Item("solicitarautorizacao")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("solicitarnumcartao")) Then
                solicitarnumcartao = Ds.Tables(0).Rows(0).Item("solicitarnumcartao")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("codigonoconvenio")) Then
                codigonoconvenio = Ds.Tables(0).Rows(0).Item("codigonoconvenio")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("iniciovigencia")) Then
                iniciovigencia = Ds.Tables(0).Rows(0).Item("iniciovigencia")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("finalvigencia")) Then
                finalvigencia = Ds.Tables(0).Rows(0).Item("finalvigencia")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("numerocontrato")) Then
                numerocontrato = Ds.Tables(0).Rows(0).Item("numerocontrato")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("retinss")) Then
                retinss = Ds.Tables(0).Rows(0).Item("retinss")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("retcofins")) Then
                retcofins = Ds.Tables(0).Rows(0).Item("retcofins")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("retcsll")) Then
                retcsll = Ds.Tables(0).Rows(0).Item("retcsll")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("retpis")) Then
                retpis = Ds.Tables(0).Rows(0).Item("retpis")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("retissqn")) Then
                retissqn = Ds.Tables(0).Rows(0).Item("retissqn")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("idtabeladeprecos")) Then
                idtabeladeprecos = Ds.Tables(0).Rows(0).Item("idtabeladeprecos")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("tipovalor")) Then
                tipovalor = Ds.Tables(0).Rows(0).Item("tipovalor")
            End If
            ' The stored qtdexamesmes column is loaded here. realizadosmes is not a column, so it
            ' keeps the value from the last checaQtdExamesMes call.
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("qtdexamesmes")) Then
                qtdexamesmes = Ds.Tables(0).Rows(0).Item("qtdexamesmes")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("valordoch")) Then
                valordoch = Ds.Tables(0).Rows(0).Item("valordoch")
            End If
            If Not IsDBNull(Ds.Tables(0).Rows(0).Item("registroans")) Then
                registroans = Ds.Tables(0).Rows(0).Item("registroans")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets realizadosmes to the number of exam lines on orders of convenio pIdConvenio dated in
    ''' month pMes of year pAno. It uses its parameters rather than idconvenio, so it needs no prior
    ''' Buscar. pMes is compared with MONTH(), so only values 1 to 12 can match.
    ''' </summary>
    Public Sub checaQtdExamesMes(ByVal pMes As Int32, pAno As Int32, pIdConvenio As Int32)
        ' Cleared first, so that if the query below throws, the property holds 0 rather than a
        ' count from an earlier call.
        realizadosmes = 0
        'Verifica qtd de exames realizados no mês
        Dim Ds As DataSet
        Dim Dados As New clsDados
        Dim CmdTXT As String
        ' The inner join yields one row per tbpedidosexames line, so the result counts exams, not
        ' orders. Two orders in the month with 3 and 1 exams give qtd = 4, and an order with no
        ' exam lines adds nothing.
        CmdTXT = "select count(idconvenio) as qtd from " & vNomeEsquemaWeb & ".tbpedidos a inner join " & vNomeEsquemaWeb & ".tbpedidosexames b on (a.idpedido = b.idpedido) where a.idconvenio=" & pIdConvenio & " and month(a.data)=" & pMes & " and year(a.data)=" & pAno & ";"
        Ds = Dados.RetornarDataSet(CmdTXT)
        ' An aggregate without GROUP BY returns exactly one row even when nothing matches (qtd =
        ' 0), so Rows(0) always exists here. The count converts implicitly to Int32.
        realizadosmes = Ds.Tables(0).Rows(0).Item("qtd")
    End Sub


    ''' <summary>
    ''' Inserts the current property values as a new row, naming each column explicitly. Every
    ''' column that Buscar reads is written here, in the same order, while realizadosmes and
    ''' NumRegistros are left out. The whole statement is built first and then sent in one
    ''' ExecutarComando call.
    ''' </summary>
    Public Sub Gravar()
        Dim SQL As New StringBuilder
        SQL.Append("insert into " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append(" (")
        ' The column names up to the closing parenthesis and the values after VALUES are matched
        ' purely by position, 39 of each. Adding, removing or reordering a column means changing
        ' both lists in step, or values land in the wrong columns.
        SQL.Append("idconvenio")
        SQL.Append(", ")
        SQL.Append("nome")
        SQL.Append(", ")
        SQL.Append("cnpj")
        SQL.Append(", ")
        SQL.Append("im")
        SQL.Append(", ")
        SQL.Append("ie")
        SQL.Append(", ")
        SQL.Append("cep")
        SQL.Append(", ")
        SQL.Append("codmunibge")
        SQL.Append(", ")
        SQL.Append("logradouro")
        SQL.Append(", ")
        SQL.Append("bairro")
        SQL.Append(", ")
        SQL.Append("numero")
        SQL.Append(", ")
        SQL.Append("complemento")
        SQL.Append(", ")
        SQL.Append("uf")
        SQL.Append(", ")
        SQL.Append("nomecontato")
        SQL.Append(", ")
        SQL.Append("telefonefixo1")
        SQL.Append(", ")
        SQL.Append("telefonefixo2")
        SQL.Append(", ")
        SQL.Append("telefonefax")
        SQL.Append(", ")
        SQL.Append("email")
        SQL.Append(", ")
        SQL.Append("site")
        SQL.Append(", ")
        SQL.Append("separarfaturas")
        SQL.Append(", ")
        SQL.Append("faturarnaoautorizados")
        SQL.Append(", ")
        SQL.Append("prazovenctoaposemissaofatura")
        SQL.Append(", ")
        SQL.Append("diaemissaofatura")
        SQL.Append(", ")
        SQL.Append("schematiss")
        SQL.Append(", ")
        SQL.Append("solicitarautorizacao")
        SQL.Append(", ")
        SQL.Append("solicitarnumcartao")
        SQL.Append(", ")
        SQL.Append("codigonoconvenio")
        SQL.Append(", ")
        SQL.Append("iniciovigencia")
        SQL.Append(", ")
        SQL.Append("finalvigencia")
        SQL.Append(", ")
        SQL.Append("numerocontrato")
        SQL.Append(", ")
        SQL.Append("retinss")
        SQL.Append(", ")
        SQL.Append("retcofins")
        SQL.Append(", ")
        SQL.Append("retcsll")
        SQL.Append(", ")
        SQL.Append("retpis")
        SQL.Append(", ")
        SQL.Append("retissqn")
        SQL.Append(", ")
        SQL.Append("idtabeladeprecos")
        SQL.Append(", ")
        SQL.Append("tipovalor")
        SQL.Append(", ")
        SQL.Append("qtdexamesmes")
        SQL.Append(", ")
        SQL.Append("valordoch")
        SQL.Append(", ")
        SQL.Append("registroans")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        ' The key comes from midconvenio, so it must be set before calling. An instance whose key
        ' was never set inserts 0.
        SQL.Append(midconvenio & "")
        SQL.Append(", ")
        ' Text is handled differently from Buscar: single quotes are removed, not doubled, and
        ' then backslashes are doubled. So O'Brien is stored as OBrien, and a\b is sent as 'a\\b'.
        SQL.Append("'" & Replace(Replace(mnome, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcnpj, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mim, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mie, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcep, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        ' Integer fields are appended unquoted through &, so a codmunibge of 42 appears as 42 in
        ' the VALUES list.
        SQL.Append(mcodmunibge & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mlogradouro, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mbairro, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnumero, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcomplemento, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(muf, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnomecontato, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mtelefonefixo1, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mtelefonefixo2, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mtelefonefax, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(memail, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(msite, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append(msepararfaturas & "")
        SQL.Append(", ")
        SQL.Append(mfaturarnaoautorizados & "")
        SQL.Append(", ")
        SQL.Append(mprazovenctoaposemissaofatura & "")
        SQL.Append(", ")
        SQL.Append(mdiaemissaofatura & "")
        SQL.Append(", ")
        SQL.Append(mschematiss & "")
        SQL.Append(", ")
        SQL.Append(msolicitarautorizacao & "")
        SQL.Append(", ")
        SQL.Append(msolicitarnumcartao & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mcodigonoconvenio, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        ' The text from FormatoDataSql is appended with no quotes added here, so any delimiters
        ' the SQL needs must already be part of its result.
        SQL.Append("" & FormatoDataSql(miniciovigencia) & "")
        SQL.Append(", ")
        SQL.Append("" & FormatoDataSql(mfinalvigencia) & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mnumerocontrato, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        ' Decimal.ToString follows the current culture, so under a culture that uses decimal
        ' commas, 12.5 becomes "12,5" before FormatoDecimalSql sees it. The same
        ' ToString-then-FormatoDecimalSql pattern repeats for each decimal column.
        Dim valorinss As String = mretinss.ToString
        valorinss = FormatoDecimalSql(valorinss)
        SQL.Append(valorinss & "")
        SQL.Append(", ")
        Dim valorcofins As String = mretcofins.ToString
        valorcofins = FormatoDecimalSql(valorcofins)
        SQL.Append(valorcofins & "")
        SQL.Append(", ")
        Dim valorcsll As String = mretcsll.ToString
        valorcsll = FormatoDecimalSql(valorcsll)
        SQL.Append(valorcsll & "")
        SQL.Append(", ")
        Dim valorpis As String = mretpis.ToString
        valorpis = FormatoDecimalSql(valorpis)
        SQL.Append(valorpis & "")
        SQL.Append(", ")
        Dim valorissqn As String = mretissqn.ToString
        valorissqn = FormatoDecimalSql(valorissqn)
        SQL.Append(valorissqn & "")
        SQL.Append(", ")
        SQL.Append(midtabeladeprecos & "")
        SQL.Append(", ")
        SQL.Append(mtipovalor & "")
        SQL.Append(", ")
        SQL.Append(mqtdexamesmes & "")
        SQL.Append(", ")
        ' This local String shadows the valordoch property for the rest of Gravar, so valordoch
        ' below means the formatted text, not the Decimal.
        Dim valordoch As String = mvalordoch.ToString
        valordoch = FormatoDecimalSql(valordoch)
        SQL.Append(valordoch & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mregistroans, "'", ""), "\", "\\") & "'")
        ' The statement ends with a semicolon and is sent as one string. No result is read back
        ' here.
        SQL.Append(");")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every stored column except the key with the current property values, for the row
    ''' whose idconvenio equals midconvenio. Because all columns are written, any property not
    ''' loaded first (for example by Buscar) replaces stored data with its default. Text, integers,
    ''' dates and decimals are rendered exactly as in Gravar.
    ''' </summary>
    Public Sub Editar()
        Dim SQL As New StringBuilder
        SQL.Append("Update " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append("set ")
        ' Text columns drop single quotes and double backslashes, as in Gravar, so a value
        ' containing an apostrophe loses it on every save.
        SQL.Append("nome=")
        SQL.Append("'" & Replace(Replace(mnome, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("cnpj=")
        SQL.Append("'" & Replace(Replace(mcnpj, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("im=")
        SQL.Append("'" & Replace(Replace(mim, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("ie=")
        SQL.Append("'" & Replace(Replace(mie, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("cep=")
        SQL.Append("'" & Replace(Replace(mcep, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("codmunibge=")
        SQL.Append(mcodmunibge & "")
        SQL.Append(", ")

        SQL.Append("logradouro=")
        SQL.Append("'" & Replace(Replace(mlogradouro, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("bairro=")
        SQL.Append("'" & Replace(Replace(mbairro, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("numero=")
        SQL.Append("'" & Replace(Replace(mnumero, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("complemento=")
        SQL.Append("'" & Replace(Replace(mcomplemento, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("uf=")
        SQL.Append("'" & Replace(Replace(muf, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("nomecontato=")
        SQL.Append("'" & Replace(Replace(mnomecontato, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("telefonefixo1=")
        SQL.Append("'" & Replace(Replace(mtelefonefixo1, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("telefonefixo2=")
        SQL.Append("'" & Replace(Replace(mtelefonefixo2, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("telefonefax=")
        SQL.Append("'" & Replace(Replace(mtelefonefax, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("email=")
        SQL.Append("'" & Replace(Replace(memail, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("site=")
        SQL.Append("'" & Replace(Replace(msite, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("separarfaturas=")
        SQL.Append(msepararfaturas & "")
        SQL.Append(", ")

        SQL.Append("faturarnaoautorizados=")
        SQL.Append(mfaturarnaoautorizados & "")
        SQL.Append(", ")

        SQL.Append("prazovenctoaposemissaofatura=")
        SQL.Append(mprazovenctoaposemissaofatura & "")
        SQL.Append(", ")

        SQL.Append("diaemissaofatura=")
        SQL.Append(mdiaemissaofatura & "")
        SQL.Append(", ")

        SQL.Append("schematiss=")
        SQL.Append(mschematiss & "")
        SQL.Append(", ")

        SQL.Append("solicitarautorizacao=")
        SQL.Append(msolicitarautorizacao & "")
        SQL.Append(", ")

        SQL.Append("solicitarnumcartao=")
        SQL.Append(msolicitarnumcartao & "")
        SQL.Append(", ")

        SQL.Append("codigonoconvenio=")
        SQL.Append("'" & Replace(Replace(mcodigonoconvenio, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        SQL.Append("iniciovigencia=")
        ' FormatoDataSql's output goes in as-is, so default dates on an instance that was never
        ' filled are written as well.
        SQL.Append(FormatoDataSql(miniciovigencia))
        SQL.Append(", ")

        SQL.Append("finalvigencia=")
        SQL.Append(FormatoDataSql(mfinalvigencia))
        SQL.Append(", ")

        SQL.Append("numerocontrato=")
        SQL.Append("'" & Replace(Replace(mnumerocontrato, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")

        Dim valorinss As String = mretinss.ToString
        valorinss = FormatoDecimalSql(valorinss)
        SQL.Append("retinss=")
        SQL.Append(valorinss & "")
        SQL.Append(", ")

        Dim valorcofins As String = mretcofins.ToString
        valorcofins = FormatoDecimalSql(valorcofins)
        SQL.Append("retcofins=")
        SQL.Append(valorcofins & "")
        SQL.Append(", ")

        Dim valorcsll As String = mretcsll.ToString
        valorcsll = FormatoDecimalSql(valorcsll)
        SQL.Append("retcsll=")
        SQL.Append(valorcsll & "")
        SQL.Append(", ")

        Dim valorpis As String = mretpis.ToString
        valorpis = FormatoDecimalSql(valorpis)
        SQL.Append("retpis=")
        SQL.Append(valorpis & "")
        SQL.Append(", ")

        Dim valorissqn As String = mretissqn.ToString
        valorissqn = FormatoDecimalSql(valorissqn)
        SQL.Append("retissqn=")
        SQL.Append(valorissqn & "")
        SQL.Append(", ")


        SQL.Append("idtabeladeprecos=")
        SQL.Append(midtabeladeprecos & "")
        SQL.Append(", ")

        SQL.Append("tipovalor=")
        SQL.Append(mtipovalor & "")
        SQL.Append(", ")

        SQL.Append("qtdexamesmes=")
        SQL.Append(mqtdexamesmes & "")
        SQL.Append(", ")

        ' As in Gravar, this local String shadows the valordoch property for the rest of the
        ' method.
        Dim valordoch As String = mvalordoch.ToString
        valordoch = FormatoDecimalSql(valordoch)
        SQL.Append("valordoch=")
        SQL.Append(valordoch & "")
        SQL.Append(", ")

        ' Last pair, so no comma follows it, because the WHERE clause is appended next. A column
        ' added after this one needs a comma inserted before it.
        SQL.Append("registroans=")
        SQL.Append("'" & Replace(Replace(mregistroans, "'", ""), "\", "\\") & "'")

        ' If no row has this idconvenio, the UPDATE changes nothing, and nothing here reports
        ' that.
        SQL.Append(" where idconvenio=")
        SQL.Append(midconvenio & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Updates only valordoch for the row keyed by midconvenio and leaves every other column as
    ''' stored. Only idconvenio and valordoch need to be set beforehand.
    ''' </summary>
    Public Sub EditarValorDoCH()
        Dim SQL As New StringBuilder
        SQL.Append("Update " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append("set ")
        ' Uses the same ToString-then-FormatoDecimalSql conversion as Gravar and Editar, so the
        ' text depends on the current culture before formatting.
        Dim valordoch As String = mvalordoch.ToString
        valordoch = FormatoDecimalSql(valordoch)
        SQL.Append("valordoch=")
        SQL.Append(valordoch & "")

        SQL.Append(" where idconvenio=")
        SQL.Append(midconvenio & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Deletes the row whose idconvenio equals midconvenio. On a fresh instance midconvenio is 0,
    ''' so the statement targets id 0.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As New StringBuilder
        SQL.Append("Delete From " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append(" where idconvenio=")
        SQL.Append(midconvenio & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns all columns of the tbconvenios rows that match one condition, built by pasting
    ''' Campo, the operator Parametro and Valor with single spaces between them. Valor is inserted
    ''' verbatim, so a text comparison needs its quotes inside the argument. For example,
    ''' Pesquisar("nome", "like", "'%SAUDE%'", "") yields where nome like '%SAUDE%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)

        Dim sql2 As String
        sql2 = SQL.ToString

        Dim ds As DataSet
        Dim Dados As New clsDados
        ' The properties of this instance are not touched; callers read the returned DataSet
        ' directly.
        ds = Dados.RetornarDataSet(SQL.ToString)
        Return ds
    End Function

    ''' <summary>
    ''' Like Pesquisar but with a second condition joined by AND. For example, "uf", "=", "'SP'"
    ''' together with "idtabeladeprecos", "&gt;", "0" gives where uf = 'SP' and idtabeladeprecos
    ''' &gt; 0.
    ''' </summary>
    Public Function Pesquisar2(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal Campo2 As String, ByVal Parametro2 As String, ByVal Valor2 As String) As DataSet
        Dim SQL As New StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" and " & Campo2 & " ")
        SQL.Append(Parametro2 & " ")
        SQL.Append(Valor2)

        Dim sql2 As String
        sql2 = SQL.ToString

        Dim ds As DataSet
        Dim Dados As New clsDados
        ds = Dados.RetornarDataSet(SQL.ToString)
        Return ds
    End Function
    ''' <summary>
    ''' Runs the same single-condition search as Pesquisar but selects only twelve columns, from
    ''' idconvenio to registroans. The address, billing, tax and date columns are left out.
    ''' </summary>
    Public Function PesquisarGrid(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New StringBuilder
        SQL.Append("Select idconvenio, nome, cnpj, im, ie, nomecontato, telefonefixo1, telefonefixo2, telefonefax, email, numerocontrato, registroans From " & vNomeEsquemaWeb & ".tbconvenios ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        ' Valor is again pasted verbatim, so the caller must supply any quotes and wildcards.
        SQL.Append(Valor)

        Dim sql2 As String
        sql2 = SQL.ToString

        Dim ds As DataSet
        Dim Dados As New clsDados
        ds = Dados.RetornarDataSet(SQL.ToString)
        Return ds
    End Function


End Class
