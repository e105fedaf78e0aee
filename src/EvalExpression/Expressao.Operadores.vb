' Node classes for the expression tree that the parser builds. Each constructor records a position
' from the lexer and its operand nodes, and the parser links them by popping operands off its
' stack. Binary nodes store the left operand in exp1 and the right in exp2. Unary nodes store
' their single operand in exp. Funcao holds a call's name and its arguments. AbrePar is only a
' marker the parser keeps on its stack while it reads a parenthesised group.
Namespace EvalExpression
    ''' <summary>
    ''' Marker that unaryExp pushes beneath a parenthesised sub-expression and pops again at the
    ''' matching close.
    ''' </summary>
    Friend Class AbrePar
        Inherits Expressao

        Public Sub New()

        End Sub

        Public Sub New(posicao As Integer)
            Me.posicao = posicao
        End Sub

    End Class

    ''' <summary>
    ''' The parser pops the right operand first and the left second, so exp1 is the left operand:
    ''' 5+2 gives exp1 = 5 and exp2 = 2.
    ''' </summary>
    Friend Class Adicao
        Inherits ExpBinary

        Public Sub New(posicao As Integer, exp1 As Expressao, exp2 As Expressao)
            Me.posicao = posicao
            Me.exp1 = exp1
            Me.exp2 = exp2
        End Sub

    End Class


    ''' <summary>
    ''' Call node: expFuncao appends each argument to lista in source order, then checks lista.Count
    ''' against the registered arity after the closing parenthesis.
    ''' </summary>
    Friend Class Funcao
        Inherits Expressao

        Public lista As List(Of Expressao)

        Public nome As String

        ''' <summary>
        ''' Starts with an empty argument list, so a zero-argument call has lista.Count = 0.
        ''' </summary>
        Public Sub New(posicao As Integer, nome As String)
            Me.posicao = posicao
            Me.nome = nome
            lista = New List(Of Expressao)
        End Sub

        Public Sub AddExpressao(f As Expressao)
            lista.Add(f)
        End Sub

    End Class


    Friend Class Subtracao
        Inherits ExpBinary

        Public Sub New(posicao As Integer, exp1 As Expressao, exp2 As Expressao)
            Me.posicao = posicao
            Me.exp1 = exp1
            Me.exp2 = exp2
        End Sub

    End Class


    Friend Class Divisao
        Inherits ExpBinary
        Public Sub New(posicao As Integer, exp1 As Expressao, exp2 As Expressao)
            Me.posicao = posicao
            Me.exp1 = exp1
            Me.exp2 = exp2
        End Sub
    End Class


    ''' <summary>
    ''' Built by unaryExp for a prefix plus; its posicao is the lexer position after the operand,
    ''' not the sign's own column.
    ''' </summary>
    Friend Class Mais
        Inherits ExpUn

        Public Sub New(posicao As Integer, exp As Expressao)
            Me.posicao = posicao
            Me.exp = exp
        End Sub


    End Class

    Friend Class Menos
        Inherits ExpUn

        Public Sub New(posicao As Integer, exp As Expressao)
            Me.posicao = posicao
            Me.exp = exp
        End Sub


    End Class

    Friend Class Multiplicacao
        Inherits ExpBinary

        Public Sub New(posicao As Integer, exp1 As Expressao, exp2 As Expressao)
            Me.posicao = posicao
            Me.exp1 = exp1
            Me.exp2 = exp2

        End Sub

    End Class

    ''' <summary>
    ''' Leaf for a numeric literal, holding the value the lexer returned.
    ''' </summary>
    Friend Class Numero
        Inherits Expressao

        Public val As Double

        Public Sub New(posicao As Integer, val As Double)
            Me.posicao = posicao
            Me.val = val
        End Sub


    End Class

    ''' <summary>
    ''' Built by multExp, binding tighter than * and /: 2*3^2 is 2*(3^2) = 18. Powers group left to
    ''' right: 2^3^2 is (2^3)^2 = 64.
    ''' </summary>
    Friend Class Potenciacao
        Inherits ExpBinary

        Public Sub New(posicao As Integer, exp1 As Expressao, exp2 As Expressao)
            Me.posicao = posicao
            Me.exp1 = exp1
            Me.exp2 = exp2
        End Sub
    End Class

End Namespace
