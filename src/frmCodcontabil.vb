''' <summary>Cadastro do Plano de Contas: tbcodcontabil, sobre clnCodcontabil (padrão em frmCadastroBase).</summary>
Public Class frmCodcontabil
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmCodcontabil"
        Text = "Plano de Contas"
        Chave = "idcontabil"
        TabelaLog = "tbcodcontabil"
        AdicionaCampo("contacontabil", "Conta contábil", "T", 120)
        ' The tipo list comes from a literal query giving two rows: value 0 labelled '0 - Saída'
        ' and value 1 labelled '1 - Entrada'.
        AdicionaCampo("tipo", "Tipo", "L", 150, False, "select 0 as tipo, '0 - Saída' as descricao union select 1, '1 - Entrada'")
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnCodcontabil
    End Function
End Class
