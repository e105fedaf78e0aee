' Normalizes and shortens text for the rest of the program. textosemsujeira swaps accented letters
' for plain ones and blanks out a few punctuation characters, with each Replace applied in turn to
' the output of the one before. reduznome shortens multi-word text to a maximum length by trimming
' characters from the end of each word. ordemImpressaoLaudos reads a single value from parameter
' record 1.
Partial Module modJalnenex

    Public Function textosemsujeira(ByVal pTexto As String) As String

        pTexto = Replace(pTexto, "Âº", "A")
        pTexto = Replace(pTexto, "Ãƒ", "#")
        pTexto = Replace(pTexto, "Ã", "A")
        pTexto = Replace(pTexto, "ã", "a")
        pTexto = Replace(pTexto, "Á", "A")
        pTexto = Replace(pTexto, "á", "a")
        pTexto = Replace(pTexto, "À", "A")
        pTexto = Replace(pTexto, "à", "a")
        pTexto = Replace(pTexto, "Â", "A")
        pTexto = Replace(pTexto, "â", "a")
        pTexto = Replace(pTexto, "Ä", "A")
        pTexto = Replace(pTexto, "ä", "a")

        pTexto = Replace(pTexto, "É", "E")
        pTexto = Replace(pTexto, "é", "e")
        pTexto = Replace(pTexto, "Ê", "E")
        pTexto = Replace(pTexto, "ê", "e")
        pTexto = Replace(pTexto, "È", "E")
        pTexto = Replace(pTexto, "è", "e")
        pTexto = Replace(pTexto, "Ë", "E")
        pTexto = Replace(pTexto, "ë", "e")

        pTexto = Replace(pTexto, "Í", "I")
        pTexto = Replace(pTexto, "í", "i")
        pTexto = Replace(pTexto, "Ì", "I")
        pTexto = Replace(pTexto, "ì", "i")
        pTexto = Replace(pTexto, "Ï", "I")
        pTexto = Replace(pTexto, "ï", "i")
        pTexto = Replace(pTexto, "Î", "I")
        pTexto = Replace(pTexto, "î", "i")

        pTexto = Replace(pTexto, "Õ", "O")
        pTexto = Replace(pTexto, "õ", "o")
        pTexto = Replace(pTexto, "Ô", "O")
        pTexto = Replace(pTexto, "ô", "o")
        pTexto = Replace(pTexto, "Ó", "O")
        pTexto = Replace(pTexto, "ó", "o")
        pTexto = Replace(pTexto, "Ò", "O")
        pTexto = Replace(pTexto, "ò", "o")
        pTexto = Replace(pTexto, "Ö", "O")
        pTexto = Replace(pTexto, "ö", "o")

        pTexto = Replace(pTexto, "Ú", "U")
        pTexto = Replace(pTexto, "ú", "u")
        pTexto = Replace(pTexto, "Û", "U")
        pTexto = Replace(pTexto, "û", "u")
        pTexto = Replace(pTexto, "Ù", "U")
        pTexto = Replace(pTexto, "ù", "u")
        pTexto = Replace(pTexto, "Ü", "U")
        pTexto = Replace(pTexto, "ü", "u")

        pTexto = Replace(pTexto, "Ç", "C")
        pTexto = Replace(pTexto, "ç", "c")

        ' These become a letter followed by a period, so the text grows by one character at each
        ' occurrence.
        pTexto = Replace(pTexto, "º", "o.")
        pTexto = Replace(pTexto, "ª", "a.")

        ' These become spaces, not removed, so the length and word positions stay the same.
        pTexto = Replace(pTexto, "?", " ")
        pTexto = Replace(pTexto, "'", " ")
        pTexto = Replace(pTexto, "´", " ")

        pTexto = Replace(pTexto, "\", " ")

        Return pTexto


    End Function

    Public Function reduznome(ByVal pTextoAReduzir As String, ByVal pTamMaximo As Integer) As String
        Dim textosplit As New Text.StringBuilder
        Dim textomontado As New Text.StringBuilder
        Dim pos As Integer = 0

        pos = InStr(1, " ", pTextoAReduzir, CompareMethod.Text)
        ' This is the default result: trimmed input that is returned unchanged when it already
        ' fits in pTamMaximo.
        Dim pTextoAReduzida = pTextoAReduzir.Trim
        pTextoAReduzir = pTextoAReduzir.Trim
        If pTextoAReduzir.Trim.Length > pTamMaximo Then

            While pTextoAReduzir.IndexOf(Space(2)) >= 0
                'retirar espaços duplicados 
                pTextoAReduzir = pTextoAReduzir.Replace(Space(2), Space(1))
            End While

            ' Because double spaces are collapsed first, the word count is the number of single
            ' spaces plus one. The arrays below are used from index 1.
            Dim pNumPalavras As Integer = Split(pTextoAReduzir, Space(1)).Length
            Dim pPalavra(pNumPalavras) As String
            Dim t1 As Integer
            Dim pInicio(pNumPalavras) As Integer
            Dim pTamPalavra(pNumPalavras) As Integer
            Dim pQtdeRetirar As Integer
            ' The excess is spread evenly across the words. For example, "Joao da Silva Santos"
            ' has 20 characters; with a maximum of 12 and 4 words, (20-12)/4 removes 2 characters
            ' from each word.
            pQtdeRetirar = Math.Abs((pTextoAReduzir.Length - pTamMaximo) / pNumPalavras)

            Dim i As Integer = 1
            pInicio(i) = 0
            Dim msgret As New System.Text.StringBuilder
            ' The scan starts at index 1 and stops at each space. The word's length is its
            ' distance from its start index (0 for the first word).
            For t1 = 1 To pTextoAReduzir.Length - 1
                If t1 <= pTextoAReduzir.Length Then
                    If pTextoAReduzir.Substring(t1, 1) = " " Then
                        'Achou um espaço, logo achei uma palavra
                        If i = 1 Then
                            pTamPalavra(i) = t1
                        Else
                            pTamPalavra(i) = t1 - pInicio(i)
                        End If
                        pPalavra(i) = Mid(pTextoAReduzir, pInicio(i) + 1, pTamPalavra(i))
                        ' At the next-to-last word, the remaining text from its trailing space to
                        ' the end is appended unshortened, so the last word is never trimmed here.
                        ' In the example, "Silva" becomes "Sil" and " Santos" follows it.
                        If i + 1 = pNumPalavras Then
                            textomontado.Append(pPalavra(i) & Mid(pTextoAReduzir, pInicio(i) + pTamPalavra(i) + 1, pTextoAReduzir.Length - (pInicio(i) + pTamPalavra(i))))
                            ' This word is always kept to at least its first character.
                            If pPalavra(i).Length - pQtdeRetirar >= 1 Then
                                msgret.Append(Mid(pPalavra(i).ToString, 1, pPalavra(i).Length - pQtdeRetirar) & " ")
                            Else
                                msgret.Append(Mid(pPalavra(i).ToString, 1, 1) & " ")
                            End If
                            msgret.Append(Mid(pTextoAReduzir, pInicio(i) + pTamPalavra(i) + 1, pTextoAReduzir.Length - (pInicio(i) + pTamPalavra(i))))
                        Else
                            ' Earlier words no longer than the cut are dropped entirely. In the
                            ' example, "da" (2 characters, cut 2) disappears.
                            If pPalavra(i).Length > pQtdeRetirar Then
                                textomontado.Append(pPalavra(i) & " ")
                                msgret.Append(Mid(pPalavra(i).ToString, 1, pPalavra(i).Length - pQtdeRetirar) & " ")
                            End If
                        End If
                        i = i + 1
                        pInicio(i) = t1 + 1
                        textosplit.Append("Palavra: " & i - 1 & " |" & pPalavra(i - 1) & "| " & vbCr)
                    End If
                End If
            Next

            If pNumPalavras = 1 Then
                msgret.Append(pTextoAReduzir)
            End If

            ' The final truncation enforces the limit. In the example, "Jo Sil  Santos" becomes
            ' "Jo Sil  Sant".
            pTextoAReduzida = Mid(msgret.ToString.Trim, 1, pTamMaximo)
        End If

        Return pTextoAReduzida

    End Function

    Public Function ordemImpressaoLaudos() As Integer
        Dim clnParame As New clnParametros
        clnParame.Buscar("idparametro", 1)
        ' False converts to 0, so 0 is returned unless exactly one parameter record is found.
        Dim pOrdem As Integer = False
        If clnParame.NumRegistros = 1 Then
            pOrdem = clnParame.ordemimpressaoexames
        End If
        clnParame = Nothing
        Return pOrdem
    End Function

End Module
