' Declares one member that reduces a list of Expressao, within an AppDomain, to a Double.
Namespace EvalExpression
    Public Interface IExecutorDeDll
        Function Execute(lista As List(Of Expressao), current As AppDomain) As Double
    End Interface
End Namespace
