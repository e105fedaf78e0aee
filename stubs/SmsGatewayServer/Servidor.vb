' Starts the replacement for the SMS gateways (stubs/SmsGateway.vb) on this machine for a run of the program, at
' the address of the My.Settings Endereco*SMS* entries (http://127.0.0.1:8087/, or the one given), and prints each
' request it records, until it is ended (Ctrl+C).
Module Servidor

    Sub Main(ByVal args As String())
        Dim endereco As String = If(args.Length > 0, args(0), "http://127.0.0.1:8087/")
        Using servico As New SmsGateway(endereco)
            Console.WriteLine("SMS gateway replacement at " & endereco)
            Dim vistos As Integer = 0
            Do
                Threading.Thread.Sleep(500)
                SyncLock servico.Pedidos
                    For Each pedido As Specialized.NameValueCollection In servico.Pedidos.Skip(vistos)
                        Console.WriteLine(String.Join(" ", pedido.AllKeys.Select(Function(k) k & "=" & pedido(k))))
                    Next
                    vistos = servico.Pedidos.Count
                End SyncLock
            Loop
        End Using
    End Sub

End Module
