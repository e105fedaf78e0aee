' Holds entries for the function table. A local entry pairs a delegate with the argument count it
' was registered with.
Namespace EvalExpression
Public MustInherit Class Delegates
    Protected numParametros As Integer = 0
    Public ReadOnly Property pNumParametros() As Integer
        Get
            Return numParametros
        End Get
    End Property
    ''' <summary>
    ''' A function receives its argument nodes unevaluated, so each one decides which arguments to
    ''' run.
    ''' </summary>
    Delegate Function FuncaoComListaDeParam(ByVal list As System.Collections.Generic.List(Of Expressao)) As Double

End Class

Public Class ExecutorEmSandBox


End Class

Public Class ExecutorLocal
    Inherits Delegates
    Public funcao As FuncaoComListaDeParam

    Public Sub New(ByVal p_funcao As FuncaoComListaDeParam, ByVal p_numParametros As Integer)
        numParametros = p_numParametros
        funcao = p_funcao
    End Sub
End Class

End Namespace
