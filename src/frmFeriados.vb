''' <summary>Cadastro de Feriados: tbferiados, sobre clnFeriados (padrão em frmCadastroBase).</summary>
Public Class frmFeriados
    Inherits frmCadastroBase

    ''' <summary>
    ''' The constructor sets the form's identity and its key column, idferiado, then registers five
    ''' fields in display order; only descricao, dia and mes pass the extra True argument.
    ''' </summary>
    Public Sub New()
        Name = "frmFeriados"
        Text = "Cadastro de Feriados"
        Chave = "idferiado"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("dia", "Dia", "N", 50, True)
        AdicionaCampo("mes", "Mês", "N", 50, True)
        AdicionaCampo("datafixa", "Data fixa", "C", 100)
        AdicionaCampo("abrangencia", "Abrangência (0 nacional, 1 estadual, 2 municipal)", "N", 60)
    End Sub

    ''' <summary>
    ''' Gives the base form a new clnFeriados on each call.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnFeriados
    End Function
End Class
