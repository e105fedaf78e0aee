' Exposes SMS and patient-age settings as plain get/set properties over the class's backing
' fields, and reads the highest parameter id from the tbparametros table.
Partial Public Class clnParametrosWeb

    Public Property senhausuariosms3() As String
        Get
            Return msenhausuariosms3
        End Get
        Set(ByVal Value As String)
            msenhausuariosms3 = Value
        End Set
    End Property

    Public Property idadepacienteemanos() As Boolean
        Get
            Return midadepacienteemanos
        End Get
        Set(ByVal Value As Boolean)
            midadepacienteemanos = Value
        End Set
    End Property

    Public Property enviarsms() As Boolean
        Get
            Return menviarsms
        End Get
        Set(ByVal Value As Boolean)
            menviarsms = Value
        End Set
    End Property

    Public Property portasms() As String
        Get
            Return mportasms
        End Get
        Set(ByVal Value As String)
            mportasms = Value
        End Set
    End Property

    Public Property numerosmsc() As String
        Get
            Return mnumerosmsc
        End Get
        Set(ByVal Value As String)
            mnumerosmsc = Value
        End Set
    End Property

    Public Function BuscarCod() As Integer
        Dim str As String
        Dim myId As Integer

        ' Sorting descending and keeping one row yields the largest existing idparametro (ids 3
        ' and 7 give 7), so the method returns that id itself, not the next free one.
        str = "select idparametro from tbparametros order by idparametro desc limit 1"
        Dim ADS As New clsDados()
        myId = ADS.RetornarIdNumerico(str)
        ' A zero result becomes 1, so callers never receive 0 from this method.
        If myId = 0 Then myId = 1
        Return myId
    End Function

End Class
