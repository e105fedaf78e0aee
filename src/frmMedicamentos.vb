''' <summary>Cadastro de Medicamentos: tbmedicamentos, sobre clnMedicamentos (padrão em frmCadastroBase).</summary>
Public Class frmMedicamentos
    Inherits frmCadastroBase

    ''' <summary>
    ''' Nine columns under key idmedicamento; only descricao gets True as fifth argument, and
    ''' interferencia alone uses the "M" code, with the widest width, 600.
    ''' </summary>
    Public Sub New()
        Name = "frmMedicamentos"
        Text = "Cadastro de Medicamentos"
        Chave = "idmedicamento"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("laboratorio", "Laboratório", "T", 200)
        AdicionaCampo("apresentacao", "Apresentação", "T", 200)
        AdicionaCampo("codigotiss", "Código TISS", "T", 100)
        AdicionaCampo("codaxmed", "Código Axmed", "N", 80)
        AdicionaCampo("codauxlab", "Código aux. lab.", "N", 80)
        AdicionaCampo("codauxapr", "Código aux. apres.", "T", 80)
        AdicionaCampo("tipo", "Tipo", "N", 50)
        AdicionaCampo("interferencia", "Interferência", "M", 600)
    End Sub

    ''' <summary>
    ''' Supplies the record object for the base form: a new clnMedicamentos each time it is called.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnMedicamentos
    End Function
End Class
