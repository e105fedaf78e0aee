Namespace My

    Partial Friend Class MyApplication

        ''' <summary>Antes da janela principal: dados de acesso ao servidor lidos das configurações e parâmetros do sistema.</summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            CarregaDadosServidor()
            carregaparametros()
        End Sub
    End Class
End Namespace
