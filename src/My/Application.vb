Namespace My

    Partial Friend Class MyApplication

        ''' <summary>Antes da janela principal: dados de acesso ao servidor lidos das configurações.</summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            CarregaDadosServidor()
        End Sub
    End Class
End Namespace
