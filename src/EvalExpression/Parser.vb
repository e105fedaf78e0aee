' Recursive-descent parser that turns the lexer's token stream into an expression tree, with each
' level written as a small state machine. exp handles + and -, multExp handles *, / and ^,
' unaryExp handles numbers, signs, parentheses and calls, and expFuncao handles call syntax. Every
' routine starts on its first token and stops on the first token it does not consume, which the
' caller then inspects. Finished sub-expressions pass upward on a shared stack, where operators
' pop their operands and push the combined node. ParseExpressao must run before AST, which hands
' back the single remaining node.
Namespace EvalExpression
    Public Class Parser

        ''' <summary>
        ''' Operand stack: each completed sub-expression leaves one node here, and AbrePar markers
        ''' sit beneath unfinished parenthesised groups.
        ''' </summary>
        Private stack As Stack(Of Expressao)
        Private lex As Lexico
        ''' <summary>
        ''' Nesting depth of exp calls, used to reject a ')' at the outermost level; it is Shared,
        ''' so there is one count for all Parser instances, and ParseExpressao resets it.
        ''' </summary>
        Private Shared level As Integer

        Public Sub New(lexicoParaUsar As Lexico)
            lex = lexicoParaUsar
        End Sub

        ''' <summary>
        ''' Primes the lexer with the first token before exp runs, because every routine reads the
        ''' current token rather than fetching its own first token.
        ''' </summary>
        Public Sub ParseExpressao()
            level = 0
            stack = New Stack(Of Expressao)
            lex.pegaToken()
            exp()
        End Sub

        ''' <summary>
        ''' Succeeds only when exactly one node is left, and it pops that node, so a second call
        ''' throws. An empty input leaves zero nodes and also throws.
        ''' </summary>
        Public Function AST() As Expressao 'Retorna a expressão no topo da pilha
            If stack.Count = 1 Then
                Dim r As Expressao
                r = stack.Pop
                Return r
            Else
                Throw New Exception("Erro Interno: Mais de 1 expressão na pilha")
            End If
        End Function


        ''' <summary>
        ''' Entered on a NOME token. Trace for max(1,2): INICIAL builds the node and advances to
        ''' '('. DEPOIS_ABREPARAM advances to 1, exp stops at ',', and the argument is added.
        ''' DEPOIS_EXPRESSAO sees ',' and returns without advancing. DEPOIS_ABREPARAM advances to 2,
        ''' exp stops at ')', and DEPOIS_EXPRESSAO pushes, validates and consumes ')'.
        ''' </summary>
        Private Sub expFuncao()

            Dim t As Lexico.Token
            Dim e As EstadoExpFuncao

            e = EstadoExpFuncao.INICIAL

            'Flag indica que não deve ser executado o proximo getToken
            Dim flag As Boolean = False
            Dim f As Funcao = Nothing

            t = lex.getTokenAtual
            Do
                Select Case e
                    Case EstadoExpFuncao.INICIAL
                        If t = Lexico.Token.NOME Then
                            ' The call node takes the column of the function name.
                            f = New Funcao(lex.getPosicao, lex.getVal)
                            e = EstadoExpFuncao.DEPOIS_ABREPARAM
                        Else
                            Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Nome de Função", "Esperando Nome de Função"))
                        End If
                        Exit Select
                    Case EstadoExpFuncao.DEPOIS_ABREPARAM
                        If t = Lexico.Token.ABRE_PARENTESIS OrElse t = Lexico.Token.VIRGULA Then
                            ' Lookahead detects an empty argument list; after a comma the same
                            ' pattern means a missing argument, as in f(1,), which is rejected.
                            If lex.lookAhead = Lexico.Token.FECHA_PARENTESIS Then
                                If t = Lexico.Token.VIRGULA Then
                                    Throw New Exception(msgErro(lex.getPosicao, "Esperava Expressão", "Tratando Função"))
                                End If
                                ' Funcao sem argumento
                                stack.Push(f)
                                Dim pf As Delegates = Nothing
                                ' Arity is checked against the Funcoes.ListaFuncoes registry by
                                ' name, so f() passes only if f is registered with zero
                                ' parameters.
                                If Funcoes.ListaFuncoes.TryGetValue(f.nome, pf) Then
                                    If pf.pNumParametros <> f.lista.Count Then
                                        Throw New Exception(msgErro(stack.Peek.posicao, "Número errado de Parâmetros", "Tratando Função"))
                                    End If
                                Else
                                    Throw New Exception(msgErro(stack.Peek.posicao, "Função Inexistente", "Tratando Função"))
                                End If

                                ' The current token is still '(', so two advances move past '('
                                ' and ')' and leave the lexer on the token after the call.
                                lex.pegaToken()
                                lex.pegaToken()

                                Return
                            Else
                                ' Moves past '(' or ',' to the argument's first token; an
                                ' immediate comma or end of text means the argument is missing.
                                lex.pegaToken()
                                If lex.getTokenAtual = Lexico.Token.VIRGULA OrElse lex.getTokenAtual = Lexico.Token.FIM_TEXTO Then
                                    Throw New Exception(msgErro(lex.getPosicao, "Esperava Expressão", "Tratando Função"))
                                End If
                                ' This nested exp raises level above 1, so the ')' that closes the
                                ' argument list ends the argument instead of raising the
                                ' unexpected-parenthesis error.
                                exp()
                                f.AddExpressao(stack.Pop)
                                e = EstadoExpFuncao.DEPOIS_EXPRESSAO
                                ' Keeps the lexer on the ',' or ')' where exp stopped, since
                                ' DEPOIS_EXPRESSAO must examine that token.
                                flag = True
                            End If
                        Else
                            Throw New Exception(msgErro(lex.getPosicao, "Esperava Abre Parentesis", "Esperando Abre Parentesis"))
                        End If
                        Exit Select
                    Case EstadoExpFuncao.DEPOIS_EXPRESSAO
                        Select Case t
                            Case Lexico.Token.VIRGULA
                                ' Stays on the comma so DEPOIS_ABREPARAM treats it as the
                                ' separator and advances past it itself.
                                flag = True
                                e = EstadoExpFuncao.DEPOIS_ABREPARAM
                            Case Lexico.Token.FECHA_PARENTESIS
                                stack.Push(f)
                                Dim pf As Delegates = Nothing
                                If Funcoes.ListaFuncoes.TryGetValue(f.nome, pf) Then
                                    If pf.pNumParametros <> f.lista.Count Then
                                        Throw New Exception(msgErro(stack.Peek.posicao, "Número errado de Parâmetros", "Tratando Função"))
                                    End If
                                Else
                                    Throw New Exception(msgErro(stack.Peek.posicao, "Função Inexistente", "Tratando Função"))
                                End If
                                ' Consumes the closing ')'.
                                lex.pegaToken()
                                Return
                            Case Else
                                ' Any other token after an argument, such as the 2 in f(1 2), is
                                ' an error.
                                Throw New Exception(msgErro(lex.getPosicao, "Esperava Fim da Função", "Esperando Fim da Função"))
                        End Select
                        Exit Select
                    Case Else
                        Throw New Exception(msgErro(stack.Peek.posicao, "Estado Inválido", ""))
                End Select
                If flag Then
                    flag = False
                Else
                    lex.pegaToken()
                End If
                t = lex.getTokenAtual
            Loop
        End Sub

        ''' <summary>
        ''' Parses one operand and leaves exactly one node on the stack: a literal, a call, a
        ''' parenthesised group, or a chain of prefix signs.
        ''' </summary>
        Private Sub unaryExp()

            Dim t As Lexico.Token
            Dim e As EstadoUnaryExp

            e = EstadoUnaryExp.INICIAL

            'Flag indica que não deve ser executado o proximo getToken
            Dim flag As Boolean = False

            t = lex.getTokenAtual
            Do
                Select Case e
                    Case EstadoUnaryExp.INICIAL
                        Select Case t
                            Case Lexico.Token.NUMERO
                                stack.Push(New Numero(lex.getPosicao, lex.getVal))
                                lex.pegaToken()
                                Return
                            Case Lexico.Token.NOME
                                ' expFuncao consumes the whole call, including its closing
                                ' parenthesis.
                                expFuncao()
                                Return
                            Case Lexico.Token.ABRE_PARENTESIS
                                ' The marker under the inner expression lets the close check that
                                ' a node was produced. For (), exp meets ')' at once and pushes
                                ' nothing, so the marker is still on top.
                                stack.Push(New AbrePar(lex.getPosicao))
                                lex.pegaToken()
                                exp()
                                e = EstadoUnaryExp.DEPOIS_EXPRESSAO_PARENTESIS
                                flag = True
                            Case Lexico.Token.SUBTRACAO
                                lex.pegaToken()
                                ' Recursion takes a chain of signs such as --3 as Menos(Menos(3)).
                                ' A sign covers only this operand, so -2^2 becomes
                                ' Potenciacao(Menos(2), 2).
                                unaryExp()
                                stack.Push(New Menos(lex.getPosicao, stack.Pop))
                                Return
                            Case Lexico.Token.ADICAO
                                lex.pegaToken()
                                unaryExp()
                                stack.Push(New Mais(lex.getPosicao, stack.Pop))
                                Return
                            Case Else
                                Throw New Exception(msgErro(lex.getPosicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                        End Select
                        Exit Select
                    Case EstadoUnaryExp.DEPOIS_EXPRESSAO_PARENTESIS
                        If t = Lexico.Token.FECHA_PARENTESIS Then
                            If TypeOf (stack.Peek) Is AbrePar Then
                                Throw New Exception(msgErro(lex.getPosicao, "Esperava Expressão", "Esperando Fechar Expressão unária"))
                            End If
                            ' Pops the inner node and then expects the marker directly beneath it.
                            Dim exp As Expressao = stack.Pop
                            Dim ab = stack.Pop
                            If TypeOf (ab) Is AbrePar Then
                                'tudo certo, nada mais a fazer
                            Else
                                Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Fechar o Parentesis", "Esperando Fechar Expressão unária"))
                            End If

                            ' Only the inner node goes back on the stack, so parentheses leave no
                            ' node of their own in the tree.
                            stack.Push(exp)
                            lex.pegaToken()
                            Return
                        Else
                            ' Reached when the group ends without ')', as in (1, where exp returns
                            ' on end of text.
                            Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Fecha Parentesis", "Esperando Fechar Expressão unária"))
                        End If
                        Exit Select
                    Case Else
                        Throw New Exception(msgErro(stack.Peek.posicao, "Estado Inválido", ""))
                End Select
                If flag Then
                    flag = False
                Else
                    lex.pegaToken()
                End If
                t = lex.getTokenAtual
            Loop
        End Sub

        ''' <summary>
        ''' Parses a term and folds * and / left to right: 8/4/2 becomes Divisao(Divisao(8,4),2).
        ''' Each operator parses its right operand with unaryExp and combines it with the node
        ''' already on top of the stack.
        ''' </summary>
        Private Sub multExp()

            Dim t As Lexico.Token
            Dim e As EstadoMultExp

            e = EstadoMultExp.INICIAL

            'Flag indica que não deve ser executado o proximo getToken
            Dim flag As Boolean = False
            ' True once this term has a * or /, so the top of the stack is that product.
            Dim produto As Boolean = False

            t = lex.getTokenAtual
            Do
                Select Case e
                    Case EstadoMultExp.INICIAL
                        Select Case t
                            ' These tokens can start an operand, and the flag keeps unaryExp's
                            ' stopping token for ESPERA_UNARYEXP.
                            Case Lexico.Token.NUMERO, Lexico.Token.ADICAO, Lexico.Token.SUBTRACAO, Lexico.Token.ABRE_PARENTESIS, Lexico.Token.NOME
                                unaryExp()
                                flag = True
                                e = EstadoMultExp.ESPERA_UNARYEXP
                            Case Lexico.Token.FECHA_PARENTESIS, Lexico.Token.VIRGULA
                                Return
                            Case Lexico.Token.FIM_TEXTO
                                Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                            Case Else
                                Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                        End Select
                        Exit Select
                    Case EstadoMultExp.ESPERA_UNARYEXP
                        Select Case t
                            Case Lexico.Token.DIVISAO
                                Dim flagDividir As Boolean = True
                                lex.pegaToken()
                                unaryExp()

                                Dim e1 As Expressao = stack.Pop
                                ' The second pop is the left operand, which keeps source order: e1
                                ' is the divisor.
                                Dim e2 As Divisao = New Divisao(lex.getPosicao, stack.Pop, e1)

                                stack.Push(e2)
                                flag = True
                                ' Marks the stack top as a product, so a later ^ attaches to that
                                ' product's right operand.
                                produto = True
                            Case Lexico.Token.MULTIPLICACAO
                                Dim flagMultiplicar As Boolean = True
                                lex.pegaToken()
                                unaryExp()

                                Dim e1 As Expressao = stack.Pop
                                Dim e2 As Multiplicacao = New Multiplicacao(lex.getPosicao, stack.Pop, e1)

                                stack.Push(e2)
                                flag = True
                                produto = True
                            Case Lexico.Token.POTENCIACAO
                                Dim flagPotenciar As Boolean = True
                                lex.pegaToken()
                                unaryExp()

                                Dim e1 As Expressao = stack.Pop
                                ' ^ binds tighter than * and /: after a product it takes the
                                ' product's right operand, so 2*3^2 is 2*(3^2) = 18. Chained
                                ' powers still group left to right: 2^3^2 is (2^3)^2 = 64.
                                If produto Then
                                    ' Changes the product where it sits on the stack, so nothing
                                    ' is pushed. For 2*3^2^2, the first ^ gives 2*(3^2) and the
                                    ' second gives 2*((3^2)^2).
                                    Dim b As Binario = stack.Peek
                                    b.expDireita = New Potenciacao(lex.getPosicao, b.expDireita, e1)
                                Else
                                    Dim e2 As Potenciacao = New Potenciacao(lex.getPosicao, stack.Pop, e1)
                                    stack.Push(e2)
                                End If
                                flag = True
                            ' These tokens belong to exp or to a caller, so the term ends without
                            ' consuming them.
                            Case Lexico.Token.ADICAO, Lexico.Token.SUBTRACAO, Lexico.Token.FECHA_PARENTESIS, Lexico.Token.VIRGULA, Lexico.Token.FIM_TEXTO
                                Return
                            Case Else
                                ' Any other token after an operand is an error, as in 2 3.
                                Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                        End Select
                        Exit Select
                    Case Else
                        Throw New Exception(msgErro(stack.Peek.posicao, "Estado Inválido", ""))
                End Select
                If flag Then
                    flag = False
                Else
                    lex.pegaToken()
                End If
                t = lex.getTokenAtual
            Loop
        End Sub

        ''' <summary>
        ''' Folds + and - left to right: 5-2-1 becomes Subtracao(Subtracao(5,2),1). level goes up on
        ''' entry and down on each normal return.
        ''' </summary>
        Private Sub exp()
            level += 1
            Dim t As Lexico.Token
            Dim e As EstadoExp

            e = EstadoExp.INICIAL

            'Flag indica que não deve ser executado o proximo getToken
            Dim flag As Boolean = False

            t = lex.getTokenAtual
            Do
                Select Case e
                    Case EstadoExp.INICIAL
                        Select Case t
                            Case Lexico.Token.NUMERO, Lexico.Token.ADICAO, Lexico.Token.SUBTRACAO, Lexico.Token.ABRE_PARENTESIS, Lexico.Token.NOME
                                multExp()
                                e = EstadoExp.ESPERA_MULTEXP
                                flag = True
                            ' An empty expression returns without pushing, so empty input reaches
                            ' AST with zero nodes and throws there.
                            Case Lexico.Token.FECHA_PARENTESIS, Lexico.Token.VIRGULA, Lexico.Token.FIM_TEXTO
                                level -= 1
                                Return
                            Case Else
                                Throw New Exception(msgErro(lex.getPosicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                        End Select
                        Exit Select
                    Case EstadoExp.ESPERA_MULTEXP
                        Select Case t
                            Case Lexico.Token.FECHA_PARENTESIS
                                ' At level 1 no parenthesis is open, so input such as 1) is
                                ' rejected.
                                If level = 1 Then
                                    Throw New Exception(msgErro(stack.Peek.posicao, "Parentesis inesperado", "Esperando Expressão unária"))
                                End If
                                level -= 1
                                Return
                            Case Lexico.Token.VIRGULA, Lexico.Token.FIM_TEXTO
                                level -= 1
                                Return
                            Case Lexico.Token.SUBTRACAO
                                Dim flagSubtracao As Boolean = True
                                lex.pegaToken()
                                ' Rejects a missing right operand, as in 1-) or 1-,.
                                If lex.getTokenAtual = Lexico.Token.FECHA_PARENTESIS OrElse lex.getTokenAtual = Lexico.Token.VIRGULA Then
                                    Throw New Exception(msgErro(lex.getPosicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                                End If
                                multExp()

                                Dim e1 As Expressao = stack.Pop

                                ' Pops the right operand first and the left second, as in multExp.
                                Dim e2 As Subtracao = New Subtracao(lex.getPosicao, stack.Pop, e1)
                                stack.Push(e2)
                                flag = True
                            Case Lexico.Token.ADICAO
                                Dim flagAdicao As Boolean = True
                                lex.pegaToken()
                                If lex.getTokenAtual = Lexico.Token.FECHA_PARENTESIS OrElse lex.getTokenAtual = Lexico.Token.VIRGULA Then
                                    Throw New Exception(msgErro(lex.getPosicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                                End If
                                multExp()

                                Dim e1 As Expressao = stack.Pop

                                Dim e2 As Adicao = New Adicao(lex.getPosicao, stack.Pop, e1)
                                stack.Push(e2)
                                flag = True
                            Case Else
                                Throw New Exception(msgErro(stack.Peek.posicao, "Esperava Nome, Numero ou Parentesis", "Esperando Expressão unária"))
                        End Select
                        Exit Select
                    Case Else
                        Throw New Exception(msgErro(stack.Peek.posicao, "Estado Inválido", ""))
                End Select
                If flag Then
                    flag = False
                Else
                    lex.pegaToken()
                End If
                t = lex.getTokenAtual
            Loop
        End Sub

        ''' <summary>
        ''' Turns the zero-based position into a one-based column, so position 4 is reported as
        ''' column 5, and adds the state label est.
        ''' </summary>
        Private Function msgErro(posicao As Integer, msg As String, est As String) As String
            Dim ret As String = "Erro na coluna {0} (Estado:{1}): " & msg

            ret = String.Format(ret, (posicao + 1).ToString, est)

            Return ret
        End Function


        Private Enum Estado
            INICIAL
            AGUARDA_PARENTESIS
            PROXIMO_ARGUMENTO
            SEGUNDA_PARTE
        End Enum

        Private Enum EstadoExp
            INICIAL
            ESPERA_MULTEXP
        End Enum

        Private Enum EstadoExpFuncao
            INICIAL
            DEPOIS_ABREPARAM
            DEPOIS_EXPRESSAO
        End Enum

        Private Enum EstadoMultExp
            INICIAL
            ESPERA_UNARYEXP
        End Enum

        Private Enum EstadoUnaryExp
            INICIAL
            DEPOIS_EXPRESSAO_PARENTESIS
        End Enum

    End Class
End Namespace
