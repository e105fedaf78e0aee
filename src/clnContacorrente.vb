''' <summary>
''' Maps one row of jalnenex.tbcontacorrente onto private fields exposed as properties, and builds
''' the SQL text that reads, inserts, updates, deletes and reports on those rows, handing each
''' statement to a new clsDados instance. Buscar and BuscarDuplicado load the first matching row
''' into the fields and set NumRegistros to the number of rows found. Gravar, Editar, EditaParcela
''' and GravarCodBarras write field values back, so a caller normally fills or loads the fields
''' before calling a write method. For an unpaid entry whose vencimento is before today, Buscar also
''' derives juros, multa and montante in memory. The receivable searches and reports join clients
''' and filter tipo 'R', while the payable ones join suppliers and filter tipo 'P'. Text values pass
''' through TextoSql, dates through FormatoDataSql and decimals through FormatoDecimalSql before
''' being concatenated into the statement.
''' </summary>
Public Class clnContacorrente

    ' Propriedades da classe
    Private midcc As Integer
    ''' <summary>
    ''' The searches join this id to tbclientes.idcliente for receivables and to
    ''' tbfornecedores.idfornecedor for payables, so which table it refers to depends on tipo.
    ''' </summary>
    Private midpessoa As Integer
    Private midos As Integer
    Private midchamado As Integer
    Private midorcamento As Integer
    Private midpedido As Integer
    Private midpostodecoleta As Integer
    Private mdatalancamento As Date
    ''' <summary>
    ''' Kept as text. Gravar writes only its first five characters, so "14:32:10" is stored as
    ''' "14:32". Editar never writes it.
    ''' </summary>
    Private mhoralancamento As String
    Private mvalor As Decimal
    ''' <summary>
    ''' The queries in this class compare it with 'R' in the receivable searches and with 'P' in the
    ''' payable ones. Buscar and BuscarDuplicado also require it to match.
    ''' </summary>
    Private mtipo As String
    ''' <summary>
    ''' The report queries label 0 as Outros, 1 as Nota Fiscal, 2 as Cupom and 3 as DANFe, and any
    ''' other code as Outros. BuscarDuplicado uses it as part of the duplicate key.
    ''' </summary>
    Private mtipodoc As Integer
    Private mnumerodoc As String
    Private mdatadoc As Date
    Private mhistorico As String
    Private mvencimento As Date
    Private mdescontoperc As Decimal
    ''' <summary>
    ''' Percentage of valor that Buscar charges once on an overdue entry. For example, 2 on a valor
    ''' of 300 gives a multa of 6.
    ''' </summary>
    Private mmultaperc As Decimal
    Private matualizacao As Decimal
    Private mjuros As Decimal
    Private mmulta As Decimal
    ''' <summary>
    ''' Zero marks an entry as unpaid throughout the class. Buscar computes charges only then,
    ''' ExcluirMvAutomatico deletes only such rows and report status 1 selects them. Editar writes
    ''' the payment columns only when this is above zero, unless tipobaixa is -1.
    ''' </summary>
    Private mvalorpago As Decimal
    ''' <summary>
    ''' When valorpago is not above zero, Editar sets this column from FormatoDataSql of an empty
    ''' string instead of from this field.
    ''' </summary>
    Private mdatapgamento As Date
    Private midcontabil As Integer
    Private midespecie As Integer
    Private mreferencia As String
    Private mnossonumero As String
    Private mbanco As String
    Private mformacobranca As Integer
    Private mobservacao As String
    Private moperacao As String
    Private mParcela As Integer
    Private mDesconto As Decimal
    ''' <summary>
    ''' Exposed through the idbanco property and written to the idbanco column. The field name
    ''' differs from both.
    ''' </summary>
    Private mcodbanco As Integer
    ''' <summary>
    ''' Editar treats -1 as a request to write the payment columns even when valorpago is zero.
    ''' </summary>
    Private mtipobaixa As Integer
    Private mformapagamento As Integer
    ''' <summary>
    ''' Buscar divides this by 30 and then by 100 to get a per-day fraction of valor. For example, 3
    ''' gives 0.001 per day.
    ''' </summary>
    Private mjurosperc As Decimal
    Private mespecie As String
    Private mnumcheque As String
    ''' <summary>
    ''' Only Buscar computes this overdue total, and both loaders reset it to 0. No write method
    ''' sends it to the table.
    ''' </summary>
    Private mmontante As Decimal
    ''' <summary>
    ''' Gravar and Editar do not include this field. GravarCodBarras is the only method that stores
    ''' it, together with mlinhadigitavel.
    ''' </summary>
    Private mcodbarras As String
    Private mlinhadigitavel As String


    ''' <summary>
    ''' Key used in the WHERE clause of Editar and Excluir. Gravar does not send it, so after an
    ''' insert it keeps whatever the caller set until a loader refreshes it.
    ''' </summary>
    Public Property idcc() As Integer
        Get
            Return midcc
        End Get
        Set(Valor As Integer)
            midcc = Valor
        End Set
    End Property
    Public Property idpessoa() As Integer
        Get
            Return midpessoa
        End Get
        Set(Valor As Integer)
            midpessoa = Valor
        End Set
    End Property
    Public Property idos() As Integer
        Get
            Return midos
        End Get
        Set(Valor As Integer)
            midos = Valor
        End Set
    End Property
    Public Property idchamado() As Integer
        Get
            Return midchamado
        End Get
        Set(Valor As Integer)
            midchamado = Valor
        End Set
    End Property
    Public Property idorcamento() As Integer
        Get
            Return midorcamento
        End Get
        Set(Valor As Integer)
            midorcamento = Valor
        End Set
    End Property
    Public Property idpedido() As Integer
        Get
            Return midpedido
        End Get
        Set(Valor As Integer)
            midpedido = Valor
        End Set
    End Property
    Public Property idpostodecoleta() As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(Valor As Integer)
            midpostodecoleta = Valor
        End Set
    End Property
    Public Property datalancamento() As Date
        Get
            Return mdatalancamento
        End Get
        Set(Valor As Date)
            mdatalancamento = Valor
        End Set
    End Property
    Public Property horalancamento() As String
        Get
            Return mhoralancamento
        End Get
        Set(Valor As String)
            mhoralancamento = Valor
        End Set
    End Property
    ''' <summary>
    ''' Base amount. Buscar's overdue total and the reports' total column both start from this
    ''' value.
    ''' </summary>
    Public Property valor() As Decimal
        Get
            Return mvalor
        End Get
        Set(Valor As Decimal)
            mvalor = Valor
        End Set
    End Property
    Public Property tipo() As String
        Get
            Return mtipo
        End Get
        Set(Valor As String)
            mtipo = Valor
        End Set
    End Property
    Public Property tipodoc() As Integer
        Get
            Return mtipodoc
        End Get
        Set(Valor As Integer)
            mtipodoc = Valor
        End Set
    End Property
    Public Property numerodoc() As String
        Get
            Return mnumerodoc
        End Get
        Set(Valor As String)
            mnumerodoc = Valor
        End Set
    End Property
    Public Property datadoc() As Date
        Get
            Return mdatadoc
        End Get
        Set(Valor As Date)
            mdatadoc = Valor
        End Set
    End Property
    Public Property historico() As String
        Get
            Return mhistorico
        End Get
        Set(Valor As String)
            mhistorico = Valor
        End Set
    End Property
    ''' <summary>
    ''' Due date. Buscar compares it with Today, the searches filter date ranges on it and the
    ''' reports sort by it. EditaParcela and clonarConta are the methods that change it on an
    ''' existing entry.
    ''' </summary>
    Public Property vencimento() As Date
        Get
            Return mvencimento
        End Get
        Set(Valor As Date)
            mvencimento = Valor
        End Set
    End Property
    Public Property descontoperc() As Decimal
        Get
            Return mdescontoperc
        End Get
        Set(Valor As Decimal)
            mdescontoperc = Valor
        End Set
    End Property
    Public Property multaperc() As Decimal
        Get
            Return mmultaperc
        End Get
        Set(Valor As Decimal)
            mmultaperc = Valor
        End Set
    End Property
    ''' <summary>
    ''' No method in this class computes it. It enters the report total and is written by Gravar and
    ''' by Editar's payment block.
    ''' </summary>
    Public Property atualizacao() As Decimal
        Get
            Return matualizacao
        End Get
        Set(Valor As Decimal)
            matualizacao = Valor
        End Set
    End Property
    ''' <summary>
    ''' Loaded from the table, then overwritten in memory by Buscar when the entry is overdue and
    ''' jurosperc is positive. Editar stores it only as part of the payment block.
    ''' </summary>
    Public Property juros() As Decimal
        Get
            Return mjuros
        End Get
        Set(Valor As Decimal)
            mjuros = Valor
        End Set
    End Property
    ''' <summary>
    ''' Loaded from the table, then replaced in memory by Buscar when the entry is overdue and
    ''' multaperc is positive. It is persisted under the same conditions as juros.
    ''' </summary>
    Public Property multa() As Decimal
        Get
            Return mmulta
        End Get
        Set(Valor As Decimal)
            mmulta = Valor
        End Set
    End Property
    Public Property valorpago() As Decimal
        Get
            Return mvalorpago
        End Get
        Set(Valor As Decimal)
            mvalorpago = Valor
        End Set
    End Property
    Public Property datapgamento() As Date
        Get
            Return mdatapgamento
        End Get
        Set(Valor As Date)
            mdatapgamento = Valor
        End Set
    End Property
    Public Property idcontabil() As Integer
        Get
            Return midcontabil
        End Get
        Set(Valor As Integer)
            midcontabil = Valor
        End Set
    End Property
    Public Property idespecie() As Integer
        Get
            Return midespecie
        End Get
        Set(Valor As Integer)
            midespecie = Valor
        End Set
    End Property
    ''' <summary>
    ''' clonarConta fills this column in the copy with the month and year of the new vencimento.
    ''' </summary>
    Public Property referencia() As String
        Get
            Return mreferencia
        End Get
        Set(Valor As String)
            mreferencia = Valor
        End Set
    End Property
    Public Property nossonumero() As String
        Get
            Return mnossonumero
        End Get
        Set(Valor As String)
            mnossonumero = Valor
        End Set
    End Property
    Public Property banco() As String
        Get
            Return mbanco
        End Get
        Set(Valor As String)
            mbanco = Valor
        End Set
    End Property
    Public Property formacobranca() As Integer
        Get
            Return mformacobranca
        End Get
        Set(Valor As Integer)
            mformacobranca = Valor
        End Set
    End Property
    Public Property observacao() As String
        Get
            Return mobservacao
        End Get
        Set(Valor As String)
            mobservacao = Valor
        End Set
    End Property
    Public Property operacao() As String
        Get
            Return moperacao
        End Get
        Set(Valor As String)
            moperacao = Valor
        End Set
    End Property
    ''' <summary>
    ''' Installment number. Together with tipodoc, numerodoc and tipo it forms the key that
    ''' BuscarDuplicado searches for, and clonarConta replaces it in the copy.
    ''' </summary>
    Public Property parcela() As Integer
        Get
            Return mParcela
        End Get
        Set(Valor As Integer)
            mParcela = Valor
        End Set
    End Property
    ''' <summary>
    ''' Subtracted in the report queries' total column. Buscar's montante does not use it.
    ''' </summary>
    Public Property desconto() As Decimal
        Get
            Return mDesconto
        End Get
        Set(Valor As Decimal)
            mDesconto = Valor
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes mcodbanco. Buscar loads it from the idbanco column.
    ''' </summary>
    Public Property idbanco() As Integer
        Get
            Return mcodbanco
        End Get
        Set(Valor As Integer)
            mcodbanco = Valor
        End Set
    End Property
    Public Property tipobaixa() As Integer
        Get
            Return mtipobaixa
        End Get
        Set(Valor As Integer)
            mtipobaixa = Valor
        End Set
    End Property

    Public Property formapagamento() As Integer
        Get
            Return mformapagamento
        End Get
        Set(Valor As Integer)
            mformapagamento = Valor
        End Set
    End Property
    Public Property jurosperc() As Decimal
        Get
            Return mjurosperc
        End Get
        Set(Valor As Decimal)
            mjurosperc = Valor
        End Set
    End Property
    Public Property especie() As String
        Get
            Return mespecie
        End Get
        Set(Valor As String)
            mespecie = Valor
        End Set
    End Property
    Public Property numcheque() As String
        Get
            Return mnumcheque
        End Get
        Set(Valor As String)
            mnumcheque = Valor
        End Set
    End Property
    Public Property montante() As Decimal
        Get
            Return mmontante
        End Get
        Set(Valor As Decimal)
            mmontante = Valor
        End Set
    End Property
    Public Property codbarras() As String
        Get
            Return mcodbarras
        End Get
        Set(Valor As String)
            mcodbarras = Valor
        End Set
    End Property

    Public Property linhadigitavel() As String
        Get
            Return mlinhadigitavel
        End Get
        Set(Valor As String)
            mlinhadigitavel = Valor
        End Set
    End Property

    ''' <summary>
    ''' Dim at class level declares a private field. It holds a row count even though it is typed
    ''' Double.
    ''' </summary>
    Dim mNumRegistros As Double
    ''' <summary>
    ''' Buscar and BuscarDuplicado set this to the number of matching rows, even though they load
    ''' only the first one. Callers test it for zero to know whether the fields were refreshed.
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
    ''' Returns an empty string for Nothing or "", and otherwise the text escaped by
    ''' MySqlHelper.EscapeString so it can sit inside single quotes. It adds no quotes itself, so
    ''' every caller wraps the result in quotes.
    ''' </summary>
    Private Shared Function TextoSql(Texto As String) As String
        If String.IsNullOrEmpty(Texto) Then
            Return ""
        End If
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Texto)
    End Function

    ''' <summary>
    ''' Sorts idcc descending and keeps one row, so the result is the highest idcc currently stored.
    ''' When RetornarIdNumerico gives 0, the function returns 1 instead, so a caller never receives
    ''' 0.
    ''' </summary>
    Public Function BuscarCod() As Integer

        Dim Sql, CriterioDeBusca As String
        CriterioDeBusca = "Select idcc " &
                        "From jalnenex.tbcontacorrente " &
                        "order by idcc desc " &
                        "limit 1"
        Sql = CriterioDeBusca
        BuscarCod = 0
        Dim Db As New clsDados

        BuscarCod = Db.RetornarIdNumerico(Sql)
        If BuscarCod = 0 Then
            BuscarCod = 1
        End If
    End Function

    ''' <summary>
    ''' Loads the first row where the column named by Campo equals ValorAProcurar and tipo equals
    ''' pTipo, then computes late charges for an unpaid overdue entry. Campo is inserted exactly as
    ''' given, so it must be a valid column name.
    ''' </summary>
    Sub Buscar(Campo As String, ValorAProcurar As Object, pTipo As String)

        Dim Sql As String


        ' Calling GetType on Nothing throws before any query runs, so a value must always be
        ' passed. Only String and Char values are quoted; every other type is concatenated bare.
        Dim t As Type = ValorAProcurar.GetType()
        If t.ToString() = "System.String" Or t.ToString = "System.Char" Then
            ' Doubled quotes are collapsed and one surrounding pair is stripped before escaping.
            ' Traced: "'a''b'" becomes "'a'b'", then "a'b", and TextoSql then escapes the inner
            ' quote.
            Dim Texto As String = CStr(ValorAProcurar).Replace("''", "'")
            If Texto.Length >= 2 AndAlso Texto.StartsWith("'") AndAlso Texto.EndsWith("'") Then
                Texto = Texto.Substring(1, Texto.Length - 2)
            End If
            ' Example: Campo "numerodoc", value "A1" and pTipo "R" give Where numerodoc='A1' and
            ' tipo='R'.
            Sql = "Select * From jalnenex.tbcontacorrente Where " & Campo & "='" & TextoSql(Texto) & "' and tipo='" & TextoSql(pTipo) & "'"
        Else
            ' Example: Campo "idcc", value 25 and pTipo "P" give Where idcc=25 and tipo='P'.
            Sql = "Select * From jalnenex.tbcontacorrente Where " & Campo & "=" & ValorAProcurar & " and tipo='" & TextoSql(pTipo) & "'"
        End If
        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Sql)
        ' Holds the full row count, although only Rows(0) is read below.
        mNumRegistros = Ds.Tables(0).Rows.Count
        ' Reset before the count check, so montante reads 0 whenever no row is found or the entry
        ' is not overdue.
        montante = 0
        If mNumRegistros > 0 Then
            ' These numeric fields and the two barcode strings are cleared first, so a NULL column
            ' leaves 0 or "". Every other field keeps its previous value when its column is NULL,
            ' which matters when one object is reused for several lookups.
            valor = 0
            descontoperc = 0
            multaperc = 0
            atualizacao = 0
            juros = 0
            multa = 0
            valorpago = 0
            parcela = 0
            desconto = 0
            codbarras = ""
            linhadigitavel = ""
            ' Faz a carga do objeto
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idcc"))) Then
                idcc = Ds.Tables(0).Rows(0).Item("idcc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idpessoa"))) Then
                idpessoa = Ds.Tables(0).Rows(0).Item("idpessoa")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idos"))) Then
                idos = Ds.Tables(0).Rows(0).Item("idos")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idchamado"))) Then
                idchamado = Ds.Tables(0).Rows(0).Item("idchamado")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idorcamento"))) Then
                idorcamento = Ds.Tables(0).Rows(0).Item("idorcamento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idpedido"))) Then
                idpedido = Ds.Tables(0).Rows(0).Item("idpedido")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idpostodecoleta"))) Then
                idpostodecoleta = Ds.Tables(0).Rows(0).Item("idpostodecoleta")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("datalancamento"))) Then
                datalancamento = Ds.Tables(0).Rows(0).Item("datalancamento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("horalancamento"))) Then
                horalancamento = Ds.Tables(0).Rows(0).Item("horalancamento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("valor"))) Then
                valor = Ds.Tables(0).Rows(0).Item("valor")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("tipo"))) Then
                tipo = Ds.Tables(0).Rows(0).Item("tipo")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("tipodoc"))) Then
                tipodoc = Ds.Tables(0).Rows(0).Item("tipodoc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("numerodoc"))) Then
                numerodoc = Ds.Tables(0).Rows(0).Item("numerodoc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("datadoc"))) Then
                datadoc = Ds.Tables(0).Rows(0).Item("datadoc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("historico"))) Then
                historico = Ds.Tables(0).Rows(0).Item("historico")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("vencimento"))) Then
                vencimento = Ds.Tables(0).Rows(0).Item("vencimento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("descontoperc"))) Then
                descontoperc = Ds.Tables(0).Rows(0).Item("descontoperc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("multaperc"))) Then
                multaperc = Ds.Tables(0).Rows(0).Item("multaperc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("atualizacao"))) Then
                atualizacao = Ds.Tables(0).Rows(0).Item("atualizacao")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("juros"))) Then
                juros = Ds.Tables(0).Rows(0).Item("juros")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("multa"))) Then
                multa = Ds.Tables(0).Rows(0).Item("multa")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("valorpago"))) Then
                valorpago = Ds.Tables(0).Rows(0).Item("valorpago")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("datapgamento"))) Then
                datapgamento = Ds.Tables(0).Rows(0).Item("datapgamento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idcontabil"))) Then
                idcontabil = Ds.Tables(0).Rows(0).Item("idcontabil")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idespecie"))) Then
                idespecie = Ds.Tables(0).Rows(0).Item("idespecie")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("referencia"))) Then
                referencia = Ds.Tables(0).Rows(0).Item("referencia")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("nossonumero"))) Then
                nossonumero = Ds.Tables(0).Rows(0).Item("nossonumero")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("banco"))) Then
                banco = Ds.Tables(0).Rows(0).Item("banco")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("formacobranca"))) Then
                formacobranca = Ds.Tables(0).Rows(0).Item("formacobranca")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("observacao"))) Then
                observacao = Ds.Tables(0).Rows(0).Item("observacao")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("operacao"))) Then
                operacao = Ds.Tables(0).Rows(0).Item("operacao")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("desconto"))) Then
                desconto = Ds.Tables(0).Rows(0).Item("desconto")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("parcela"))) Then
                parcela = Ds.Tables(0).Rows(0).Item("parcela")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idbanco"))) Then
                idbanco = Ds.Tables(0).Rows(0).Item("idbanco")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("tipobaixa"))) Then
                tipobaixa = Ds.Tables(0).Rows(0).Item("tipobaixa")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("formapagamento"))) Then
                formapagamento = Ds.Tables(0).Rows(0).Item("formapagamento")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("jurosperc"))) Then
                jurosperc = Ds.Tables(0).Rows(0).Item("jurosperc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("especie"))) Then
                especie = Ds.Tables(0).Rows(0).Item("especie")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("numcheque"))) Then
                numcheque = Ds.Tables(0).Rows(0).Item("numcheque")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("codbarras"))) Then
                codbarras = Ds.Tables(0).Rows(0).Item("codbarras")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("linhadigitavel"))) Then
                linhadigitavel = Ds.Tables(0).Rows(0).Item("linhadigitavel")
            End If
            '--------------------------------------------------------------------------------
            If valorpago = 0 And vencimento < Today Then
                Dim JurosD As Double = 0
                Dim valorD As Double = 0
                Dim PercJurosD As Double = 0
                Dim dias As Integer = 0
                Dim Totalmoradia As Double = 0
                Dim MultaD As Double = 0

                ' The calculation runs in Double, and its results are assigned back to the Decimal
                ' properties.
                valorD = valor

                ' Whole calendar days between the due date and today. The count is positive here
                ' because of the condition above.
                dias = DateDiff("d", vencimento, Today)

                ' Example: valor 300, jurosperc 3 and 10 days late give PercJurosD 0.001 and
                ' JurosD 300 × 0.001 × 10 = 3. When jurosperc is 0, juros keeps its loaded value
                ' but JurosD stays 0, so that stored juros is left out of montante.
                If jurosperc > 0 Then
                    PercJurosD = (jurosperc / 30) / 100
                    JurosD = valorD * PercJurosD * dias
                    juros = JurosD
                End If

                ' With multaperc 2 on the same 300, MultaD is 6. The multa is a flat percentage
                ' and does not grow with dias.
                If multaperc > 0 Then
                    MultaD = (valorD) * (multaperc / 100)
                    multa = MultaD
                End If

                ' Continuing the example, 300 + 6 + 3 = 309. atualizacao and desconto are not part
                ' of this total, unlike the report queries' total column.
                Totalmoradia = (valorD) + MultaD + JurosD


                ' A total of zero or less leaves montante at the 0 set earlier.
                If Totalmoradia > 0 Then
                    montante = Totalmoradia
                End If
            End If

        End If
    End Sub

    ' Rotina para gravar um item novo
    Public Sub Gravar()
        ' Builds one INSERT from the current fields. The column list and the VALUES list are
        ' appended in the same order and must stay paired, so a new column needs an entry at the
        ' same position in both. idcc, codbarras and linhadigitavel are not sent; the barcode pair
        ' is stored through GravarCodBarras.
        Dim Comando As New Text.StringBuilder

        Comando.Append("insert into jalnenex.tbcontacorrente ")
        Comando.Append(" (")
        Comando.Append("idpessoa")
        Comando.Append(", ")
        Comando.Append("idos")
        Comando.Append(", ")
        Comando.Append("idchamado")
        Comando.Append(", ")
        Comando.Append("idorcamento")
        Comando.Append(", ")
        Comando.Append("idpedido")
        Comando.Append(", ")
        Comando.Append("idpostodecoleta")
        Comando.Append(", ")
        Comando.Append("datalancamento")
        Comando.Append(", ")
        Comando.Append("horalancamento")
        Comando.Append(", ")
        Comando.Append("valor")
        Comando.Append(", ")
        Comando.Append("tipo")
        Comando.Append(", ")
        Comando.Append("tipodoc")
        Comando.Append(", ")
        Comando.Append("numerodoc")
        Comando.Append(", ")
        Comando.Append("datadoc")
        Comando.Append(", ")
        Comando.Append("historico")
        Comando.Append(", ")
        Comando.Append("vencimento")
        Comando.Append(", ")
        Comando.Append("descontoperc")
        Comando.Append(", ")
        Comando.Append("multaperc")
        Comando.Append(", ")
        Comando.Append("atualizacao")
        Comando.Append(", ")
        Comando.Append("juros")
        Comando.Append(", ")
        Comando.Append("multa")
        Comando.Append(", ")
        Comando.Append("valorpago")
        Comando.Append(", ")
        Comando.Append("datapgamento")
        Comando.Append(", ")
        Comando.Append("idcontabil")
        Comando.Append(", ")
        Comando.Append("idespecie")
        Comando.Append(", ")
        Comando.Append("referencia")
        Comando.Append(", ")
        Comando.Append("nossonumero")
        Comando.Append(", ")
        Comando.Append("banco")
        Comando.Append(", ")
        Comando.Append("formacobranca")
        Comando.Append(", ")
        Comando.Append("observacao")
        Comando.Append(", ")
        Comando.Append("parcela")
        Comando.Append(", ")
        Comando.Append("desconto")
        Comando.Append(", ")
        Comando.Append("operacao")
        Comando.Append(", ")
        Comando.Append("idbanco")
        Comando.Append(", ")
        Comando.Append("tipobaixa")
        Comando.Append(", ")
        Comando.Append("formapagamento")
        Comando.Append(", ")
        Comando.Append("jurosperc")
        Comando.Append(", ")
        Comando.Append("especie")
        Comando.Append(", ")
        Comando.Append("numcheque")
        Comando.Append(") ")


        ' Cria o insert com os dados a serem gravados
        Comando.Append(" VALUES (")
        ' Integer fields are written bare, so a field that was never set is stored as 0, not NULL.
        Comando.Append("" & midpessoa & "")
        Comando.Append(", ")
        Comando.Append("" & midos & "")
        Comando.Append(", ")
        Comando.Append("" & midchamado & "")
        Comando.Append(", ")
        Comando.Append("" & midorcamento & "")
        Comando.Append(", ")
        Comando.Append("" & midpedido & "")
        Comando.Append(", ")
        Comando.Append("" & midpostodecoleta & "")
        Comando.Append(", ")
        ' Dates go through FormatoDataSql and are appended without added quotes, so that helper's
        ' result forms the whole value in the statement.
        Dim Data As Object = mdatalancamento
        Comando.Append("" & FormatoDataSql(Data) & "")
        Comando.Append(", ")
        ' Keeps the first five characters of horalancamento. Single quotes are removed before
        ' escaping, so text with an apostrophe is stored without it.
        Comando.Append("'" & TextoSql(Replace(Mid(mhoralancamento, 1, 5), "'", "")) & "'")
        Comando.Append(", ")
        ' Decimal.ToString follows the current culture, so the text handed to FormatoDecimalSql
        ' may carry a comma as the decimal separator. Its result is appended unquoted.
        Dim v As String = mvalor.ToString()
        v = FormatoDecimalSql(v)
        Comando.Append("" & v & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mtipo, "'", "")) & "'")
        Comando.Append(", ")
        ' tipodoc is written inside quotes here, while Editar writes the same column unquoted.
        Comando.Append("'" & Replace(mtipodoc, "", "") & "'")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mnumerodoc, "'", "")) & "'")
        Comando.Append(", ")
        Dim Data1 As Object = mdatadoc
        Comando.Append("" & FormatoDataSql(Data1) & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mhistorico, "'", "")) & "'")
        Comando.Append(", ")
        Dim Data3 As Object = mvencimento
        Comando.Append("" & FormatoDataSql(Data3) & "")
        Comando.Append(", ")
        ' -------------------------------------
        Dim v1 As String = mdescontoperc.ToString()
        v1 = FormatoDecimalSql(v1)
        Comando.Append("" & v1 & "")
        Comando.Append(", ")
        Dim v8 As String = mmultaperc.ToString()
        v8 = FormatoDecimalSql(v8)
        Comando.Append("" & v8 & "")
        Comando.Append(", ")
        Dim v3 As String = matualizacao.ToString()
        v3 = FormatoDecimalSql(v3)
        Comando.Append("" & v3 & "")
        Comando.Append(", ")
        Dim v4 As String = mjuros.ToString()
        v4 = FormatoDecimalSql(v4)
        Comando.Append("" & v4 & "")
        Comando.Append(", ")
        Dim v5 As String = mmulta.ToString()
        v5 = FormatoDecimalSql(v5)
        Comando.Append("" & v5 & "")
        Comando.Append(", ")
        Dim v7 As String = mvalorpago.ToString()
        v7 = FormatoDecimalSql(v7)
        Comando.Append("" & v7 & "")
        Comando.Append(", ")
        ' datapgamento is always written. For an entry whose date was never set, the field holds
        ' the Date default value.
        Dim Data4 As Object = mdatapgamento
        Comando.Append("" & FormatoDataSql(Data4) & "")
        Comando.Append(", ")
        Comando.Append("" & midcontabil & "")
        Comando.Append(", ")
        Comando.Append("" & midespecie & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mreferencia, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mnossonumero, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mbanco, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("" & mformacobranca & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mobservacao, "'", "")) & "'")
        Comando.Append(", ")
        ' parcela, desconto and operacao follow observacao here, matching their positions in the
        ' column list.
        Comando.Append("" & mParcela & "")
        Comando.Append(", ")
        Dim v2 As String = mDesconto.ToString()
        v2 = FormatoDecimalSql(v2)
        Comando.Append("" & v2 & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(moperacao, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("" & mcodbanco & "")
        Comando.Append(", ")
        Comando.Append("" & mtipobaixa & "")
        Comando.Append(", ")
        Comando.Append("" & mformapagamento & "")
        Comando.Append(", ")
        Dim v6 As String = mjurosperc.ToString()
        v6 = FormatoDecimalSql(v6)
        Comando.Append("" & v6 & "")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mespecie, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("'" & TextoSql(Replace(mnumcheque, "'", "")) & "'")
        Comando.Append(");")

        ' Like every method in this class, the statement runs through a new clsDados instance.
        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub

    ''' <summary>
    ''' Updates the row whose idcc equals the idcc field. The base columns are always written, and
    ''' datalancamento, horalancamento, codbarras and linhadigitavel never are. Whether the payment
    ''' columns are written depends on valorpago and tipobaixa.
    ''' </summary>
    Public Sub Editar()
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 3 - Monta o comando UPDATE com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append("Update jalnenex.tbcontacorrente ")
        Comando.Append("set ")
        Comando.Append("idpessoa=")
        Comando.Append("" & midpessoa & "")
        Comando.Append(", ")
        Comando.Append("idos=")
        Comando.Append("" & midos & "")
        Comando.Append(", ")
        Comando.Append("idchamado=")
        Comando.Append("" & midchamado & "")
        Comando.Append(", ")
        Comando.Append("idorcamento=")
        Comando.Append("" & midorcamento & "")
        Comando.Append(", ")
        Comando.Append("idpedido=")
        Comando.Append("" & midpedido & "")
        Comando.Append(", ")
        Comando.Append("idpostodecoleta=")
        Comando.Append("" & midpostodecoleta & "")
        Comando.Append(", ")
        ' Decimals are formatted the same way as in Gravar: culture text passed through
        ' FormatoDecimalSql, then appended unquoted.
        Dim v As String = mvalor.ToString()
        v = FormatoDecimalSql(v)
        Comando.Append("valor=")
        Comando.Append("" & v & "")
        Comando.Append(", ")
        Comando.Append("tipo=")
        Comando.Append("'" & TextoSql(Replace(mtipo, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("tipodoc=")
        Comando.Append("" & mtipodoc & "")
        Comando.Append(", ")
        Comando.Append("numerodoc=")
        Comando.Append("'" & TextoSql(Replace(mnumerodoc, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("datadoc=")
        Comando.Append("" & FormatoDataSql(mdatadoc) & "")
        Comando.Append(", ")
        Comando.Append("historico=")
        Comando.Append("'" & TextoSql(Replace(mhistorico, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("vencimento=")
        Comando.Append(FormatoDataSql(mvencimento))
        Comando.Append(", ")
        Dim v1 As String = mdescontoperc.ToString
        v1 = FormatoDecimalSql(v1)
        Comando.Append("descontoperc=")
        Comando.Append("" & v1 & "")
        Comando.Append(", ")
        Dim v2 As String = mmultaperc.ToString
        v2 = FormatoDecimalSql(v2)
        Comando.Append("multaperc=")
        Comando.Append("" & v2 & "")
        Comando.Append(", ")
        Dim v9 As String = mjurosperc.ToString
        v9 = FormatoDecimalSql(v9)
        Comando.Append("jurosperc=")
        Comando.Append("" & v9 & "")
        Comando.Append(", ")
        Comando.Append("idcontabil=")
        Comando.Append("" & midcontabil & "")
        Comando.Append(", ")
        Comando.Append("idespecie=")
        Comando.Append("" & midespecie & "")
        Comando.Append(", ")
        Comando.Append("referencia=")
        Comando.Append("'" & TextoSql(Replace(mreferencia, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("nossonumero=")
        Comando.Append("'" & TextoSql(Replace(mnossonumero, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("banco=")
        Comando.Append("'" & TextoSql(Replace(mbanco, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("formacobranca=")
        Comando.Append("" & mformacobranca & "")
        Comando.Append(", ")
        Comando.Append("observacao=")
        Comando.Append("'" & TextoSql(Replace(mobservacao, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("parcela=")
        Comando.Append("" & mParcela & "")
        Comando.Append(", ")
        Dim v11 As String = mDesconto.ToString()
        v11 = FormatoDecimalSql(v11)
        Comando.Append("desconto=")
        Comando.Append("" & v11 & "")
        Comando.Append(", ")
        Comando.Append("operacao=")
        Comando.Append("'" & TextoSql(Replace(moperacao, "'", "")) & "'")

        ' Decimal.ToString never yields an empty string, so this outer test always passes and the
        ' inner comparison decides the branch. CDbl parses the culture-formatted text back, so any
        ' positive valorpago takes the first branch.
        If mvalorpago.ToString <> "" Then
            If CDbl(mvalorpago.ToString) > 0 Then
                ' Positive valorpago: the payment data is written together with the juros and
                ' multa that Buscar may have computed, such as 3 and 6 in its overdue example.
                Comando.Append(", ")
                Dim v6 As String = mvalorpago.ToString()
                v6 = FormatoDecimalSql(v6)
                Comando.Append("valorpago=")
                Comando.Append("" & v6 & "")
                Comando.Append(", ")
                Dim v3 As String = matualizacao.ToString()
                v3 = FormatoDecimalSql(v3)
                Comando.Append("atualizacao=")
                Comando.Append("" & v3 & "")
                Comando.Append(", ")
                Dim v4 As String = mjuros.ToString()
                v4 = FormatoDecimalSql(v4)
                Comando.Append("juros=")
                Comando.Append("" & v4 & "")
                Comando.Append(", ")
                Dim v5 As String = mmulta.ToString()
                v5 = FormatoDecimalSql(v5)
                Comando.Append("multa=")
                Comando.Append("" & v5 & "")
                Comando.Append(", ")
                Comando.Append("datapgamento=")
                Comando.Append("" & FormatoDataSql(mdatapgamento) & "")
                Comando.Append(", ")
                Comando.Append("idbanco=")
                Comando.Append("" & mcodbanco & "")
                Comando.Append(", ")
                Comando.Append("tipobaixa=")
                Comando.Append("" & mtipobaixa & "")
                Comando.Append(", ")
                Comando.Append("formapagamento=")
                Comando.Append("" & mformapagamento & "")
                Comando.Append(", ")
                Comando.Append("especie=")
                Comando.Append("'" & TextoSql(Replace(mespecie, "'", "")) & "'")
                Comando.Append(", ")
                Comando.Append("numcheque=")
                Comando.Append("'" & TextoSql(Replace(mnumcheque, "'", "")) & "'")
            Else
                ' With valorpago zero, tipobaixa -1 still writes the whole payment block,
                ' including the zero valorpago.
                If mtipobaixa = -1 Then
                    Comando.Append(", ")
                    Dim v7 As String = mvalorpago.ToString()
                    v7 = FormatoDecimalSql(v7)
                    Comando.Append("valorpago=")
                    Comando.Append("" & v7 & "")
                    Comando.Append(", ")
                    Dim v8 As String = matualizacao.ToString()
                    v8 = FormatoDecimalSql(v8)
                    Comando.Append("atualizacao=")
                    Comando.Append("" & v8 & "")
                    Comando.Append(", ")
                    Dim v12 As String = mjuros.ToString()
                    v12 = FormatoDecimalSql(v12)
                    Comando.Append("juros=")
                    Comando.Append("" & v12 & "")
                    Comando.Append(", ")
                    Dim v10 As String = mmulta.ToString()
                    v10 = FormatoDecimalSql(v10)
                    Comando.Append("multa=")
                    Comando.Append("" & v10 & "")
                    Comando.Append(", ")
                    Comando.Append("datapgamento=")
                    Comando.Append("" & FormatoDataSql(mdatapgamento) & "")
                    Comando.Append(", ")
                    Comando.Append("idbanco=")
                    Comando.Append("" & mcodbanco & "")
                    Comando.Append(", ")
                    Comando.Append("tipobaixa=")
                    Comando.Append("" & mtipobaixa & "")
                    Comando.Append(", ")
                    Comando.Append("formapagamento=")
                    Comando.Append("" & mformapagamento & "")
                    Comando.Append(", ")
                    Comando.Append("especie=")
                    Comando.Append("'" & TextoSql(Replace(mespecie, "'", "")) & "'")
                    Comando.Append(", ")
                    Comando.Append("numcheque=")
                    Comando.Append("'" & TextoSql(Replace(mnumcheque, "'", "")) & "'")
                End If
                ' Whenever valorpago is not above zero, datapgamento is set from
                ' FormatoDataSql(""), whatever tipobaixa holds.
                Comando.Append(", ")
                Comando.Append("datapgamento=")
                Comando.Append("" & FormatoDataSql("") & "")
            End If
        End If
        ' The row is chosen by the idcc field, so a loader or the caller must set it first.
        Comando.Append(" where idcc=")
        Comando.Append("" & midcc & "" & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' Changes only valor and vencimento, on the row given by pIdcc rather than the idcc field. A
    ''' caller can therefore set these two properties and apply them to any entry.
    ''' </summary>
    Public Sub EditaParcela(pIdcc As Integer)
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 3 - Monta o comando UPDATE com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append("Update jalnenex.tbcontacorrente ")
        Comando.Append("set ")
        Dim v As String = mvalor.ToString()
        v = FormatoDecimalSql(v)
        Comando.Append("valor=")
        Comando.Append("" & v & "")
        Comando.Append(", ")
        Comando.Append("vencimento=")
        Comando.Append("" & FormatoDataSql(mvencimento) & "")
        Comando.Append(" where idcc=")
        Comando.Append("" & pIdcc & "" & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the one row whose key equals the idcc field, whatever its payment state.
    ''' </summary>
    Public Sub Excluir()
        Dim Comando As New Text.StringBuilder

        Comando.Append("Delete From jalnenex.tbcontacorrente ")
        Comando.Append(" where idcc =")
        Comando.Append("" & midcc & "" & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes every row where the column named by pCampoChave equals pId and valorpago is 0, so
    ''' paid rows under the same key remain. For example, "idos" with 15 removes only the unpaid
    ''' entries of that idos.
    ''' </summary>
    Public Sub ExcluirMvAutomatico(pCampoChave As String, pId As Integer)
        Dim Comando As New Text.StringBuilder
        Comando.Append("Delete From jalnenex.tbcontacorrente ")
        Comando.Append(" where " & pCampoChave & "=")
        Comando.Append("" & pId & "")
        Comando.Append(" and valorpago = 0;")
        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' The condition is the three arguments joined by spaces: "idpedido", "=" and 42 give "where
    ''' idpedido = 42". Text values must arrive already quoted, and no valorpago test is added, so
    ''' paid rows are deleted as well.
    ''' </summary>
    Public Sub ExcluirContas(pCampo As String, pParametro As String, pValor As Object)

        Dim Comando As New Text.StringBuilder
        Comando.Append("Delete From jalnenex.tbcontacorrente ")
        Comando.Append("where " & pCampo & " ")
        Comando.Append("" & pParametro & " ")
        Comando.Append("" & pValor)
        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes every row matching both idos and idPessoa, whether paid or not.
    ''' </summary>
    Public Sub ExcluirComissao(pIdOs As Integer, pIdPessoa As Integer)
        Dim Comando As New Text.StringBuilder

        Comando.Append("Delete From jalnenex.tbcontacorrente ")
        Comando.Append(" where idos =")
        Comando.Append("" & pIdOs & " and idPessoa  = " & pIdPessoa & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
    ''' <summary>
    ''' Returns every column of the rows matching "Campo Parametro Valor", with no tipo condition
    ''' appended. Valor is inserted as given, so text must carry its own quotes.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 2 - Monta o comando SELECT com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append("Select * From jalnenex.tbcontacorrente ")
        Comando.Append("where " & Campo & " ")
        Comando.Append("" & Parametro & " ")
        Comando.Append("" & Valor)
        Dim Sql As String
        Sql = Comando.ToString

        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Comando.ToString)
        Return Ds
    End Function

    ''' <summary>
    ''' Receivable search: rows with tipo 'R', LEFT OUTER JOINed to the client, accounting-code and
    ''' especie tables. An entry without a matching client still appears, with NULL client columns.
    ''' </summary>
    Public Function PesquisarAReceber(Campo As String, Parametro As String, Valor As String, tipo As String, pVenctoInicial As String, pVenctoFinal As String, pidpostodecoleta As String) As DataSet
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 2 - Monta o comando SELECT com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append(" SELECT tbcontacorrente.idcc, tbcontacorrente.vencimento, tbcontacorrente.numerodoc, tbcontacorrente.historico, tbcontacorrente.tipodoc, tbcontacorrente.datadoc, tbcontacorrente.parcela, tbcontacorrente.valor,")
        Comando.Append("        tbclientes.nome, tbclientes.cpf, tbcodcontabil.descricao, tbcontacorrente.referencia, tbcontacorrente.multa, tbcontacorrente.juros, ")
        Comando.Append("        tbcontacorrente.atualizacao, tbcontacorrente.desconto, tbcontacorrente.valorpago, tbcontacorrente.datapgamento, tbespecies.descricao as descespecie, tbclientes.telefonecelular, tbclientes.email, tbclientes.idcliente ")
        Comando.Append(" FROM   (jalnenex.tbcontacorrente tbcontacorrente")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbclientes tbclientes ON tbcontacorrente.idpessoa=tbclientes.idcliente) ")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcontacorrente.idcontabil=tbcodcontabil.idcontabil")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbespecies tbespecies ON tbcontacorrente.idespecie=tbespecies.idespecie")
        ' The caller's criterion comes first. Example: "tbclientes.nome", "like" and "'%A%'" give
        ' WHERE tbclientes.nome like '%A%', followed by the conditions below.
        Comando.Append(" WHERE " & Campo & " ")
        Comando.Append("" & Parametro & " ")
        Comando.Append("" & Valor)
        ' The due-date range is added only when pVenctoInicial is not empty and Campo is not
        ' exactly "vencimento". "tbcontacorrente.vencimento" does not equal "vencimento", so it
        ' still gets the range. pVenctoFinal is read only in that case and must then be filled
        ' too.
        If pVenctoInicial <> "" Then
            If Campo <> "vencimento" Then
                Comando.Append(" and tbcontacorrente.tipo = 'R' and (tbcontacorrente.vencimento >= " & FormatoDataSql(pVenctoInicial) & " and tbcontacorrente.vencimento <= " & FormatoDataSql(pVenctoFinal) & ") ")
            Else
                Comando.Append(" and tbcontacorrente.tipo = 'R'")
            End If
        Else
            Comando.Append(" and tbcontacorrente.tipo = 'R'")
        End If
        ' An empty string adds no collection-point filter. Otherwise the value is inserted
        ' unquoted and must be numeric text.
        If pidpostodecoleta <> "" Then
            Comando.Append(" and tbcontacorrente.idpostodecoleta = " & pidpostodecoleta & " ")
        End If
        Dim Sql As String = Comando.ToString()

        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Sql)
        Return Ds

    End Function
    ''' <summary>
    ''' Payable counterpart of PesquisarAReceber, with tipo 'P' and the supplier table joined on
    ''' idfornecedor. It returns nomerazao, cpf and cnpj in place of the client columns, and no
    ''' phone, email or client id.
    ''' </summary>
    Public Function PesquisarAPagar(Campo As String, Parametro As String, Valor As String, tipo As String, pVenctoInicial As String, pVenctoFinal As String, pidpostodecoleta As String) As DataSet
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 2 - Monta o comando SELECT com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append(" SELECT tbcontacorrente.idcc, tbcontacorrente.vencimento, tbcontacorrente.numerodoc, tbcontacorrente.historico, tbcontacorrente.tipodoc, tbcontacorrente.datadoc, tbcontacorrente.parcela, tbcontacorrente.valor,")
        Comando.Append("        tbfornecedores.nomerazao, tbfornecedores.cpf, tbfornecedores.cnpj, tbcodcontabil.descricao, tbcontacorrente.referencia, tbcontacorrente.multa, tbcontacorrente.juros, ")
        Comando.Append("        tbcontacorrente.atualizacao, tbcontacorrente.desconto, tbcontacorrente.valorpago, tbcontacorrente.datapgamento, tbespecies.descricao as descespecie")
        Comando.Append(" FROM   (jalnenex.tbcontacorrente tbcontacorrente")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbfornecedores tbfornecedores ON tbcontacorrente.idpessoa=tbfornecedores.idfornecedor) ")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcontacorrente.idcontabil=tbcodcontabil.idcontabil")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbespecies tbespecies ON tbcontacorrente.idespecie=tbespecies.idespecie")
        Comando.Append(" WHERE " & Campo & " ")
        Comando.Append("" & Parametro & " ")
        Comando.Append("" & Valor)
        ' Applies the same date-range rule as the receivable search.
        If pVenctoInicial <> "" Then
            If Campo <> "vencimento" Then
                Comando.Append(" and tbcontacorrente.tipo = 'P' and (tbcontacorrente.vencimento >= " & FormatoDataSql(pVenctoInicial) & " and tbcontacorrente.vencimento <= " & FormatoDataSql(pVenctoFinal) & ") ")
            Else
                Comando.Append(" and tbcontacorrente.tipo = 'P'")
            End If
        Else
            Comando.Append(" and tbcontacorrente.tipo = 'P'")
        End If
        If pidpostodecoleta <> "" Then
            Comando.Append(" and tbcontacorrente.idpostodecoleta = " & pidpostodecoleta & " ")
        End If

        Dim Sql As String = Comando.ToString()
        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Comando.ToString)
        Return Ds

    End Function


    ''' <summary>
    ''' Payable report query. It adds a tipodoc label, a computed total and a payment-status filter
    ''' to the PesquisarAPagar conditions, aliases the supplier name as fornecedor and sorts by
    ''' vencimento.
    ''' </summary>
    Public Function impressaoAPagar(Campo As String, Parametro As String, Valor As String, tipo As String, pVenctoInicial As String, pVenctoFinal As String, pStatus As Integer, pidpostodecoleta As String) As DataSet
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 2 - Monta o comando SELECT com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append(" SELECT ")
        Comando.Append(" tbcontacorrente.idcc, ")
        Comando.Append(" tbcontacorrente.vencimento, ")
        Comando.Append(" tbcontacorrente.numerodoc, ")
        Comando.Append(" tbcontacorrente.historico, ")
        Comando.Append(" tbcontacorrente.tipodoc, ")
        ' The CASE maps tipodoc codes 0 to 3 to labels and any other code to 'Outros'. The tab
        ' before the first label is whitespace outside the quotes and does not change the value.
        Comando.Append("       case")
        Comando.Append("          when tbcontacorrente.tipodoc='0' then")
        Comando.Append(vbTab & "            'Outros'")
        Comando.Append("          when tbcontacorrente.tipodoc='1' then")
        Comando.Append("               'Nota Fiscal'")
        Comando.Append("          when tbcontacorrente.tipodoc='2' then")
        Comando.Append("               'Cupom'")
        Comando.Append("          when tbcontacorrente.tipodoc='3' then")
        Comando.Append("               'DANFe'")
        Comando.Append("          else")
        Comando.Append("               'Outros'")
        Comando.Append("       end")
        Comando.Append("       as tipodocumento,")
        Comando.Append(" tbcontacorrente.datadoc, ")
        Comando.Append(" tbcontacorrente.parcela, ")
        Comando.Append(" tbcontacorrente.valor,")
        Comando.Append(" tbfornecedores.nomerazao as fornecedor, ")
        Comando.Append(" tbfornecedores.cpf, ")
        Comando.Append(" tbfornecedores.cnpj, ")
        Comando.Append(" tbcodcontabil.descricao, ")
        Comando.Append(" tbcontacorrente.referencia, ")
        Comando.Append(" tbcontacorrente.multa, ")
        Comando.Append(" tbcontacorrente.juros, ")
        Comando.Append(" tbcontacorrente.atualizacao, ")
        Comando.Append(" tbcontacorrente.desconto, ")
        ' total is valor + atualizacao + juros + multa − desconto, e.g. 100 + 0 + 2 + 5 − 3 = 104.
        ' In MySQL, a NULL in any of these columns makes that row's total NULL.
        Comando.Append(" ((tbcontacorrente.valor+tbcontacorrente.atualizacao+tbcontacorrente.juros+tbcontacorrente.multa)-tbcontacorrente.desconto) as total, ")
        Comando.Append(" tbcontacorrente.valorpago, ")
        Comando.Append(" tbcontacorrente.datapgamento, ")
        Comando.Append(" tbespecies.descricao as descespecie")
        Comando.Append(" FROM   jalnenex.tbcontacorrente tbcontacorrente")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbfornecedores tbfornecedores ON tbcontacorrente.idpessoa=tbfornecedores.idfornecedor ")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcontacorrente.idcontabil=tbcodcontabil.idcontabil")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbespecies tbespecies ON tbcontacorrente.idespecie=tbespecies.idespecie")
        Comando.Append(" WHERE " & Campo & " ")
        Comando.Append("" & Parametro & " ")
        Comando.Append("" & Valor)
        If pVenctoInicial <> "" Then
            If Campo <> "vencimento" Then
                Comando.Append(" and tbcontacorrente.tipo = 'P' and (tbcontacorrente.vencimento >= " & FormatoDataSql(pVenctoInicial) & " and tbcontacorrente.vencimento <= " & FormatoDataSql(pVenctoFinal) & ") ")
            Else
                Comando.Append(" and tbcontacorrente.tipo = 'P'")
            End If
        Else
            Comando.Append(" and tbcontacorrente.tipo = 'P'")
        End If
        ' pStatus 0 keeps rows with a positive idcc, 1 keeps unpaid rows (valorpago 0) and 2 keeps
        ' paid rows (valorpago above 0). Any other value adds no status condition.
        If pStatus = 0 Then
            Comando.Append(" and tbcontacorrente.idcc > 0 ")
        ElseIf pStatus = 1 Then
            Comando.Append(" and tbcontacorrente.valorpago = 0 ")
        ElseIf pStatus = 2 Then
            Comando.Append(" and tbcontacorrente.valorpago > 0 ")
        End If

        If pidpostodecoleta <> "" Then
            Comando.Append(" and tbcontacorrente.idpostodecoleta = " & pidpostodecoleta & " ")
        End If
        ' Rows come out in due-date order for printing.
        Comando.Append(" order by tbcontacorrente.vencimento; ")

        Dim Sql As String = Comando.ToString()

        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Comando.ToString)
        Return Ds

    End Function
    ''' <summary>
    ''' Receivable report, built like impressaoAPagar but with tipo 'R' and the client table joined
    ''' on idcliente. The client name is aliased cliente, and there is no cnpj column.
    ''' </summary>
    Public Function impressaoAReceber(Campo As String, Parametro As String, Valor As String, tipo As String, pVenctoInicial As String, pVenctoFinal As String, pStatus As Integer, pidpostodecoleta As String) As DataSet
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 2 - Monta o comando SELECT com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append(" SELECT ")
        Comando.Append(" tbcontacorrente.idcc, ")
        Comando.Append(" tbcontacorrente.vencimento, ")
        Comando.Append(" tbcontacorrente.numerodoc, ")
        Comando.Append(" tbcontacorrente.historico, ")
        Comando.Append(" tbcontacorrente.tipodoc, ")
        Comando.Append("       case")
        Comando.Append("          when tbcontacorrente.tipodoc='0' then")
        Comando.Append(vbTab & "            'Outros'")
        Comando.Append("          when tbcontacorrente.tipodoc='1' then")
        Comando.Append("               'Nota Fiscal'")
        Comando.Append("          when tbcontacorrente.tipodoc='2' then")
        Comando.Append("               'Cupom'")
        Comando.Append("          when tbcontacorrente.tipodoc='3' then")
        Comando.Append("               'DANFe'")
        Comando.Append("          else")
        Comando.Append("               'Outros'")
        Comando.Append("       end")
        Comando.Append("       as tipodocumento,")
        Comando.Append(" tbcontacorrente.datadoc, ")
        Comando.Append(" tbcontacorrente.parcela, ")
        Comando.Append(" tbcontacorrente.valor,")
        Comando.Append(" tbclientes.nome as cliente, ")
        Comando.Append(" tbclientes.cpf, ")
        Comando.Append(" tbcodcontabil.descricao, ")
        Comando.Append(" tbcontacorrente.referencia, ")
        Comando.Append(" tbcontacorrente.multa, ")
        Comando.Append(" tbcontacorrente.juros, ")
        Comando.Append(" tbcontacorrente.atualizacao, ")
        Comando.Append(" tbcontacorrente.desconto, ")
        ' Uses the same total formula as the payable report, so the 104 example applies here too.
        Comando.Append(" ((tbcontacorrente.valor+tbcontacorrente.atualizacao+tbcontacorrente.juros+tbcontacorrente.multa)-tbcontacorrente.desconto) as total, ")
        Comando.Append(" tbcontacorrente.valorpago, ")
        Comando.Append(" tbcontacorrente.datapgamento, ")
        Comando.Append(" tbespecies.descricao as descespecie")
        Comando.Append(" FROM   jalnenex.tbcontacorrente tbcontacorrente")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbclientes tbclientes ON tbcontacorrente.idpessoa=tbclientes.idcliente ")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbcodcontabil tbcodcontabil ON tbcontacorrente.idcontabil=tbcodcontabil.idcontabil")
        Comando.Append("        LEFT OUTER JOIN jalnenex.tbespecies tbespecies ON tbcontacorrente.idespecie=tbespecies.idespecie")
        Comando.Append(" WHERE " & Campo & " ")
        Comando.Append("" & Parametro & " ")
        Comando.Append("" & Valor)
        If pVenctoInicial <> "" Then
            If Campo <> "vencimento" Then
                Comando.Append(" and tbcontacorrente.tipo = 'R' and (tbcontacorrente.vencimento >= " & FormatoDataSql(pVenctoInicial) & " and tbcontacorrente.vencimento <= " & FormatoDataSql(pVenctoFinal) & ") ")
            Else
                Comando.Append(" and tbcontacorrente.tipo = 'R'")
            End If
        Else
            Comando.Append(" and tbcontacorrente.tipo = 'R'")
        End If
        ' Uses the same status codes as the payable report: 0 all, 1 unpaid, 2 paid, any other
        ' value unfiltered.
        If pStatus = 0 Then
            Comando.Append(" and tbcontacorrente.idcc > 0 ")
        ElseIf pStatus = 1 Then
            Comando.Append(" and tbcontacorrente.valorpago = 0 ")
        ElseIf pStatus = 2 Then
            Comando.Append(" and tbcontacorrente.valorpago > 0 ")
        End If

        If pidpostodecoleta <> "" Then
            Comando.Append(" and tbcontacorrente.idpostodecoleta = " & pidpostodecoleta & " ")
        End If
        Comando.Append(" order by tbcontacorrente.vencimento; ")

        Dim Sql As String = Comando.ToString()

        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Comando.ToString)
        Return Ds

    End Function

    ''' <summary>
    ''' Stores only codbarras and linhadigitavel, on the row given by pIdCC. Single quotes are
    ''' stripped before escaping, as in the other writes.
    ''' </summary>
    Public Sub GravarCodBarras(pIdCC As Integer)
        Dim Comando As New Text.StringBuilder

        ' ------------------------------------------------------------------------------
        ' 3 - Monta o comando UPDATE com os valores passados por parametros
        ' ------------------------------------------------------------------------------
        Comando.Append("Update jalnenex.tbcontacorrente ")
        Comando.Append("set ")
        Comando.Append("codbarras=")
        Comando.Append("'" & TextoSql(Replace(mcodbarras, "'", "")) & "'")
        Comando.Append(", ")
        Comando.Append("linhadigitavel=")
        Comando.Append("'" & TextoSql(Replace(mlinhadigitavel, "'", "")) & "'")
        Comando.Append(" where idcc=")
        Comando.Append("" & pIdCC & "" & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub

    ' Pesquisa a existencia dessa conta na tbcontacorrente
    Sub BuscarDuplicado(ptipodoc As Integer, pNumeroDoc As String, pParcela As Integer, pTipo As String)

        ' Looks for entries with the same tipodoc, numerodoc, parcela and tipo. When one exists,
        ' NumRegistros is above 0 and idcc and valor come from the first match. When none exists,
        ' idcc and valor keep their previous values, so the count is the only reliable answer.
        Dim Sql, CriterioDeBusca As String
        CriterioDeBusca = "Select idcc, valor " &
                        "From jalnenex.tbcontacorrente " &
                        "Where tipodoc = " & ptipodoc & " and numerodoc = '" & TextoSql(pNumeroDoc) & "' and parcela = " & pParcela & " and tipo='" & TextoSql(pTipo) & "' "
        Sql = CriterioDeBusca
        Dim Ds As DataSet
        Dim Db As New clsDados
        Ds = Db.RetornarDataSet(Sql)
        mNumRegistros = Ds.Tables(0).Rows.Count
        ' Reset in both outcomes, so montante is 0 after this search.
        montante = 0
        If mNumRegistros > 0 Then
            valor = 0
            ' Faz a carga do objeto
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("idcc"))) Then
                idcc = Ds.Tables(0).Rows(0).Item("idcc")
            End If
            If Not (IsDBNull(Ds.Tables(0).Rows(0).Item("valor"))) Then
                valor = Ds.Tables(0).Rows(0).Item("valor")
            End If

        End If
        Ds.Dispose()
    End Sub
    ''' <summary>
    ''' Copies row pidcc into a new row with INSERT ... SELECT, replacing only parcela, vencimento
    ''' and referencia. Every other listed column is copied as it is, including valorpago,
    ''' datapgamento and the barcode fields, so cloning a paid entry yields a paid copy.
    ''' </summary>
    Public Sub clonarConta(pVencimento As Date, pParcela As Integer, pidcc As Integer)
        Dim Comando As New Text.StringBuilder

        Dim data_final As String

        ' referencia becomes the two-digit month, a slash and the four-digit year. A pVencimento
        ' in March gives "03/" followed by the year.
        data_final = pVencimento.Month.ToString("00") & "/" & pVencimento.Year.ToString("0000")

        ' The table has no jalnenex prefix here, so it resolves against the connection's default
        ' database, unlike the other statements in this class.
        Comando.AppendLine("INSERT INTO tbcontacorrente (")
        Comando.AppendLine("    idpostodecoleta,")
        Comando.AppendLine("    parcela,")
        Comando.AppendLine("    idpessoa,")
        Comando.AppendLine("    idos,")
        Comando.AppendLine("    idorcamento,")
        Comando.AppendLine("    idpedido,")
        Comando.AppendLine("    datalancamento,")
        Comando.AppendLine("    horalancamento,")
        Comando.AppendLine("    valor,")
        Comando.AppendLine("    tipo,")
        Comando.AppendLine("    tipodoc,")
        Comando.AppendLine("    numerodoc,")
        Comando.AppendLine("    datadoc,")
        Comando.AppendLine("    historico,")
        Comando.AppendLine("    idcontabil,")
        Comando.AppendLine("    referencia,")
        Comando.AppendLine("    nossonumero,")
        Comando.AppendLine("    idbanco,")
        Comando.AppendLine("    formacobranca,")
        Comando.AppendLine("    vencimento,")
        Comando.AppendLine("    descontoperc,")
        Comando.AppendLine("    multaperc,")
        Comando.AppendLine("    jurosperc,")
        Comando.AppendLine("    atualizacao,")
        Comando.AppendLine("    tipobaixa,")
        Comando.AppendLine("    multa,")
        Comando.AppendLine("    juros,")
        Comando.AppendLine("    desconto,")
        Comando.AppendLine("    valorpago,")
        Comando.AppendLine("    datapgamento,")
        Comando.AppendLine("    formapagamento,")
        Comando.AppendLine("    especie,")
        Comando.AppendLine("    numcheque,")
        Comando.AppendLine("    banco,")
        Comando.AppendLine("    observacao,")
        Comando.AppendLine("    operacao,")
        Comando.AppendLine("    idchamado,")
        Comando.AppendLine("    codbarras,")
        Comando.AppendLine("    linhadigitavel,")
        Comando.AppendLine("    idespecie,")
        ' idempresa is copied from the source row, although this class has no property for it.
        Comando.AppendLine("    idempresa")
        Comando.AppendLine(")")
        Comando.AppendLine("SELECT")
        Comando.AppendLine("    ot.idpostodecoleta,")
        ' The SELECT items must follow the INSERT column order. parcela is second in both, and
        ' referencia and vencimento sit at matching positions further down.
        Comando.AppendLine("    " & pParcela & ",")
        Comando.AppendLine("    ot.idpessoa,")
        Comando.AppendLine("    ot.idos,")
        Comando.AppendLine("    ot.idorcamento,")
        Comando.AppendLine("    ot.idpedido,")
        Comando.AppendLine("    ot.datalancamento,")
        Comando.AppendLine("    ot.horalancamento,")
        Comando.AppendLine("    ot.valor,")
        Comando.AppendLine("    ot.tipo,")
        Comando.AppendLine("    ot.tipodoc,")
        Comando.AppendLine("    ot.numerodoc,")
        Comando.AppendLine("    ot.datadoc,")
        Comando.AppendLine("    ot.historico,")
        Comando.AppendLine("    ot.idcontabil,")
        Comando.AppendLine("    '" & data_final & "',")
        Comando.AppendLine("    ot.nossonumero,")
        Comando.AppendLine("    ot.idbanco,")
        Comando.AppendLine("    ot.formacobranca,")
        Comando.AppendLine("    " & FormatoDataSql(pVencimento) & ",")
        Comando.AppendLine("    ot.descontoperc,")
        Comando.AppendLine("    ot.multaperc,")
        Comando.AppendLine("    ot.jurosperc,")
        Comando.AppendLine("    ot.atualizacao,")
        Comando.AppendLine("    ot.tipobaixa,")
        Comando.AppendLine("    ot.multa,")
        Comando.AppendLine("    ot.juros,")
        Comando.AppendLine("    ot.desconto,")
        Comando.AppendLine("    ot.valorpago,")
        Comando.AppendLine("    ot.datapgamento,")
        Comando.AppendLine("    ot.formapagamento,")
        Comando.AppendLine("    ot.especie,")
        Comando.AppendLine("    ot.numcheque,")
        Comando.AppendLine("    ot.banco,")
        Comando.AppendLine("    ot.observacao,")
        Comando.AppendLine("    ot.operacao,")
        Comando.AppendLine("    ot.idchamado,")
        Comando.AppendLine("    ot.codbarras,")
        Comando.AppendLine("    ot.linhadigitavel,")
        Comando.AppendLine("    ot.idespecie,")
        Comando.AppendLine("    ot.idempresa")
        ' When pidcc matches no row, the SELECT yields nothing and no row is inserted. idcc is
        ' absent from both lists, so the copy takes its key from the table.
        Comando.AppendLine("FROM tbcontacorrente AS ot Where ot.idcc = " & pidcc & ";")

        Dim Db As New clsDados
        Db.ExecutarComando(Comando.ToString)
    End Sub
End Class
