' Replacement for CreateObject: there is no COM here, so CreateObject makes the class of this
' program whose ProgId attribute or full name fits the name asked for. Being in the program's own
' namespace, it is found before Microsoft.VisualBasic's CreateObject.
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Module ComObjects

    Public Function CreateObject(ByVal ProgId As String, Optional ByVal ServerName As String = "") As Object
        For Each tipo As Type In GetType(ComObjects).Assembly.GetTypes()
            Dim atributo As ProgIdAttribute = tipo.GetCustomAttribute(Of ProgIdAttribute)()
            If (atributo IsNot Nothing AndAlso String.Equals(atributo.Value, ProgId, StringComparison.OrdinalIgnoreCase)) OrElse
               String.Equals(tipo.FullName, ProgId, StringComparison.OrdinalIgnoreCase) Then
                Return Activator.CreateInstance(tipo)
            End If
        Next
        Throw New Exception("Cannot create ActiveX component '" & ProgId & "'.")
    End Function

End Module
