Namespace EvalExpression
Public Class Avaliador
    Public Shared Function avalia(ByVal exp As String) As Double

        'erro
        If exp Is Nothing OrElse exp = "" Then
            If exp <> "" Then
                Throw New Exception("Expressão vazia: " + vbCr + exp)
            Else
                Throw New Exception("Expressão vazia ")
            End If
        End If
        Dim lexico As Lexico = New Lexico(exp)

        Dim parser As Parser = New Parser(lexico)
        ' Ensures the function table exists before the tree is built and evaluated.
        Funcoes.Inicializa()
        ' Parsing runs before AST is read, since the tree is taken from the parser afterwards;
        ' Execute then evaluates it to the Double result.
        parser.ParseExpressao()
        Dim ast As Expressao = parser.AST()
        Dim retorno As Double = ast.Execute
        Return retorno
    End Function
End Class
End Namespace
