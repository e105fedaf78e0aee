''' <summary>Conexão dos testes: a mesma que o programa monta ao iniciar (configurações apontando para o MariaDB desta máquina).</summary>
Public Class BancoDeTeste
    Public Sub New()
        ' Como o programa iniciado da sua pasta: frmImp lê os relatórios de Relatorios\ na pasta atual.
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(clsDados).Assembly.Location)
        CarregaDadosServidor()
    End Sub
End Class

<CollectionDefinition("Banco")>
Public Class ColecaoBanco
    Implements ICollectionFixture(Of BancoDeTeste)
End Class
