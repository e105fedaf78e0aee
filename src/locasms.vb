''' <summary>
''' Holds a numeric status, a date kept as text, and a message.
''' </summary>
Public Class locasms
    Property status As Integer
    Property data As String
    Property msg As String
End Class
