' Binds a library file and type name to the executor that runs them, so callers can evaluate a
' loaded function with an argument list.
Namespace EvalExpression
Public Class FunctionWrapper

    Dim fileName As String
    Dim typeName As String

    Dim executor As ExecutorDeAssembly

    Public Sub New(ByVal p_fileName As String, ByVal p_typeName As String, ByVal p_processor As ExecutorDeAssembly)
        fileName = p_fileName
        typeName = p_typeName
        executor = p_processor
        ' A missing executor is rejected at construction, and the message names both the file and
        ' the type.
        If executor Is Nothing Then
            Throw New Exception("Erro na carga da dll " + fileName + " tipo " + typeName)

        End If
    End Sub

    Public Function Execute(ByVal lista As List(Of Expressao)) As Double
        If Not executor Is Nothing Then
            Return executor.Execute(lista)
        Else
            Throw New Exception("Erro na execução da dll " + fileName)
        End If
    End Function
End Class
End Namespace
