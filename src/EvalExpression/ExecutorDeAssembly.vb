' Contract for executors created in another application domain. Inheriting MarshalByRefObject
' means callers hold a proxy to them.
Namespace EvalExpression
Public MustInherit Class ExecutorDeAssembly
    Inherits MarshalByRefObject

    Public MustOverride Sub Load(fileName As String, typeName As String, ByVal domainOriginal As AppDomain)
    Public MustOverride Function Execute(ByVal lista As List(Of Expressao)) As Double
End Class
End Namespace
