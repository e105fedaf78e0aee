Partial Public Class clnParametros

    ''' <summary>
    ''' The value is stored and returned as is, with no range check, so a negative Decimal or one
    ''' with a fractional part is kept exactly as given. The same holds for the other Decimal
    ''' properties in this class.
    ''' </summary>
    Public Property colunalocalizacaopaciente() As Decimal
        Get
            Return Me.mcolunalocalizacaopaciente
        End Get

        Set(value As Decimal)
            Me.mcolunalocalizacaopaciente = value
        End Set
    End Property

    ''' <summary>
    ''' This Decimal is kept without rounding, so 2.5 is read back as 2.5.
    ''' </summary>
    Public Property linhanumeroquarto() As Decimal
        Get
            Return Me.mlinhanumeroquarto
        End Get

        Set(value As Decimal)
            Me.mlinhanumeroquarto = value
        End Set
    End Property

    Public Property colunanumeroquarto() As Decimal
        Get
            Return Me.mcolunanumeroquarto
        End Get

        Set(value As Decimal)
            Me.mcolunanumeroquarto = value
        End Set
    End Property

    Public Property linhamatricula() As Decimal
        Get
            Return Me.mlinhamatricula
        End Get

        Set(value As Decimal)
            Me.mlinhamatricula = value
        End Set
    End Property

    Public Property colunamatricula() As Decimal
        Get
            Return Me.mcolunamatricula
        End Get

        Set(value As Decimal)
            Me.mcolunamatricula = value
        End Set
    End Property

    ''' <summary>
    ''' Integer setters here accept any Integer, zero and negatives included, because nothing
    ''' compares the value before storing it.
    ''' </summary>
    Public Property tamfontecnpj() As Integer
        Get
            Return Me.mtamfontecnpj
        End Get

        Set(value As Integer)
            Me.mtamfontecnpj = value
        End Set
    End Property

    ''' <summary>
    ''' String properties keep whatever value is assigned, so Nothing or an empty string is read
    ''' back unchanged, and callers must handle both.
    ''' </summary>
    Public Property tmpfoto01() As String
        Get
            Return Me.mtmpfoto01
        End Get

        Set(value As String)
            Me.mtmpfoto01 = value
        End Set
    End Property

    ''' <summary>
    ''' The four numbered Integer values are independent. Setting one does not change the others or
    ''' the arquivofoto string with the same number.
    ''' </summary>
    Public Property foto01() As Integer
        Get
            Return Me.mfoto01
        End Get

        Set(value As Integer)
            Me.mfoto01 = value
        End Set
    End Property

    Public Property foto02() As Integer
        Get
            Return Me.mfoto02
        End Get

        Set(value As Integer)
            Me.mfoto02 = value
        End Set
    End Property

    Public Property foto03() As Integer
        Get
            Return Me.mfoto03
        End Get

        Set(value As Integer)
            Me.mfoto03 = value
        End Set
    End Property

    Public Property foto04() As Integer
        Get
            Return Me.mfoto04
        End Get

        Set(value As Integer)
            Me.mfoto04 = value
        End Set
    End Property

    ''' <summary>
    ''' Each arquivofoto property is a separate String, read back exactly as assigned. No path or
    ''' file check is made here.
    ''' </summary>
    Public Property arquivofoto1() As String
        Get
            Return Me.marquivofoto1
        End Get

        Set(value As String)
            Me.marquivofoto1 = value
        End Set
    End Property

    Public Property arquivofoto2() As String
        Get
            Return Me.marquivofoto2
        End Get

        Set(value As String)
            Me.marquivofoto2 = value
        End Set
    End Property

    Public Property arquivofoto3() As String
        Get
            Return Me.marquivofoto3
        End Get

        Set(value As String)
            Me.marquivofoto3 = value
        End Set
    End Property

    Public Property arquivofoto4() As String
        Get
            Return Me.marquivofoto4
        End Get

        Set(value As String)
            Me.marquivofoto4 = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Double, including NaN and infinity.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            ' The type is Double, so a caller that needs an Integer must convert it. CInt rounds
            ' half to even, so 2.5 becomes 2.
            Return Me.mNumRegistros
        End Get

        Set(value As Double)
            Me.mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' The sms text properties store the message text untouched. Nothing here trims it, limits its
    ''' length or fills in a default.
    ''' </summary>
    Public Property smsorcamento() As String
        Get
            Return Me.msmsorcamento
        End Get

        Set(value As String)
            Me.msmsorcamento = value
        End Set
    End Property

    Public Property smscobranca() As String
        Get
            Return Me.msmscobranca
        End Get

        Set(value As String)
            Me.msmscobranca = value
        End Set
    End Property

    Public Property smscoleta() As String
        Get
            Return Me.msmscoleta
        End Get

        Set(value As String)
            Me.msmscoleta = value
        End Set
    End Property

    Public Property smsentrega() As String
        Get
            Return Me.msmsentrega
        End Get

        Set(value As String)
            Me.msmsentrega = value
        End Set
    End Property

    Public Property celularempresasms() As String
        Get
            Return Me.mcelularempresasms
        End Get

        Set(value As String)
            Me.mcelularempresasms = value
        End Set
    End Property

    ''' <summary>
    ''' This is a plain flag: the getter returns the last value passed to the setter.
    ''' </summary>
    Public Property copiasms() As Boolean
        Get
            Return Me.mcopiasms
        End Get

        Set(value As Boolean)
            Me.mcopiasms = value
        End Set
    End Property

    Public Property paginarconsultapedidos() As Boolean
        Get
            Return Me.mpaginarconsultapedidos
        End Get

        Set(value As Boolean)
            Me.mpaginarconsultapedidos = value
        End Set
    End Property

    ''' <summary>
    ''' The type is Decimal, so an interval such as 1.5 keeps its fraction. No lower bound stops 0
    ''' or a negative value.
    ''' </summary>
    Public Property intervalosms() As Decimal
        Get
            Return Me.mintervalosms
        End Get

        Set(value As Decimal)
            Me.mintervalosms = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted, and this class gives no meaning to particular values.
    ''' </summary>
    Public Property metodoenviosms() As Integer
        Get
            Return Me.mmetodoenviosms
        End Get

        Set(value As Integer)
            Me.mmetodoenviosms = value
        End Set
    End Property

    Public Property metodoarmazenamento() As Integer
        Get
            Return Me.mmetodoarmazenamento
        End Get

        Set(value As Integer)
            Me.mmetodoarmazenamento = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as given. BuscarCod does not read it, so the lookup below is not
    ''' filtered by it.
    ''' </summary>
    Public Property idempresa() As Integer
        Get
            Return Me.midempresa
        End Get

        Set(value As Integer)
            Me.midempresa = value
        End Set
    End Property

    ''' <summary>
    ''' The numbered chavesms, usuariosms and senhausuariosms properties form parallel groups of
    ''' Strings. Each is stored and returned as plain text with no change.
    ''' </summary>
    Public Property chavesms1() As String
        Get
            Return Me.mchavesms1
        End Get

        Set(value As String)
            Me.mchavesms1 = value
        End Set
    End Property

    Public Property chavesms2() As String
        Get
            Return Me.mchavesms2
        End Get

        Set(value As String)
            Me.mchavesms2 = value
        End Set
    End Property

    Public Property chavesms3() As String
        Get
            Return Me.mchavesms3
        End Get

        Set(value As String)
            Me.mchavesms3 = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry is kept separate from the chavesms and senhausuariosms entries with the same
    ''' number. Changing one number's user does not change its key or its password.
    ''' </summary>
    Public Property usuariosms1() As String
        Get
            Return Me.musuariosms1
        End Get

        Set(value As String)
            Me.musuariosms1 = value
        End Set
    End Property

    Public Property usuariosms2() As String
        Get
            Return Me.musuariosms2
        End Get

        Set(value As String)
            Me.musuariosms2 = value
        End Set
    End Property

    Public Property usuariosms3() As String
        Get
            Return Me.musuariosms3
        End Get

        Set(value As String)
            Me.musuariosms3 = value
        End Set
    End Property

    Public Property senhausuariosms1() As String
        Get
            Return Me.msenhausuariosms1
        End Get

        Set(value As String)
            Me.msenhausuariosms1 = value
        End Set
    End Property

    Public Property senhausuariosms2() As String
        Get
            Return Me.msenhausuariosms2
        End Get

        Set(value As String)
            Me.msenhausuariosms2 = value
        End Set
    End Property

    Public Property senhausuariosms3() As String
        Get
            Return Me.msenhausuariosms3
        End Get

        Set(value As String)
            Me.msenhausuariosms3 = value
        End Set
    End Property

    ''' <summary>
    ''' Inside this class the flag has no effect; whatever code reads it decides what True means.
    ''' </summary>
    Public Property idadepacienteemanos() As Boolean
        Get
            Return Me.midadepacienteemanos
        End Get

        Set(value As Boolean)
            Me.midadepacienteemanos = value
        End Set
    End Property

    Public Property enviarsms() As Boolean
        Get
            Return Me.menviarsms
        End Get

        Set(value As Boolean)
            Me.menviarsms = value
        End Set
    End Property

    ''' <summary>
    ''' The value is held as a String, so it is kept verbatim and not parsed into a number.
    ''' </summary>
    Public Property portasms() As String
        Get
            Return Me.mportasms
        End Get

        Set(value As String)
            Me.mportasms = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as text, so leading zeros or a leading plus sign survive a round trip.
    ''' </summary>
    Public Property numerosmsc() As String
        Get
            Return Me.mnumerosmsc
        End Get

        Set(value As String)
            Me.mnumerosmsc = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the latest settings record number, or 1 when the lookup yields 0.
    ''' </summary>
    Public Function BuscarCod() As Integer

        ' Holds the query text that is passed to clsDados below.
        Dim strsql As String

        ' Holds the numeric result of the lookup, which is returned after the zero check.
        Dim threcord As Integer

        ' Declared here and assigned below, so the query can only run once the object exists.
        Dim objCon As clsDados


        ' Selects the highest idparametro, which is the latest existing record number, not the
        ' next free one. A caller that needs a new key must add to it. LIMIT is not accepted by
        ' SQL Server, so this query needs a database that supports it.
        strsql = "select idparametro from tbparametros order by idparametro desc limit 1"

        ' A new clsDados is created on every call. Nothing here keeps or releases it.
        objCon = New clsDados

        ' The returned number is used directly. For a table holding idparametro values 3, 5 and 9,
        ' the descending order puts 9 first, and threcord becomes 9.
        threcord = objCon.RetornarIdNumerico(strsql)

        ' A result of 0 becomes 1, so this method never returns 0. Any other value, negative
        ' included, passes through unchanged.
        If threcord = 0 Then threcord = 1

        ' Callers get the highest existing key, for example 9, or 1 when the lookup gives 0. A
        ' result of 1 can therefore mean either an existing record 1 or a zero result.
        Return threcord

    End Function

End Class
