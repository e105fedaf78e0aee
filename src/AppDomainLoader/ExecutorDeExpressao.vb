Imports System.IO

Namespace AppDomainLoader
''' <summary>
''' Runs inside the secondary domain. The library is therefore loaded there, not in the caller's
''' domain.
''' </summary>
Public Class ExecutorDeExpressao
    Inherits Jalnenex.EvalExpression.ExecutorDeAssembly

    Dim assembly As System.Reflection.Assembly
    Dim domainOriginal As AppDomain
    Dim typeName As String
    Public Overrides Sub Load(p_fileName As String, ByVal p_typeName As String, ByVal p_domainOriginal As AppDomain)
        domainOriginal = p_domainOriginal
        typeName = p_typeName
        ' Loaded by its path, with the extension added. For example, "libs\calc" loads "libs\calc.dll",
        ' so libraries from different directories load in the one shared domain.
        assembly = System.Reflection.Assembly.LoadFrom(p_fileName + ".dll")

    End Sub

    Public Overrides Function Execute(ByVal lista As List(Of Jalnenex.EvalExpression.Expressao)) As Double

        ' A new instance of the type is created on every call. A missing type gives Nothing, and a
        ' type that does not implement IExecutorDeDll fails the cast.
        Dim executor As EvalExpression.IExecutorDeDll = CType(assembly.CreateInstance(typeName), EvalExpression.IExecutorDeDll)
        If executor Is Nothing Then
            Throw New Exception("Tipo inválido para execução: " & typeName)
        End If
        ' The caller's domain is passed along with the argument nodes, which stay in that domain
        ' and are reached through proxies.
        Return executor.Execute(lista, domainOriginal)


    End Function

End Class

End Namespace
