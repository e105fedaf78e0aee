Partial Public Class clnPedidos

#Region "Atributos"
    ''' <summary>
    ''' Key of the order row, filled by Buscar from the idpedido column; BuscarCod reads the same
    ''' column from the table but never writes this field.
    ''' </summary>
    Private midpedido As Integer
    Private midpostodecoleta As Integer
    Private midcliente As Integer
    ''' <summary>
    ''' Left at the Date default (1 January of year 1) until Buscar finds a non-null data column, so
    ''' callers cannot tell "never loaded" from "loaded as null" by this value alone.
    ''' </summary>
    Private mdata As Date
    Private midrequisitante As Integer
    Private midconvenio As Integer
    Private midpedido_p As Integer
    Private midusuario As Integer
    ''' <summary>
    ''' Both totals are declared on one line and filled by Buscar from the totalchs and totalreal
    ''' columns respectively.
    ''' </summary>
    Private mtotalchs, mtotalreal As Decimal
    Private midinstituicao As Integer
    Private mqtdexames As Integer
    Private mtotaladicional As Decimal
    Private mtotaladiantamento As Decimal
    Private mtotaldesconto As Decimal
    Private mtotalconvenio As Decimal
    Private mtotaladicionalclie As Decimal
    Private mtotaladicionalconv As Decimal
    Private mtotaldescontoclie As Decimal
    Private mtotaldescontoconv As Decimal
    Private mtotalcliente As Decimal
    ''' <summary>
    ''' Held as text, not as a time type; Buscar converts the column value with ToString before
    ''' storing it here.
    ''' </summary>
    Private mhorario As String
    Private mnumeroguiaautorizacao As String
    ''' <summary>
    ''' Integer rather than Boolean; Buscar copies whatever number the pacienteinternado column
    ''' holds without checking its range.
    ''' </summary>
    Private mpacienteinternado As Integer
    Private mnumeroguiaprincipal As String
    ''' <summary>
    ''' Like the other Date fields, keeps the default date when the matching column is null or no
    ''' row was found.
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
    Private mnivelprioridade As Integer
    Private mindicacaoacidente As Integer
    Private mtipodesaida As Integer
    Private mtipodedoenca As String
    Private mtempodedoenca As Integer
    Private mundtempodoenca As String
    Private mindicacaoclinica As String
    Private mobservacoes As String
    Private midadestr As String
    Private mnumeroquarto As String
    Private mprotocolo As String
    Private mlocalizacaopaciente As String

    'variaveis auxiliares
    Private mNumRegistros As Double
#End Region

#Region "Propriedades"
    ''' <summary>
    ''' Every property here passes straight through to its backing field with no validation; Buscar
    ''' assigns through these setters with Me., so any logic later added to a setter also runs once
    ''' per loaded column.
    ''' </summary>
    Public Property idpedido As Integer
        Set(value As Integer)
            midpedido = value
        End Set
        Get
            Return midpedido
        End Get
    End Property

    Public Property idpostodecoleta As Integer
        Set(value As Integer)
            midpostodecoleta = value
        End Set
        Get
            Return midpostodecoleta
        End Get
    End Property

    Public Property idcliente As Integer
        Set(value As Integer)
            midcliente = value
        End Set
        Get
            Return midcliente
        End Get
    End Property

    Public Property data As Date
        Set(value As Date)
            mdata = value
        End Set
        Get
            Return mdata
        End Get
    End Property

    Public Property idrequisitante As Integer
        Set(value As Integer)
            midrequisitante = value
        End Set
        Get
            Return midrequisitante
        End Get
    End Property

    Public Property idinstituicao As Integer
        Set(value As Integer)
            midinstituicao = value
        End Set
        Get
            Return midinstituicao
        End Get
    End Property

    Public Property idconvenio As Integer
        Set(value As Integer)
            midconvenio = value
        End Set
        Get
            Return midconvenio
        End Get
    End Property

    Public Property idpedido_p As Integer
        Set(value As Integer)
            midpedido_p = value
        End Set
        Get
            Return midpedido_p
        End Get
    End Property

    Public Property idusuario As Integer
        Set(value As Integer)
            midusuario = value
        End Set
        Get
            Return midusuario
        End Get
    End Property

    Public Property totalchs As Decimal
        Set(value As Decimal)
            mtotalchs = value
        End Set
        Get
            Return mtotalchs
        End Get
    End Property

    Public Property totalreal As Decimal
        Set(value As Decimal)
            mtotalreal = value
        End Set
        Get
            Return mtotalreal
        End Get
    End Property

    Public Property qtdexames As Integer
        Set(value As Integer)
            mqtdexames = value
        End Set
        Get
            Return mqtdexames
        End Get
    End Property

    Public Property totaladicional As Decimal
        Set(value As Decimal)
            mtotaladicional = value
        End Set
        Get
            Return mtotaladicional
        End Get
    End Property

    Public Property totaladiantamento As Decimal
        Set(value As Decimal)
            mtotaladiantamento = value
        End Set
        Get
            Return mtotaladiantamento
        End Get
    End Property
    Public Property totaldesconto As Decimal
        Set(value As Decimal)
            mtotaldesconto = value
        End Set
        Get
            Return mtotaldesconto
        End Get
    End Property
    Public Property totalconvenio As Decimal
        Set(value As Decimal)
            mtotalconvenio = value
        End Set
        Get
            Return mtotalconvenio
        End Get
    End Property
    Public Property totaladicionalclie As Decimal
        Set(value As Decimal)
            mtotaladicionalclie = value
        End Set
        Get
            Return mtotaladicionalclie
        End Get
    End Property

    Public Property totaladicionalconv As Decimal
        Set(value As Decimal)
            mtotaladicionalconv = value
        End Set
        Get
            Return mtotaladicionalconv
        End Get
    End Property
    Public Property totaldescontoclie As Decimal
        Set(value As Decimal)
            mtotaldescontoclie = value
        End Set
        Get
            Return mtotaldescontoclie
        End Get
    End Property
    Public Property totaldescontoconv As Decimal
        Set(value As Decimal)
            mtotaldescontoconv = value
        End Set
        Get
            Return mtotaldescontoconv
        End Get
    End Property
    Public Property totalcliente As Decimal
        Set(value As Decimal)
            mtotalcliente = value
        End Set
        Get
            Return mtotalcliente
        End Get
    End Property
    ''' <summary>
    ''' The value is whatever text ToString produced from the horario column in Buscar, so its
    ''' format depends on the column's type rather than on a fixed pattern.
    ''' </summary>
    Public Property horario As String
        Set(value As String)
            mhorario = value
        End Set
        Get
            Return mhorario
        End Get
    End Property
    Public Property numeroguiaautorizacao As String
        Set(value As String)
            mnumeroguiaautorizacao = value
        End Set
        Get
            Return mnumeroguiaautorizacao
        End Get
    End Property
    Public Property pacienteinternado As Integer
        Set(value As Integer)
            mpacienteinternado = value
        End Set
        Get
            Return mpacienteinternado
        End Get
    End Property
    Public Property numeroguiaprincipal As String
        Set(value As String)
            mnumeroguiaprincipal = value
        End Set
        Get
            Return mnumeroguiaprincipal
        End Get
    End Property
    Public Property dataautorizacao As Date
        Set(value As Date)
            mdataautorizacao = value
        End Set
        Get
            Return mdataautorizacao
        End Get
    End Property

    Public Property horaautorizacao As String
        Set(value As String)
            mhoraautorizacao = value
        End Set
        Get
            Return mhoraautorizacao
        End Get
    End Property

    Public Property previstaentrega As Date
        Set(value As Date)
            mprevistaentrega = value
        End Set
        Get
            Return mprevistaentrega
        End Get
    End Property

    Public Property horarioentrega As String
        Set(value As String)
            mhorarioentrega = value
        End Set
        Get
            Return mhorarioentrega
        End Get
    End Property
    Public Property senhautorizacao As String
        Set(value As String)
            msenhautorizacao = value
        End Set
        Get
            Return msenhautorizacao
        End Get
    End Property
    Public Property validadesenha As Date
        Set(value As Date)
            mvalidadesenha = value
        End Set
        Get
            Return mvalidadesenha
        End Get
    End Property
    Public Property dum As Date
        Set(value As Date)
            mdum = value
        End Set
        Get
            Return mdum
        End Get
    End Property
    Public Property dataemissaoguia As Date
        Set(value As Date)
            mdataemissaoguia = value
        End Set
        Get
            Return mdataemissaoguia
        End Get
    End Property

    Public Property idconvenioplano As Integer
        Set(value As Integer)
            midconvenioplano = value
        End Set
        Get
            Return midconvenioplano
        End Get
    End Property
    Public Property caratersolicitacao As String
        Set(value As String)
            mcaratersolicitacao = value
        End Set
        Get
            Return mcaratersolicitacao
        End Get
    End Property
    Public Property cid10 As String
        Set(value As String)
            mcid10 = value
        End Set
        Get
            Return mcid10
        End Get
    End Property
    Public Property tipoatendimento As Integer
        Set(value As Integer)
            mtipoatendimento = value
        End Set
        Get
            Return mtipoatendimento
        End Get
    End Property
    Public Property nivelprioridade As Integer
        Set(value As Integer)
            mnivelprioridade = value
        End Set
        Get
            Return mnivelprioridade
        End Get
    End Property
    Public Property indicacaoacidente As Integer
        Set(value As Integer)
            mindicacaoacidente = value
        End Set
        Get
            Return mindicacaoacidente
        End Get
    End Property
    Public Property tipodesaida As Integer
        Set(value As Integer)
            mtipodesaida = value
        End Set
        Get
            Return mtipodesaida
        End Get
    End Property
    Public Property tipodedoenca As String
        Set(value As String)
            mtipodedoenca = value
        End Set
        Get
            Return mtipodedoenca
        End Get
    End Property
    Public Property tempodedoenca As Integer
        Set(value As Integer)
            mtempodedoenca = value
        End Set
        Get
            Return mtempodedoenca
        End Get
    End Property
    Public Property undtempodoenca As String
        Set(value As String)
            mundtempodoenca = value
        End Set
        Get
            Return mundtempodoenca
        End Get
    End Property
    Public Property indicacaoclinica As String
        Set(value As String)
            mindicacaoclinica = value
        End Set
        Get
            Return mindicacaoclinica
        End Get
    End Property
    Public Property observacoes As String
        Set(value As String)
            mobservacoes = value
        End Set
        Get
            Return mobservacoes
        End Get
    End Property
    Public Property numeroquarto As String
        Set(value As String)
            mnumeroquarto = value
        End Set
        Get
            Return mnumeroquarto
        End Get
    End Property
    Public Property protocolo As String
        Set(value As String)
            mprotocolo = value
        End Set
        Get
            Return mprotocolo
        End Get
    End Property

    Public Property localizacaopaciente As String
        Set(value As String)
            mlocalizacaopaciente = value
        End Set
        Get
            Return mlocalizacaopaciente
        End Get
    End Property

    Public Property idadestr As String
        Set(value As String)
            midadestr = value
        End Set
        Get
            Return midadestr
        End Get
    End Property

    ''' <summary>
    ''' Callers can test NumRegistros &gt; 0 after Buscar to know whether the other properties were
    ''' filled from a database row in that call.
    ''' </summary>
    Public Property NumRegistros As Double
        Set(value As Double)
            mNumRegistros = value
        End Set
        Get
            Return mNumRegistros
        End Get
    End Property
#End Region


#Region "Métodos"
    ''' <summary>
    ''' Returns the largest idpedido currently in jalnenex.tbpedidos, or 1 when the lookup yields 0;
    ''' it reads only and changes no field of this object.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Cod As Integer
        Dim sql As String
        ' A fresh clsDados helper is created on each call, so no connection or state is kept
        ' between calls on this object.
        Dim d As New clsDados

        ' Descending order with MySQL's LIMIT 1 keeps only the highest key: with ids 3, 7 and 12
        ' present the query returns the single value 12.
        sql = "select idpedido from jalnenex.tbpedidos order by idpedido desc limit 1"

        ' The number is produced by clsDados.RetornarIdNumerico from the single-column result of
        ' the query above.
        Cod = d.RetornarIdNumerico(sql)

        ' A 0 result is replaced by 1, so the function never returns 0; a table whose highest id
        ' is already 1 also gives 1, so the two cases look the same to the caller.
        If Cod = 0 Then
            Cod = 1
        End If

        Return Cod

    End Function

    ''' <summary>
    ''' Loads the first tbpedidos row whose Campo column equals ValorAProcurar into this object's
    ''' properties and records the total number of matching rows in NumRegistros.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim sql As String
        Dim Dados As DataSet
        Dim d As New clsDados

        ' GetType is called on the argument itself, so passing Nothing raises a
        ' NullReferenceException before any SQL is built; the argument must not be Nothing.
        Dim VarType As Type = ValorAProcurar.GetType
        ' The full type name picks the query form: only String and Char values go through the
        ' @valor placeholder, while Integer, Decimal, Date and every other type are written into
        ' the SQL text.
        If VarType.ToString = "System.String" Or VarType.ToString = "System.Char" Then
            ' Campo is pasted in as a column name, so it must name an existing tbpedidos column or
            ' the database rejects the query; e.g. Buscar("protocolo", "ABC") builds "Select *
            ' From jalnenex.tbpedidos Where protocolo=@valor".
            sql = "Select * From jalnenex.tbpedidos Where " & Campo & "=@valor"
        Else
            ' The & operator turns the value into text in place: Buscar("idpedido", 42) builds
            ' "Select * From jalnenex.tbpedidos Where idpedido=42", and the trailing "" adds
            ' nothing to it.
            sql = "Select * From jalnenex.tbpedidos Where " & Campo & "=" & ValorAProcurar & ""
        End If


        ' The @valor parameter is always supplied, even when the non-string branch left no
        ' placeholder in the SQL; ToString turns a Char such as "A"c into the one-letter string
        ' "A" before it is bound.
        Dados = d.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Counts every matching row, although only the first one is copied below.
        Me.NumRegistros = Dados.Tables(0).Rows.Count

        ' With zero rows nothing but NumRegistros changes, so properties on a reused instance
        ' still hold the values from an earlier search.
        If Me.NumRegistros > 0 Then

            ' Each block below follows the same rule: a DBNull column is skipped and its property
            ' keeps its current value, so a null column never overwrites an earlier value with a
            ' default. The query has no ORDER BY, so when several rows match, which one is row 0
            ' is decided by the database.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idpedido")) Then
                ' Assigning the Object cell straight to an Integer property relies on VB's
                ' implicit conversion, which compiles only with Option Strict Off; a value that
                ' cannot convert throws InvalidCastException at run time and stops the load
                ' partway, leaving earlier properties already set.
                Me.idpedido = Dados.Tables(0).Rows(0)("idpedido")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idpostodecoleta")) Then
                Me.idpostodecoleta = Dados.Tables(0).Rows(0)("idpostodecoleta")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idcliente")) Then
                Me.idcliente = Dados.Tables(0).Rows(0)("idcliente")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("data")) Then
                ' The cell is converted implicitly to Date; the time of day it carries is kept
                ' inside this Date and is separate from the text stored in horario.
                Me.data = Dados.Tables(0).Rows(0)("data")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idrequisitante")) Then
                Me.idrequisitante = Dados.Tables(0).Rows(0)("idrequisitante")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idinstituicao")) Then
                Me.idinstituicao = Dados.Tables(0).Rows(0)("idinstituicao")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("idconvenio")) Then
                Me.idconvenio = Dados.Tables(0).Rows(0)("idconvenio")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idpedido_p")) Then
                Me.idpedido_p = Dados.Tables(0).Rows(0)("idpedido_p")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("idusuario")) Then
                Me.idusuario = Dados.Tables(0).Rows(0)("idusuario")
            End If
            ' The monetary totals from here down convert implicitly to Decimal, so a column
            ' holding a non-numeric value would throw at this point.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totalchs")) Then
                Me.totalchs = Dados.Tables(0).Rows(0)("totalchs")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totalreal")) Then
                Me.totalreal = Dados.Tables(0).Rows(0)("totalreal")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("qtdexames")) Then
                Me.qtdexames = Dados.Tables(0).Rows(0)("qtdexames")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaladicional")) Then
                Me.totaladicional = Dados.Tables(0).Rows(0)("totaladicional")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaldesconto")) Then
                Me.totaldesconto = Dados.Tables(0).Rows(0)("totaldesconto")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaladiantamento")) Then
                Me.totaladiantamento = Dados.Tables(0).Rows(0)("totaladiantamento")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totalconvenio")) Then
                Me.totalconvenio = Dados.Tables(0).Rows(0)("totalconvenio")
            End If
            ' The client-side and agreement-side extra and discount totals are loaded as four
            ' independent columns; none is computed from another or from totaladicional and
            ' totaldesconto.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaladicionalclie")) Then
                Me.totaladicionalclie = Dados.Tables(0).Rows(0)("totaladicionalclie")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaldescontoclie")) Then
                Me.totaldescontoclie = Dados.Tables(0).Rows(0)("totaldescontoclie")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaladicionalconv")) Then
                Me.totaladicionalconv = Dados.Tables(0).Rows(0)("totaladicionalconv")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totaldescontoconv")) Then
                Me.totaldescontoconv = Dados.Tables(0).Rows(0)("totaldescontoconv")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("totalcliente")) Then
                Me.totalcliente = Dados.Tables(0).Rows(0)("totalcliente")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("horario")) Then
                ' horario, horaautorizacao and horarioentrega are the only columns copied with an
                ' explicit ToString, so whatever type the driver returns for them becomes text
                ' before it is stored.
                Me.horario = Dados.Tables(0).Rows(0)("horario").ToString()
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("numeroguiaautorizacao")) Then
                ' String columns are assigned without ToString, relying on implicit conversion of
                ' the cell to String.
                Me.numeroguiaautorizacao = Dados.Tables(0).Rows(0)("numeroguiaautorizacao")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("pacienteinternado")) Then
                ' Copied as a plain number; no mapping to a yes/no value happens here.
                Me.pacienteinternado = Dados.Tables(0).Rows(0)("pacienteinternado")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("numeroguiaprincipal")) Then
                Me.numeroguiaprincipal = Dados.Tables(0).Rows(0)("numeroguiaprincipal")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("dataautorizacao")) Then
                Me.dataautorizacao = Dados.Tables(0).Rows(0)("dataautorizacao")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("horaautorizacao")) Then
                ' Same ToString conversion as horario, so this value is kept as text and separate
                ' from the dataautorizacao date.
                Me.horaautorizacao = Dados.Tables(0).Rows(0)("horaautorizacao").ToString()
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("previstaentrega")) Then
                Me.previstaentrega = Dados.Tables(0).Rows(0)("previstaentrega")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("horarioentrega")) Then
                ' Called without parentheses, which VB accepts for a parameterless method; the
                ' result is the same as the ToString() calls above.
                Me.horarioentrega = Dados.Tables(0).Rows(0)("horarioentrega").ToString
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("senhautorizacao")) Then
                ' Stored as loaded, with no change to its text, next to its validadesenha date
                ' read in the following block.
                Me.senhautorizacao = Dados.Tables(0).Rows(0)("senhautorizacao")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("validadesenha")) Then
                Me.validadesenha = Dados.Tables(0).Rows(0)("validadesenha")
            End If
            ' Implicit Date conversion as for the other date columns; a null leaves the field at
            ' its current value.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("dum")) Then
                Me.dum = Dados.Tables(0).Rows(0)("dum")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("dataemissaoguia")) Then
                Me.dataemissaoguia = Dados.Tables(0).Rows(0)("dataemissaoguia")
            End If

            ' Loaded independently of idconvenio; nothing here checks that the two ids belong
            ' together.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idconvenioplano")) Then
                Me.idconvenioplano = Dados.Tables(0).Rows(0)("idconvenioplano")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("caratersolicitacao")) Then
                Me.caratersolicitacao = Dados.Tables(0).Rows(0)("caratersolicitacao")
            End If

            If Not IsDBNull(Dados.Tables(0).Rows(0)("cid10")) Then
                Me.cid10 = Dados.Tables(0).Rows(0)("cid10")
            End If
            ' The coded integer columns from here to tempodedoenca are copied as raw numbers with
            ' no range checking.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("tipoatendimento")) Then
                Me.tipoatendimento = Dados.Tables(0).Rows(0)("tipoatendimento")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("nivelprioridade")) Then
                Me.nivelprioridade = Dados.Tables(0).Rows(0)("nivelprioridade")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("indicacaoacidente")) Then
                Me.indicacaoacidente = Dados.Tables(0).Rows(0)("indicacaoacidente")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("tipodesaida")) Then
                Me.tipodesaida = Dados.Tables(0).Rows(0)("tipodesaida")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("tipodedoenca")) Then
                Me.tipodedoenca = Dados.Tables(0).Rows(0)("tipodedoenca")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("tempodedoenca")) Then
                Me.tempodedoenca = Dados.Tables(0).Rows(0)("tempodedoenca")
            End If
            ' The two tempodedoenca-related columns are read as separate values: an Integer here
            ' and text in undtempodoenca, each null-checked on its own.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("undtempodoenca")) Then
                Me.undtempodoenca = Dados.Tables(0).Rows(0)("undtempodoenca")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("indicacaoclinica")) Then
                Me.indicacaoclinica = Dados.Tables(0).Rows(0)("indicacaoclinica")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("observacoes")) Then
                Me.observacoes = Dados.Tables(0).Rows(0)("observacoes")
            End If
            ' numeroquarto is kept as text, so leading zeros or letters in the column survive
            ' unchanged.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("numeroquarto")) Then
                Me.numeroquarto = Dados.Tables(0).Rows(0)("numeroquarto")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("protocolo")) Then
                Me.protocolo = Dados.Tables(0).Rows(0)("protocolo")
            End If
            If Not IsDBNull(Dados.Tables(0).Rows(0)("localizacaopaciente")) Then
                Me.localizacaopaciente = Dados.Tables(0).Rows(0)("localizacaopaciente")
            End If

            ' The last column read; if tbpedidos lacks any column named in these blocks, indexing
            ' Rows(0) by that name throws an ArgumentException and the properties after it are not
            ' loaded.
            If Not IsDBNull(Dados.Tables(0).Rows(0)("idadestr")) Then
                Me.idadestr = Dados.Tables(0).Rows(0)("idadestr")
            End If

        End If
    End Sub
#End Region

End Class
