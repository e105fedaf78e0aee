' Splits an expression string into tokens, one per call to pegaToken. It keeps its place in
' posicao and keeps the text of the last number or name in val. Callers get the token kind from
' the return value or getTokenAtual and its text from getVal, while lookAhead peeks at the next
' token without moving. Any character that is not a digit, letter, operator, parenthesis or comma
' raises an error naming its 1-based column.
Namespace EvalExpression
Public Class Lexico
    Public Enum Token
        NONE
        NUMERO
        ADICAO
        SUBTRACAO
        DIVISAO
        MULTIPLICACAO
        ABRE_PARENTESIS
        FECHA_PARENTESIS
        VIRGULA
        NOME
        FIM_TEXTO
        POTENCIACAO
    End Enum

    Public Function getTokenAtual() As Token
        Return tokenAtual
    End Function
    Dim texto() As Char

    ''' <summary>
    ''' Index of the next unread character, starting at 0.
    ''' </summary>
    Dim posicao As Integer = 0
    ReadOnly tamanho As Integer
    Dim tokenAtual As Token
    Dim val As String

    Public Sub New(ByVal expressao As String)
        texto = expressao.ToCharArray
        tamanho = texto.Length
        tokenAtual = Lexico.Token.NONE
    End Sub
    Public Function pegaToken() As Token
        ' Once the text is exhausted, every further call returns FIM_TEXTO.
        If posicao >= tamanho Then
            tokenAtual = Lexico.Token.FIM_TEXTO
            Return tokenAtual
        End If
        ' Char.IsSeparator matches space characters such as ' ', but not tabs or line breaks,
        ' which fall through to the unknown-character error.
        If Char.IsSeparator(texto(posicao)) Then
            posicao += 1
            While posicao < tamanho AndAlso Char.IsSeparator(texto(posicao))
                posicao += 1
            End While
            If posicao >= tamanho Then
                tokenAtual = Lexico.Token.FIM_TEXTO
                Return tokenAtual
            End If
        End If
        Select Case texto(posicao)
            Case "("
                posicao += 1
                tokenAtual = Lexico.Token.ABRE_PARENTESIS
                Return tokenAtual
            Case ")"
                posicao += 1
                tokenAtual = Lexico.Token.FECHA_PARENTESIS
                Return tokenAtual
            Case "+"
                posicao += 1
                tokenAtual = Lexico.Token.ADICAO
                Return tokenAtual
            ' A minus is always returned as SUBTRACAO, because the lexer does not tell unary minus
            ' from binary minus.
            Case "-"
                posicao += 1
                tokenAtual = Lexico.Token.SUBTRACAO
                Return tokenAtual
            Case "*"
                posicao += 1
                tokenAtual = Lexico.Token.MULTIPLICACAO
                Return tokenAtual
            Case "/"
                posicao += 1
                tokenAtual = Lexico.Token.DIVISAO
                Return tokenAtual
            Case ","
                posicao += 1
                tokenAtual = Lexico.Token.VIRGULA
                Return tokenAtual
            Case "^"
                posicao += 1
                tokenAtual = Lexico.Token.POTENCIACAO
                Return tokenAtual
            Case Else
                If Char.IsDigit(texto(posicao)) Then
                    tokenAtual = getTokenDecimal()
                    Return tokenAtual
                ElseIf Char.IsLetter(texto(posicao)) Then
                    tokenAtual = getTokenNome()
                    Return tokenAtual
                Else
                    Dim temp As String = "Erro na coluna {0}: Item Léxico desconhecido"
                    ' The column is 1-based: in "2 # 3" the '#' sits at index 2 and is reported as
                    ' column 3.
                    temp = String.Format(temp, (posicao + 1).ToString)
                    Throw New Exception(temp)
                End If
        End Select

    End Function

    ''' <summary>
    ''' Reads digits, then an optional '.' with more digits, then an optional exponent, so "12.5e-3"
    ''' is taken whole into val. A number must start with a digit, so ".5" is rejected at column 1.
    ''' </summary>
    Private Function getTokenDecimal() As Token
        val = texto(posicao).ToString
        posicao += 1
        While posicao < tamanho AndAlso Char.IsDigit(texto(posicao))
            val += texto(posicao)
            posicao += 1
        End While
        If posicao >= tamanho Then
            Return Lexico.Token.NUMERO
        End If
        If texto(posicao) = "." Then
            val += texto(posicao)
            posicao += 1
            While posicao < tamanho AndAlso Char.IsDigit(texto(posicao))
                val += texto(posicao)
                posicao += 1
            End While
        End If
        If posicao >= tamanho Then
            Return Lexico.Token.NUMERO
        End If
        ' The exponent marker may be 'e' or 'E', and only a '-' sign is consumed after it.
        If Char.ToUpper(texto(posicao)) = "E" Then
            val += texto(posicao)
            posicao += 1
            ' Text that ends right after the marker is an error: for "3e" the marker leaves
            ' posicao at 2, which is reported as column 3.
            If posicao >= tamanho Then
                Dim temp As String = "Erro na coluna {0}: Erro na codificação do Decimal"
                temp = String.Format(temp, (posicao + 1).ToString)
                Throw New Exception(temp)
            End If
            If texto(posicao) = "-" Then
                val += texto(posicao)
                posicao += 1
            End If
            If posicao >= tamanho Then
                Dim temp As String = "Erro na coluna {0}: Erro na codificação do Decimal"
                temp = String.Format(temp, (posicao + 1).ToString)
                Throw New Exception(temp)
            End If
            If posicao >= tamanho Then
                Return Lexico.Token.NUMERO
            End If
            ' If no digit follows, the number ends here and the next character is left for the
            ' next call.
            If Not Char.IsDigit(texto(posicao)) Then
                Return Lexico.Token.NUMERO
            End If
            val += texto(posicao)
            posicao += 1
            While posicao < tamanho AndAlso Char.IsDigit(texto(posicao))
                val += texto(posicao)
                posicao += 1
            End While
        End If
        Return Lexico.Token.NUMERO

    End Function

    Public Function lookAhead() As Token
        ' State is saved and restored around pegaToken, so peeking neither consumes the token nor
        ' changes what getVal returns.
        Dim temppos As Integer = posicao
        Dim tempVal As String = val
        Dim tempToken = tokenAtual
        Dim tokenLido = pegaToken()
        tokenAtual = tempToken
        posicao = temppos
        val = tempVal
        Return tokenLido
    End Function
    ''' <summary>
    ''' Names start with a letter and continue with letters or digits, so "max2(" yields "max2" and
    ''' stops at the parenthesis.
    ''' </summary>
    Private Function getTokenNome() As Token
        val = texto(posicao).ToString
        posicao += 1
        While posicao < tamanho AndAlso Char.IsLetterOrDigit(texto(posicao))
            val += texto(posicao)
            posicao += 1
        End While

        Return Lexico.Token.NOME
    End Function

    Public Function getVal() As String
        ' Only numbers and names set val, so after an operator token it still holds the previous
        ' number or name.
        Return val
    End Function

    Public Function getPosicao() As Integer
        Return posicao
    End Function
End Class
End Namespace
