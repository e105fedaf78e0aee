' Implements the built-in functions and registers them by upper-case name in a shared table that
' is filled on first use. Each function receives its arguments as unevaluated nodes, checks their
' count itself and throws when the count differs.
Namespace EvalExpression
Public Class Funcoes
    Public nada As Object
    Public Shared ListaFuncoes As Dictionary(Of String, Delegates)
    Public Shared Function Inv(Optional ByVal lista As System.Collections.Generic.List(Of Expressao) = Nothing) As Double
        If lista.Count <> 1 Then
            Throw New Exception("A Função Inv necessita de um parâmetro")
        End If
        ' INV(4) evaluates to -4.
        Return lista(0).Execute * -1
    End Function
    Public Shared Function Menor(Optional ByVal lista As System.Collections.Generic.List(Of Expressao) = Nothing) As Double
        If lista.Count <> 2 Then
            Throw New Exception("A Função Menor necessita de dois parâmetro")
        End If
        Dim val1 As Double = lista(0).Execute
        Dim val2 As Double = lista(1).Execute
        ' On a tie the first argument is returned. MENOR(2,5) gives 2.
        If val1 <= val2 Then
            Return val1
        Else
            Return val2
        End If

    End Function
    Public Shared Function Maior(Optional ByVal lista As System.Collections.Generic.List(Of Expressao) = Nothing) As Double
        If lista.Count <> 2 Then
            Throw New Exception("A Função Maior necessita de dois parâmetro")
        End If
        Dim val1 As Double = lista(0).Execute
        Dim val2 As Double = lista(1).Execute
        ' MAIOR(2,5) gives 5. On a tie the first argument is returned.
        If val2 > val1 Then
            Return val2
        Else
            Return val1
        End If

    End Function
    Public Shared Function Ifs(Optional ByVal lista As System.Collections.Generic.List(Of Expressao) = Nothing) As Double
        If lista.Count <> 3 Then
            Throw New Exception("A Função If necessita de três parâmetro")
        End If
        ' Only the chosen branch is evaluated: IF(1,7,8) gives 7 and IF(0,7,8) gives 8, and the
        ' branch not taken is never executed.
        Dim expr As Double = lista(0).Execute
        If expr <> 0 Then
            Dim val As Double = lista(1).Execute
            Return val
        Else
            Dim val As Double = lista(2).Execute
            Return val
        End If

    End Function

    Public Shared Sub Inicializa()
        ' The table is shared and created once, so later calls return immediately.
        If Not ListaFuncoes Is Nothing Then
            Exit Sub
        End If
        ListaFuncoes = New Dictionary(Of String, Delegates)
        Try
            ListaFuncoes.Add("INV", New ExecutorLocal(AddressOf Inv, 1))
            ListaFuncoes.Add("MENOR", New ExecutorLocal(AddressOf Menor, 2))
            ListaFuncoes.Add("MAIOR", New ExecutorLocal(AddressOf Maior, 2))
            ListaFuncoes.Add("IF", New ExecutorLocal(AddressOf Ifs, 3))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
