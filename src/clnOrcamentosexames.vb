''' <summary>
''' Holds one row of jalnenex.tborcamentosexames in private fields exposed as properties, and reads
''' and writes that row by building SQL strings that clsDados runs. Buscar, BuscarExame and Buscar2
''' run a SELECT, store the row count in NumRegistros and copy the first row's non-null columns into
''' the properties. Gravar, Editar, EditarValores and Excluir build INSERT, UPDATE or DELETE
''' statements from the current field values, so the properties must be set or loaded first, and the
''' last three target the row whose idorcamentoexame the instance currently holds. Pesquisar,
''' PesquisarLinhas, PesquisarGridExames and totalacobrarcliente build their WHERE clause from
''' caller-supplied column, operator and value text. PrecoDoExame prices an exam from convenio,
''' price-table and plan lookups, and the fields from idcliente onward are carried for callers
''' without being read or written by any SQL here.
''' </summary>
Public Class clnOrcamentosexames
    Private midorcamentoexame As Integer
    Private midorcamento As Integer
    Private midexame As Integer
    Private midmaterial As Integer
    ''' <summary>
    ''' The only date the class persists. Gravar and Editar write it through FormatoDataSql, and the
    ''' lookups fill it only when the column text passes IsDate.
    ''' </summary>
    Private mdataprevistaentreda As Date
    ''' <summary>
    ''' This field and the following decimal and integer fields up to mvaloracobrarcliente are the
    ''' columns that Gravar and Editar write. EditarValores writes only the six decimal ones.
    ''' </summary>
    Private mvaloracobrar As Decimal
    Private mvaloradicionalacobrar As Decimal
    Private mvalorreal As Decimal
    Private mqtdch As Decimal
    Private mpercentualpagoconvenio As Decimal
    Private midpostodecoleta As Integer
    Private mvaloracobrarcliente As Decimal
    ''' <summary>
    ''' Row count from the most recent Buscar, BuscarExame or Buscar2. It is declared Double, and
    ''' callers compare it with zero to learn whether the properties were filled.
    ''' </summary>
    Private mNumRegistros As Double
    ''' <summary>
    ''' The fields from here to the end are held only for callers. No SQL in this class reads them
    ''' from the table or writes them to it.
    ''' </summary>
    Private midcliente As Integer
    Private mdata As Date
    Private midconvenio As Integer
    Private midusuario As Integer
    Private mtotalchs As Decimal
    Private mtotalreal As Decimal
    Private mqtdexames As Integer
    Private mtotaladicional As Decimal
    Private mtotaldesconto As Decimal
    Private mtotalconvenio As Decimal
    Private mtotalcliente As Decimal
    Private midconvenioplano As Integer
    Private midadestr As String
    Private mprevistaentrega As Date
    Private mhorarioentrega As String
    Private mnome As String
    Private mdatanascimento As Date
    Private mtelefonefixo As String
    Private mtelefonecelular As String
    Private memail As String
    Private midadeint As Integer
    Private msexostr As String
    Private msexo As String
    Private mconvenio As String
    Private mplano As String
    Private mexame As String

    Public Property idorcamentoexame() As Integer
        Get
            Return midorcamentoexame
        End Get
        Set(value As Integer)
            midorcamentoexame = Value
        End Set
    End Property
    Public Property idorcamento() As Integer
        Get
            Return midorcamento
        End Get
        Set(value As Integer)
            midorcamento = Value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(value As Integer)
            midexame = Value
        End Set
    End Property
    Public Property idmaterial() As Integer
        Get
            Return midmaterial
        End Get
        Set(value As Integer)
            midmaterial = Value
        End Set
    End Property
    ''' <summary>
    ''' The property keeps the column's spelling, dataprevistaentreda, which is the name the SELECT
    ''' readers and the INSERT and UPDATE builders use.
    ''' </summary>
    Public Property dataprevistaentreda() As Date
        Get
            Return mdataprevistaentreda
        End Get
        Set(value As Date)
            mdataprevistaentreda = Value
        End Set
    End Property
    Public Property valoracobrar() As Decimal
        Get
            Return mvaloracobrar
        End Get
        Set(value As Decimal)
            mvaloracobrar = Value
        End Set
    End Property
    Public Property valoradicionalacobrar() As Decimal
        Get
            Return mvaloradicionalacobrar
        End Get
        Set(value As Decimal)
            mvaloradicionalacobrar = Value
        End Set
    End Property
    Public Property valorreal() As Decimal
        Get
            Return mvalorreal
        End Get
        Set(value As Decimal)
            mvalorreal = Value
        End Set
    End Property
    Public Property qtdch() As Decimal
        Get
            Return mqtdch
        End Get
        Set(value As Decimal)
            mqtdch = Value
        End Set
    End Property
    Public Property percentualpagoconvenio() As Decimal
        Get
            Return mpercentualpagoconvenio
        End Get
        Set(value As Decimal)
            mpercentualpagoconvenio = Value
        End Set
    End Property
    Public Property idpostodecoleta() As Integer
        Get
            Return midpostodecoleta
        End Get
        Set(value As Integer)
            midpostodecoleta = Value
        End Set
    End Property
    Public Property valoracobrarcliente() As Decimal
        Get
            Return mvaloracobrarcliente
        End Get
        Set(value As Decimal)
            mvaloracobrarcliente = Value
        End Set
    End Property
    ''' <summary>
    ''' Written by the three lookup methods every time they run, including when they find 0 rows, so
    ''' it always reflects the last lookup and not the one before.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = Value
        End Set
    End Property
    Public Property idcliente() As Integer
        Get
            Return midcliente
        End Get
        Set(value As Integer)
            midcliente = value
        End Set
    End Property
    Public Property data() As Date
        Get
            Return mdata
        End Get
        Set(value As Date)
            mdata = value
        End Set
    End Property
    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(value As Integer)
            midconvenio = value
        End Set
    End Property
    Public Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(value As Integer)
            midusuario = value
        End Set
    End Property
    Public Property totalchs() As Decimal
        Get
            Return mtotalchs
        End Get
        Set(value As Decimal)
            mtotalchs = value
        End Set
    End Property
    Public Property totalreal() As Decimal
        Get
            Return mtotalreal
        End Get
        Set(value As Decimal)
            mtotalreal = value
        End Set
    End Property
    Public Property qtdexames() As Integer
        Get
            Return mqtdexames
        End Get
        Set(value As Integer)
            mqtdexames = value
        End Set
    End Property
    Public Property totaladicional() As Decimal
        Get
            Return mtotaladicional
        End Get
        Set(value As Decimal)
            mtotaladicional = value
        End Set
    End Property
    Public Property totaldesconto() As Decimal
        Get
            Return mtotaldesconto
        End Get
        Set(value As Decimal)
            mtotaldesconto = value
        End Set
    End Property
    Public Property totalconvenio() As Decimal
        Get
            Return mtotalconvenio
        End Get
        Set(value As Decimal)
            mtotalconvenio = value
        End Set
    End Property
    Public Property totalcliente() As Decimal
        Get
            Return mtotalcliente
        End Get
        Set(value As Decimal)
            mtotalcliente = value
        End Set
    End Property
    Public Property idconvenioplano() As Integer
        Get
            Return midconvenioplano
        End Get
        Set(value As Integer)
            midconvenioplano = value
        End Set
    End Property
    Public Property idadestr() As String
        Get
            Return midadestr
        End Get
        Set(value As String)
            midadestr = value
        End Set
    End Property
    Public Property previstaentrega() As Date
        Get
            Return mprevistaentrega
        End Get
        Set(value As Date)
            mprevistaentrega = value
        End Set
    End Property
    Public Property horarioentrega() As String
        Get
            Return mhorarioentrega
        End Get
        Set(value As String)
            mhorarioentrega = value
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
    Public Property datanascimento() As Date
        Get
            Return mdatanascimento
        End Get
        Set(value As Date)
            mdatanascimento = value
        End Set
    End Property
    Public Property telefonefixo() As String
        Get
            Return mtelefonefixo
        End Get
        Set(value As String)
            mtelefonefixo = value
        End Set
    End Property
    Public Property telefonecelular() As String
        Get
            Return mtelefonecelular
        End Get
        Set(value As String)
            mtelefonecelular = value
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
    Public Property sexo() As Integer
        Get
            Return msexo
        End Get
        Set(value As Integer)
            msexo = value
        End Set
    End Property
    Public Property idadeint() As Integer
        Get
            Return midadeint
        End Get
        Set(value As Integer)
            midadeint = value
        End Set
    End Property
    Public Property sexostr() As String
        Get
            Return msexostr
        End Get
        Set(value As String)
            msexostr = value
        End Set
    End Property
    Public Property convenio() As String
        Get
            Return mconvenio
        End Get
        Set(value As String)
            mconvenio = value
        End Set
    End Property
    Public Property plano() As String
        Get
            Return mplano
        End Get
        Set(value As String)
            mplano = value
        End Set
    End Property
    Public Property exame() As String
        Get
            Return mexame
        End Get
        Set(value As String)
            mexame = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the largest idorcamentoexame in the table by sorting descending and keeping one row.
    ''' It reads the value only and reserves nothing.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim xSql As String
        Dim xRetorno As Integer
        Dim xDados As New clsDados

        xSql = "Select idorcamentoexame From jalnenex.tborcamentosexames order by idorcamentoexame desc limit 1"

        xRetorno = xDados.RetornarIdNumerico(xSql)
        ' A result of 0 from RetornarIdNumerico is replaced by 1, so this method never returns 0.
        If xRetorno = 0 Then xRetorno = 1

        Return xRetorno
    End Function
    ''' <summary>
    ''' Loads the first row where the column named by Campo equals ValorAProcurar. Campo goes into
    ''' the SQL text as is, so it must be a real column name of tborcamentosexames.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim xSql As String
        Dim xType As Type
        Dim xDs As DataSet
        Dim xDados As New clsDados

        ' ValorAProcurar must not be Nothing, because GetType on a null reference throws before
        ' any SQL is built.
        xType = ValorAProcurar.GetType()
        ' The runtime type picks the SQL form. A String or Char uses the @valor placeholder, and
        ' any other type is concatenated into the text. For example, Buscar("idorcamento", 42)
        ' produces "... Where idorcamento=42".
        If xType.ToString = "System.String" Or xType.ToString = "System.Char" Then
            xSql = "Select * From jalnenex.tborcamentosexames Where " & Campo & "=@valor"
        Else
            xSql = "Select * From jalnenex.tborcamentosexames Where " & Campo & "=" & ValorAProcurar & ""
        End If

        ' The @valor parameter is created from ValorAProcurar.ToString in both branches. In the
        ' non-string branch the SQL text has no placeholder for it.
        xDs = xDados.RetornarDataSet(xSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = xDs.Tables(0).Rows.Count
        ' Only row 0 is copied and any further matches are ignored. With 0 rows nothing is
        ' assigned, so a reused instance keeps its earlier values, and callers must test
        ' NumRegistros instead of the properties.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull, so a null column leaves the
            ' property at its previous value: 0, Nothing or the Date default on a new instance.
            ' The Object value is converted implicitly to the property type.
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamentoexame")) Then idorcamentoexame = xDs.Tables(0).Rows(0)("idorcamentoexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamento")) Then idorcamento = xDs.Tables(0).Rows(0)("idorcamento")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idexame")) Then idexame = xDs.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idmaterial")) Then idmaterial = xDs.Tables(0).Rows(0)("idmaterial")
            ' The date goes through its string form. IsDate checks the text, and the assignment
            ' converts the string back to Date under the current culture. Text that IsDate rejects
            ' is skipped and the old date is kept.
            If Not IsDBNull(xDs.Tables(0).Rows(0)("dataprevistaentreda")) Then
                If IsDate(xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString) Then
                    dataprevistaentreda = xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString
                End If
            End If
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrar")) Then valoracobrar = xDs.Tables(0).Rows(0)("valoracobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoradicionalacobrar")) Then valoradicionalacobrar = xDs.Tables(0).Rows(0)("valoradicionalacobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valorreal")) Then valorreal = xDs.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("qtdch")) Then qtdch = xDs.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("percentualpagoconvenio")) Then percentualpagoconvenio = xDs.Tables(0).Rows(0)("percentualpagoconvenio")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = xDs.Tables(0).Rows(0)("idpostodecoleta")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrarcliente")) Then valoracobrarcliente = xDs.Tables(0).Rows(0)("valoracobrarcliente")
        End If
    End Sub
    ''' <summary>
    ''' Looks up the row for one pair of idorcamento and idexame. Both arguments are Strings placed
    ''' directly in the SQL, so they must hold numeric text. For example, ("15", "7") produces
    ''' "Where idorcamento = 15 and idexame = 7".
    ''' </summary>
    Public Sub BuscarExame(ByVal pidOrcamento As String, pIdExame As String)
        Dim xSql As String
        Dim xDs As DataSet
        Dim xDados As New clsDados

        xSql = "Select * From jalnenex.tborcamentosexames Where idorcamento = " & pidOrcamento & " and idexame = " & pIdExame & ""

        ' Unlike Buscar, this call passes no parameter, because the SQL has no placeholder.
        xDs = xDados.RetornarDataSet(xSql)
        NumRegistros = xDs.Tables(0).Rows.Count
        ' Uses the same first-row, skip-nulls copying as Buscar, with the same rule that 0 rows
        ' leave earlier values in place.
        If NumRegistros > 0 Then
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamentoexame")) Then idorcamentoexame = xDs.Tables(0).Rows(0)("idorcamentoexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamento")) Then idorcamento = xDs.Tables(0).Rows(0)("idorcamento")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idexame")) Then idexame = xDs.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idmaterial")) Then idmaterial = xDs.Tables(0).Rows(0)("idmaterial")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("dataprevistaentreda")) Then
                If IsDate(xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString) Then
                    dataprevistaentreda = xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString
                End If
            End If
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrar")) Then valoracobrar = xDs.Tables(0).Rows(0)("valoracobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoradicionalacobrar")) Then valoradicionalacobrar = xDs.Tables(0).Rows(0)("valoradicionalacobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valorreal")) Then valorreal = xDs.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("qtdch")) Then qtdch = xDs.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("percentualpagoconvenio")) Then percentualpagoconvenio = xDs.Tables(0).Rows(0)("percentualpagoconvenio")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = xDs.Tables(0).Rows(0)("idpostodecoleta")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrarcliente")) Then valoracobrarcliente = xDs.Tables(0).Rows(0)("valoracobrarcliente")
        End If
    End Sub
    ''' <summary>
    ''' Works like Buscar but also requires idorcamentoexame to equal pIdPk. pIdPk is concatenated
    ''' into the SQL, so it must be numeric text, and a match needs both conditions to hold on the
    ''' same row.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim xSql As String
        Dim xType As Type
        Dim xDs As DataSet
        Dim xDados As New clsDados

        xType = ValorAProcurar.GetType()
        ' The branch chooses the placeholder or the inline value exactly as Buscar does. The
        ' primary-key condition is appended the same way in both forms.
        If xType.ToString = "System.String" Or xType.ToString = "System.Char" Then
            xSql = "Select * From jalnenex.tborcamentosexames Where " & Campo & "=@valor and idorcamentoexame = " & pIdPk & " "
        Else
            xSql = "Select * From jalnenex.tborcamentosexames Where " & Campo & "=" & ValorAProcurar & "  and idorcamentoexame = " & pIdPk & " "
        End If

        xDs = xDados.RetornarDataSet(xSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = xDs.Tables(0).Rows.Count
        ' The copy rules match Buscar's: only row 0 is read, nulls are skipped, and 0 rows leave
        ' earlier values in place.
        If NumRegistros > 0 Then
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamentoexame")) Then idorcamentoexame = xDs.Tables(0).Rows(0)("idorcamentoexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idorcamento")) Then idorcamento = xDs.Tables(0).Rows(0)("idorcamento")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idexame")) Then idexame = xDs.Tables(0).Rows(0)("idexame")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idmaterial")) Then idmaterial = xDs.Tables(0).Rows(0)("idmaterial")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("dataprevistaentreda")) Then
                If IsDate(xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString) Then
                    dataprevistaentreda = xDs.Tables(0).Rows(0)("dataprevistaentreda").ToString
                End If
            End If
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrar")) Then valoracobrar = xDs.Tables(0).Rows(0)("valoracobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoradicionalacobrar")) Then valoradicionalacobrar = xDs.Tables(0).Rows(0)("valoradicionalacobrar")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valorreal")) Then valorreal = xDs.Tables(0).Rows(0)("valorreal")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("qtdch")) Then qtdch = xDs.Tables(0).Rows(0)("qtdch")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("percentualpagoconvenio")) Then percentualpagoconvenio = xDs.Tables(0).Rows(0)("percentualpagoconvenio")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("idpostodecoleta")) Then idpostodecoleta = xDs.Tables(0).Rows(0)("idpostodecoleta")
            If Not IsDBNull(xDs.Tables(0).Rows(0)("valoracobrarcliente")) Then valoracobrarcliente = xDs.Tables(0).Rows(0)("valoracobrarcliente")
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new row from the current field values and returns the id the database generated.
    ''' idorcamentoexame is not in the column list, so the table supplies it.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim xSql As New Text.StringBuilder
        Dim xDados As New clsDados
        Dim xDs As DataSet
        Dim xRetorno As Integer

        ' The column list and the VALUES list must stay in the same order, 11 entries each. Adding
        ' or moving a column means editing both places in step.
        xSql.Append("insert into jalnenex.tborcamentosexames ")
        xSql.Append(" (")
        xSql.Append("idorcamento")
        xSql.Append(", ")
        xSql.Append("idexame")
        xSql.Append(", ")
        xSql.Append("idmaterial")
        xSql.Append(", ")
        xSql.Append("dataprevistaentreda")
        xSql.Append(", ")
        xSql.Append("valoracobrar")
        xSql.Append(", ")
        xSql.Append("valoradicionalacobrar")
        xSql.Append(", ")
        xSql.Append("valorreal")
        xSql.Append(", ")
        xSql.Append("qtdch")
        xSql.Append(", ")
        xSql.Append("percentualpagoconvenio")
        xSql.Append(", ")
        xSql.Append("idpostodecoleta")
        xSql.Append(", ")
        xSql.Append("valoracobrarcliente")
        xSql.Append(") ")
        xSql.Append(" VALUES (")
        ' Integer ids are appended as bare numbers, so a field left at 0 is inserted as 0 and not
        ' as NULL.
        xSql.Append(midorcamento & "")
        xSql.Append(", ")
        xSql.Append(midexame & "")
        xSql.Append(", ")
        xSql.Append(midmaterial & "")
        xSql.Append(", ")
        ' Whatever FormatoDataSql returns is placed into the statement unchanged, so it has to be
        ' a complete SQL date expression, quotes included if any are needed.
        xSql.Append("" & FormatoDataSql(mdataprevistaentreda) & "")
        xSql.Append(", ")
        ' These locals share names with the class properties, so inside Gravar valoracobrar and
        ' the other names refer to the String locals and not to the properties.
        Dim valoracobrar As String
        Dim valoradicionalacobrar As String
        Dim valorreal As String
        Dim qtdch As String
        Dim percentualpagoconvenio As String
        Dim valoracobrarcliente As String
        ' Each decimal is turned into text with ToString under the current culture and then passed
        ' through FormatoDecimalSql. The result is inserted unquoted, so it must read as a SQL
        ' number.
        valoracobrar = mvaloracobrar.ToString
        valoracobrar = FormatoDecimalSql(valoracobrar)
        xSql.Append(valoracobrar & "")
        xSql.Append(", ")
        valoradicionalacobrar = mvaloradicionalacobrar.ToString
        valoradicionalacobrar = FormatoDecimalSql(valoradicionalacobrar)
        xSql.Append(valoradicionalacobrar & "")
        xSql.Append(", ")
        valorreal = mvalorreal.ToString
        valorreal = FormatoDecimalSql(valorreal)
        xSql.Append(valorreal & "")
        xSql.Append(", ")
        qtdch = mqtdch.ToString
        qtdch = FormatoDecimalSql(qtdch)
        xSql.Append(qtdch & "")
        xSql.Append(", ")
        percentualpagoconvenio = mpercentualpagoconvenio.ToString
        percentualpagoconvenio = FormatoDecimalSql(percentualpagoconvenio)
        xSql.Append(percentualpagoconvenio & "")
        xSql.Append(", ")
        ' idpostodecoleta is an Integer and needs no number formatting, so it is appended directly
        ' between the formatted decimals.
        xSql.Append(midpostodecoleta & "")
        xSql.Append(", ")
        valoracobrarcliente = mvaloracobrarcliente.ToString
        valoracobrarcliente = FormatoDecimalSql(valoracobrarcliente)
        xSql.Append(valoracobrarcliente & "")
        xSql.Append(");")

        xDados.ExecutarComando(xSql.ToString)

        xDs = xDados.RetornarDataSet("Select last_insert_id()")
        ' The single cell is converted implicitly from Object to Integer.
        xRetorno = xDs.Tables(0).Rows(0)(0)
        xDs = Nothing

        Return xRetorno

    End Function
    ''' <summary>
    ''' Overwrites all 11 columns that Gravar writes, using the current field values, on the row
    ''' whose idorcamentoexame equals midorcamentoexame. Every listed column is rewritten, so any
    ''' field not loaded or set first is written back as its default.
    ''' </summary>
    Public Sub Editar()
        Dim xSql As Text.StringBuilder
        Dim xDados As clsDados

        xSql = New Text.StringBuilder

        xSql.Append("Update jalnenex.tborcamentosexames ")
        xSql.Append("set ")
        xSql.Append("idorcamento=")
        xSql.Append(midorcamento & "")
        xSql.Append(", ")
        xSql.Append("idexame=")
        xSql.Append(midexame & "")
        xSql.Append(", ")
        xSql.Append("idmaterial=")
        xSql.Append(midmaterial & "")
        xSql.Append(", ")
        xSql.Append("dataprevistaentreda=")
        ' The date is formatted the same way as in Gravar, so both statements produce matching
        ' literals.
        xSql.Append(FormatoDataSql(mdataprevistaentreda))
        xSql.Append(", ")
        ' As in Gravar, these String locals hide the same-named properties for the rest of the
        ' method.
        Dim valoracobrar As String
        Dim valoradicionalacobrar As String
        Dim valorreal As String
        Dim qtdch As String
        Dim percentualpagoconvenio As String
        Dim valoracobrarcliente As String
        valoracobrar = mvaloracobrar.ToString
        valoracobrar = FormatoDecimalSql(valoracobrar)
        xSql.Append("valoracobrar=")
        xSql.Append(valoracobrar & "")
        xSql.Append(", ")
        valoradicionalacobrar = mvaloradicionalacobrar.ToString
        valoradicionalacobrar = FormatoDecimalSql(valoradicionalacobrar)
        xSql.Append("valoradicionalacobrar=")
        xSql.Append(valoradicionalacobrar & "")
        xSql.Append(", ")
        valorreal = mvalorreal.ToString
        valorreal = FormatoDecimalSql(valorreal)
        xSql.Append("valorreal=")
        xSql.Append(valorreal & "")
        xSql.Append(", ")
        qtdch = mqtdch.ToString
        qtdch = FormatoDecimalSql(qtdch)
        xSql.Append("qtdch=")
        xSql.Append(qtdch & "")
        xSql.Append(", ")
        percentualpagoconvenio = mpercentualpagoconvenio.ToString
        percentualpagoconvenio = FormatoDecimalSql(percentualpagoconvenio)
        xSql.Append("percentualpagoconvenio=")
        xSql.Append(percentualpagoconvenio & "")
        xSql.Append(", ")
        xSql.Append("idpostodecoleta=")
        xSql.Append(midpostodecoleta & "")
        xSql.Append(", ")
        valoracobrarcliente = mvaloracobrarcliente.ToString
        valoracobrarcliente = FormatoDecimalSql(valoracobrarcliente)
        xSql.Append("valoracobrarcliente=")
        xSql.Append(valoracobrarcliente & "")
        ' The key comes from the field. If it is still 0 because nothing was loaded or assigned,
        ' the statement matches only a row whose id is 0.
        xSql.Append(" where idorcamentoexame=")
        xSql.Append(midorcamentoexame & ";")

        xDados = New clsDados
        xDados.ExecutarComando(xSql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row identified by the current idorcamentoexame. The instance's fields are left
    ''' as they were, so NumRegistros and the properties still describe the deleted row.
    ''' </summary>
    Public Sub Excluir()
        Dim xSql As Text.StringBuilder
        Dim xDados As clsDados

        xSql = New Text.StringBuilder

        xSql.Append("Delete From jalnenex.tborcamentosexames ")
        xSql.Append(" where idorcamentoexame=")
        xSql.Append(midorcamentoexame & ";")

        xDados = New clsDados
        xDados.ExecutarComando(xSql.ToString)
    End Sub
    ''' <summary>
    ''' Returns every column of the rows that match a WHERE clause assembled from three pieces of
    ''' text. For example, ("idorcamento", "=", "15", "") produces "Select * From
    ''' jalnenex.tborcamentosexames where idorcamento = 15".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim xSql As Text.StringBuilder
        Dim xSqlR As String
        Dim xDs As DataSet
        Dim xDados As clsDados

        xSql = New Text.StringBuilder

        xSql.Append("Select * From jalnenex.tborcamentosexames ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")

        ' Valor is appended exactly as given, so text values must already carry their SQL quotes.
        ' Parametro can be any operator the value fits, such as "=", "like" or "in" with a
        ' parenthesised list.
        xSql.Append(Valor)

        xSqlR = xSql.ToString

        xDados = New clsDados
        xDs = xDados.RetornarDataSet(xSqlR)

        Return xDs

    End Function
    ''' <summary>
    ''' Returns the SQL SUM of valoracobrarcliente over the rows the WHERE clause selects. It is
    ''' assembled the same way as Pesquisar. For example, matching rows holding 30.00 and 45.50
    ''' return 75.50.
    ''' </summary>
    Public Function totalacobrarcliente(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As Decimal

        Dim xSql As Text.StringBuilder
        Dim xSqlR As String
        Dim xDs As DataSet
        Dim xDados As clsDados
        ' Starts at 0, so the method returns 0 whenever the sum cannot be read.
        Dim Retorno As Decimal = 0

        xSql = New Text.StringBuilder

        xSql.Append("Select sum(valoracobrarcliente) as totalacobrarcliente From jalnenex.tborcamentosexames ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")

        xSql.Append(Valor)

        xSqlR = xSql.ToString

        xDados = New clsDados
        xDs = xDados.RetornarDataSet(xSqlR)
        ' SUM over zero rows yields NULL, which the DBNull test turns into the 0 default instead
        ' of a conversion error.
        If Not IsDBNull(xDs.Tables(0).Rows(0)(0)) Then
            ' The IsNumeric check guards the implicit conversion of the cell to Decimal. A
            ' non-numeric value keeps the 0 default.
            If IsNumeric(xDs.Tables(0).Rows(0)(0)) Then
                Retorno = xDs.Tables(0).Rows(0)(0)
            End If
        End If

        Return Retorno

    End Function
    ''' <summary>
    ''' Same as Pesquisar with a row cap added. For example, pLinhas = 10 appends " limit 10 ".
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, pLinhas As Integer) As DataSet

        Dim xSql As Text.StringBuilder
        Dim xSqlR As String
        Dim xDs As DataSet
        Dim xDados As clsDados

        xSql = New Text.StringBuilder

        xSql.Append("Select * From jalnenex.tborcamentosexames ")
        xSql.Append("where " & Campo & " ")
        xSql.Append(Parametro & " ")

        ' Valor is placed before LIMIT, so it can contain an ORDER BY clause. Without one, SQL
        ' does not define which of the matching rows come back.
        xSql.Append(Valor)
        xSql.Append(" limit " & pLinhas & " ")

        xSqlR = xSql.ToString

        xDados = New clsDados
        xDs = xDados.RetornarDataSet(xSqlR)

        Return xDs

    End Function
    ''' <summary>
    ''' Updates only the six decimal columns of the current row and leaves the ids, the date and
    ''' idpostodecoleta untouched. This makes it narrower than Editar when only amounts change.
    ''' </summary>
    Public Sub EditarValores()
        Dim xSql As Text.StringBuilder
        Dim xDados As clsDados
        Dim Valor As String

        xSql = New Text.StringBuilder

        xSql.Append("Update jalnenex.tborcamentosexames ")
        xSql.Append("set ")
        ' One String variable is reused for each column. Every value is built by ToString and
        ' FormatoDecimalSql, then appended unquoted before the next column, exactly as in Editar.
        Valor = mvaloracobrar.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("valoracobrar=")
        xSql.Append(Valor & "")
        xSql.Append(", ")
        Valor = mvaloracobrarcliente.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("valoracobrarcliente=")
        xSql.Append(Valor & "")
        xSql.Append(", ")
        Valor = mvaloradicionalacobrar.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("valoradicionalacobrar=")
        xSql.Append(Valor & "")
        xSql.Append(", ")
        Valor = mqtdch.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("qtdch=")
        xSql.Append(Valor & "")
        xSql.Append(", ")
        Valor = mvalorreal.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("valorreal=")
        xSql.Append(Valor & "")
        xSql.Append(", ")
        Valor = mpercentualpagoconvenio.ToString
        Valor = FormatoDecimalSql(Valor)
        xSql.Append("percentualpagoconvenio=")
        xSql.Append(Valor & "")
        ' The target row is the one whose key is in midorcamentoexame, so this instance must hold
        ' the key of an existing row.
        xSql.Append(" where idorcamentoexame=")
        xSql.Append(midorcamentoexame & ";")

        xDados = New clsDados
        xDados.ExecutarComando(xSql.ToString)
    End Sub
    ''' <summary>
    ''' Returns order lines joined with their exam and material descriptions, aliased as exame and
    ''' material, for a caller-supplied WHERE condition.
    ''' </summary>
    Public Function PesquisarGridExames(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim xSql As Text.StringBuilder
        Dim xSqlR As String
        Dim xDs As DataSet
        Dim xDados As clsDados

        xSql = New Text.StringBuilder
        xSql.Append(" SELECT tborcamentosexames.idorcamentoexame, tborcamentosexames.idorcamento, tborcamentosexames.idexame, ")
        xSql.Append("        tbexames.descricao as exame, tbmateriais.descricao as material, ")
        xSql.Append("        tborcamentosexames.dataprevistaentreda, tborcamentosexames.valorreal, tborcamentosexames.qtdch, tborcamentosexames.valoracobrar, tborcamentosexames.percentualpagoconvenio, tborcamentosexames.valoradicionalacobrar ")
        xSql.Append("  FROM  jalnenex.tborcamentosexames tborcamentosexames ")
        ' Every join is INNER. A line appears only if its material and exam exist, its orcamento's
        ' convenio exists, the exam has a price in that convenio's idtabeladeprecos, and
        ' tbconveioexamepreco has a row for that price and convenio. Missing any one of these
        ' drops the line.
        xSql.Append("        INNER JOIN jalnenex.tbmateriais tbmateriais ON tborcamentosexames.idmaterial=tbmateriais.idmaterial ")
        xSql.Append("        INNER JOIN jalnenex.tbexames tbexames ON tborcamentosexames.idexame=tbexames.idexame ")
        xSql.Append("        INNER JOIN jalnenex.tborcamentos tborcamentos ON tborcamentosexames.idorcamento=tborcamentos.idorcamento")
        xSql.Append("        INNER JOIN jalnenex.tbconvenios tbconvenios ON tborcamentos.idconvenio=tbconvenios.idconvenio")
        xSql.Append("        INNER JOIN jalnenex.tbexamepreco tbexamepreco ON tbconvenios.idtabeladeprecos =  tbexamepreco.idtabeladeprecos")
        xSql.Append("                 AND tborcamentosexames.idexame = tbexamepreco.idexame")
        xSql.Append("        INNER JOIN jalnenex.tbconveioexamepreco tbconveioexamepreco ON tbexamepreco.idexamepreco=tbconveioexamepreco.idexamepreco")
        xSql.Append("                 AND tbconveioexamepreco.idconvenio = tborcamentos.idconvenio")
        ' Several joined tables share column names such as idexame and idorcamento, so Campo
        ' should be qualified, for example "tborcamentosexames.idorcamento", to keep the condition
        ' unambiguous.
        xSql.Append(" WHERE " & Campo & " ")
        xSql.Append(Parametro & " ")
        xSql.Append(Valor)

        xSqlR = xSql.ToString

        xDados = New clsDados
        xDs = xDados.RetornarDataSet(xSqlR)

        Return xDs


    End Function
    ''' <summary>
    ''' Computes a price for an exam under a convenio by looking up the convenio, then its
    ''' price-table row for the exam. Each failed lookup shows a message box and leaves through Exit
    ''' Function, which returns 0, the Double default and the same value Case Else returns.
    ''' </summary>
    Public Function PrecoDoExame(ByVal pIdExame As Integer, pIdConvenio As Integer, pIdConvenioPlano As Integer, pValorARetornar As Integer) As Double
        Dim xValorRealDoExame As Double = 0
        Dim xQtdChDoExame As Double = 0
        Dim xValor As Double = 0
        Dim xPercentualDoPlano As Double
        Dim xVConvenio As New clnConvenios
        Dim xVExamePreco As New clnExamepreco
        Dim xVConvenioExamePreco As New clnConveioexamepreco
        Dim xVConvenioPlano As New clnConvenioplanos

        ' The convenio lookup supplies idtabeladeprecos for the next search and tipovalor and
        ' valordoch for the price rule below.
        xVConvenio.Buscar("idconvenio", pIdConvenio)
        If xVConvenio.NumRegistros = 0 Then : MsgBox("Informe um convênio válido", MsgBoxStyle.Critical, "Calcular Valor do Exame") : Exit Function : End If

        ' Looks up the price row for this exam inside the convenio's price table. That row
        ' provides valorreal and qtdch.
        xVExamePreco.BuscarPreco("idtabeladeprecos", xVConvenio.idtabeladeprecos, pIdExame)
        If xVExamePreco.NumRegistros = 0 Then : MsgBox("Verifique a tabela de Convênio e informe uma tabela de preços válida para o convênio selecionado" & vbCr & "Certifique-se que o exame solicitado esteja nessa tabela.", MsgBoxStyle.Critical, "Calcular Valor do Exame") : Exit Function : End If

        xVConvenioExamePreco.Buscar("idexamepreco", xVExamePreco.idexamepreco)
        If xVConvenio.NumRegistros = 0 Then : MsgBox("Não existe um valor cadastrado para esse exame nesse convênio", MsgBoxStyle.Critical, "Calcular Valor do Exame") : Exit Function : End If

        ' Both values are kept, because the selector below can return either one regardless of
        ' which rule priced the exam.
        xValorRealDoExame = Convert.ToDouble(xVExamePreco.valorreal)
        xQtdChDoExame = Convert.ToDouble(xVExamePreco.qtdch)
        xVConvenioPlano.Buscar("idconvenioplano", pIdConvenioPlano)
        xPercentualDoPlano = Convert.ToDouble(xVConvenioPlano.percentualpagoconvenio)

        ' tipovalor 0 uses the table's fixed valorreal. Any other value multiplies qtdch by the
        ' convenio's valordoch. For example, qtdch 20 and valordoch 0.50 give 10.0.
        If xVConvenio.tipovalor = 0 Then
            xValor = xValorRealDoExame
        Else
            xValor = xQtdChDoExame * Convert.ToDouble(xVConvenio.valordoch)
        End If

        xVConvenioExamePreco = Nothing
        xVConvenioPlano = Nothing
        xVConvenioExamePreco = Nothing
        xVExamePreco = Nothing

        ' pValorARetornar chooses the output: 1 returns the computed price, 2 the table's
        ' valorreal, 3 the qtdch, and anything else 0. With tipovalor 1, valorreal 12, qtdch 20
        ' and valordoch 0.50, these give 10, 12, 20 and 0.
        Select Case pValorARetornar
            Case 1
                Return xValor
            Case 2
                Return xValorRealDoExame
            Case 3
                Return xQtdChDoExame
            Case Else
                Return 0
        End Select

    End Function
End Class
