''' <summary>Cadastro de Materiais: tbmateriais (materiais de coleta), sobre clnMateriais (padrão em frmCadastroBase).</summary>
Public Class frmMateriais
    Inherits frmCadastroBase

    ''' <summary>
    ''' Whole setup happens here: name, title, the key column idmaterial, then eight AdicionaCampo
    ''' calls, with True as fifth argument only on descricao.
    ''' </summary>
    Public Sub New()
        Name = "frmMateriais"
        Text = "Cadastro de Materiais"
        Chave = "idmaterial"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("codigoalvaro", "Código Álvaro", "T", 100)
        AdicionaCampo("descricaoalvaro", "Descrição Álvaro", "T", 250)
        AdicionaCampo("codigodb", "Código DB", "T", 100)
        AdicionaCampo("descricaodb", "Descrição DB", "T", 250)
        AdicionaCampo("codigohpardini", "Código Hermes Pardini", "T", 100)
        AdicionaCampo("descricaohpardini", "Descrição Hermes Pardini", "T", 250)
        AdicionaCampo("idempresa", "Empresa", "N", 60)
    End Sub

    ''' <summary>
    ''' Factory override: every call hands back a new clnMateriais, so no instance is shared between
    ''' calls.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnMateriais
    End Function
End Class
