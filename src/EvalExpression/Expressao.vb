' Builds expression trees in which each node evaluates itself through Execute. Numbers return
' their parsed value. Unary and binary operators evaluate their children first and then combine
' the results. Function calls look up their name in the shared function table and pass it their
' argument nodes unevaluated. Every node derives from MarshalByRefObject, so a tree handed to code
' in another application domain is used by reference, and each Execute call runs back in the
' domain that built it. Each node records posicao, the position given by whoever created it.
Namespace EvalExpression
''' <summary>
''' Classe geral, para tipificar expressões
''' </summary>
Public MustInherit Class Expressao
    Inherits MarshalByRefObject
    Public posicao As Integer = 0

    Public MustOverride Function Execute() As Double


End Class
''' <summary>
''' Besides the Execute that walks the tree, unary and binary nodes have an overload that applies
''' only the operator to values that are already computed.
''' </summary>
Public MustInherit Class Unario
    Inherits Expressao

    Public exp As Expressao

    Public MustOverride Overloads Overrides Function Execute() As Double
    Public MustOverride Overloads Function Execute(ByVal val As Double) As Double
End Class
Public Class AbrePar
    Inherits Expressao
    Public Sub New(ByVal posicao As Integer)
        Me.posicao = posicao
    End Sub

    ''' <summary>
    ''' An opening-parenthesis node evaluates to 1.0 and otherwise only carries its position.
    ''' </summary>
    Public Overrides Function Execute() As Double
        Return 1.0
    End Function
End Class

Public Class Menos
    Inherits Unario
    Public Sub New(ByVal posicao As Integer, ByVal pExp As Expressao)
        exp = pExp
        Me.posicao = posicao
    End Sub
    Public Overrides Function Execute() As Double
        ' For example, a child worth 3 yields -3.
        Return exp.Execute * -1
    End Function
    Public Overloads Overrides Function Execute(ByVal val As Double) As Double
        Return val * -1
    End Function
End Class
Public Class Mais
    Inherits Unario
    Public Sub New(ByVal posicao As Integer, ByVal pExp As Expressao)
        exp = pExp
        Me.posicao = posicao
    End Sub
    Public Overrides Function Execute() As Double
        Return exp.Execute
    End Function
    Public Overloads Overrides Function Execute(ByVal val As Double) As Double
        Return val
    End Function

End Class
Public MustInherit Class Binario
    Inherits Expressao

    Public expEsquerda As Expressao
    Public expDireita As Expressao

    Public Overloads MustOverride Overrides Function Execute() As Double
    Public MustOverride Overloads Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double

End Class

Public Class Adicao
    Inherits Binario
    Public Sub New(ByVal posicao As Integer, ByVal pExpEsq As Expressao, ByVal pExpDir As Expressao)
        expEsquerda = pExpEsq
        expDireita = pExpDir
        Me.posicao = posicao
    End Sub
    ''' <summary>
    ''' The left operand is evaluated before the right, so any exception from the left side is
    ''' raised first.
    ''' </summary>
    Public Overrides Function Execute() As Double
        Dim valEsq As Double = expEsquerda.Execute
        Dim valDir As Double = expDireita.Execute

        Return valEsq + valDir
    End Function
    Public Overloads Overrides Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double
        Return valesq + valdir
    End Function
End Class
Public Class Subtracao
    Inherits Binario
    Public Sub New(ByVal posicao As Integer, ByVal pExpEsq As Expressao, ByVal pExpDir As Expressao)
        expEsquerda = pExpEsq
        expDireita = pExpDir
        Me.posicao = posicao
    End Sub
    Public Overrides Function Execute() As Double
        Dim valEsq As Double = expEsquerda.Execute
        Dim valDir As Double = expDireita.Execute

        Return valEsq - valDir

    End Function
    Public Overloads Overrides Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double
        Return valesq - valdir
    End Function
End Class
Public Class Multiplicacao
    Inherits Binario
    Public Sub New(ByVal posicao As Integer, ByVal pExpEsq As Expressao, ByVal pExpDir As Expressao)
        expEsquerda = pExpEsq
        expDireita = pExpDir
        Me.posicao = posicao
    End Sub
    Public Overrides Function Execute() As Double
        Dim valEsq As Double = expEsquerda.Execute
        Dim valDir As Double = expDireita.Execute
        Return valEsq * valDir
    End Function
    Public Overloads Overrides Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double
        Return valesq * valdir

    End Function
End Class
Public Class Divisao
    Inherits Binario
    Public Sub New(ByVal posicao As Integer, ByVal pExpEsq As Expressao, ByVal pExpDir As Expressao)
        expEsquerda = pExpEsq
        expDireita = pExpDir
        Me.posicao = posicao
    End Sub
    ''' <summary>
    ''' Double division does not throw on zero: 1/0 gives positive infinity and 0/0 gives NaN.
    ''' </summary>
    Public Overrides Function Execute() As Double
        Dim valEsq As Double = expEsquerda.Execute
        Dim valDir As Double = expDireita.Execute
        Return valEsq / valDir
    End Function
    Public Overloads Overrides Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double
        Return valesq / valdir
    End Function
End Class
Public Class Potenciacao
    Inherits Binario
    Public Sub New(ByVal posicao As Integer, ByVal pExpEsq As Expressao, ByVal pExpDir As Expressao)
        expEsquerda = pExpEsq
        expDireita = pExpDir
        Me.posicao = posicao
    End Sub
    ''' <summary>
    ''' The ^ operator on Doubles calls Math.Pow, so 2^0.5 is about 1.414, and a negative base with
    ''' a fractional exponent gives NaN.
    ''' </summary>
    Public Overrides Function Execute() As Double
        Dim valEsq As Double = expEsquerda.Execute
        Dim valDir As Double = expDireita.Execute
        Return valEsq ^ valDir
    End Function
    Public Overloads Overrides Function Execute(ByVal valesq As Double, ByVal valdir As Double) As Double
        Return valesq ^ valdir
    End Function
End Class
Public Class Numero
    Inherits Expressao
    Dim sval As String
    Dim val As Double
    ''' <summary>
    ''' The text is converted once, here in the constructor, so malformed digits raise an error when
    ''' the node is built, not when it is evaluated.
    ''' </summary>
    Public Sub New(ByVal posicao As Integer, ByVal pnome As String)
        Me.sval = pnome
        ' The lexer only ever produces a dot as the decimal point, so the text is read with the
        ' invariant culture.
        Me.val = Convert.ToDouble(pnome, System.Globalization.CultureInfo.InvariantCulture)
        Me.posicao = posicao
    End Sub
    Public Overrides Function Execute() As Double

        Return val
    End Function

End Class
Public Class Funcao
    Inherits Expressao
    Public lista As List(Of Expressao)

    Public nome As String
    ''' <summary>
    ''' The name is upper-cased so that lookups ignore case: "menor" and "Menor" both find the entry
    ''' registered as "MENOR".
    ''' </summary>
    Public Sub New(ByVal posicao As Integer, ByVal pnome As String)
        nome = pnome.ToUpper
        lista = New List(Of Expressao)
        Me.posicao = posicao
    End Sub

    ''' <summary>
    ''' Arguments are kept in the order they are added, and each function reads them by index.
    ''' </summary>
    Public Sub AddExpressao(ByVal exp As Expressao)
        lista.Add(exp)
    End Sub
    Public Overloads Overrides Function Execute() As Double
        ' Inicializa builds the table only on its first call, so every evaluation can call it.
        Funcoes.Inicializa()
        Dim delega As Delegates = Nothing
        If Not Funcoes.ListaFuncoes.TryGetValue(nome, delega) Then

            Throw New Exception("Função Inexistente")

        End If
        Dim myType As Type = delega.GetType()
        ' Dispatch uses the simple name of the entry's runtime type. A local entry invokes its
        ' delegate with the argument list, and an unrecognised type raises the same error as an
        ' unknown name.
        Select Case myType.Name
            Case "ExecutorLocal"
                Dim f As ExecutorLocal = CType(delega, ExecutorLocal)
                Return f.funcao.Invoke(lista)
            Case "ExecutorEmSandBox"
                MsgBox("Não implementado. Desculpe", MsgBoxStyle.Information, "Expressao.vb")
                Return 0
            Case Else
                Throw New Exception("Função Inexistente")

        End Select
    End Function

End Class

End Namespace
