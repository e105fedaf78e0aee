''' <summary>Cadastro de Tabelas de Preços: tbtabeladeprecos, com os preços dos exames (tbexamepreco, clnExamepreco) como itens, sobre clnTabeladeprecos (padrão em frmCadastroBase).</summary>
Public Class frmTabeladeprecos
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmTabeladeprecos"
        Text = "Cadastro de Tabelas de Preços"
        Chave = "idtabeladeprecos"
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
        AdicionaCampo("codigotiss", "Código TISS", "T", 100)
        DetalheChave = "idexamepreco"
        DetalheFK = "idtabeladeprecos"
        AdicionaCampoDetalhe("idexame", "Exame", "L", 300, True, "select idexame, descricao from jalnenex.tbexames order by descricao")
        AdicionaCampoDetalhe("qtdch", "Qtd. CH", "N", 70)
        AdicionaCampoDetalhe("valorreal", "Valor (R$)", "N", 90)
        AdicionaCampoDetalhe("iniciovigencia", "Início vigência", "D", 90)
        AdicionaCampoDetalhe("finalvigencia", "Final vigência", "D", 90)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnTabeladeprecos
    End Function

    Protected Overrides Function NovoDetalhe() As Object
        Return New clnExamepreco
    End Function

    Protected Overrides Sub GravarDetalhe(ByVal pObjeto As Object)
        ' The exam already has a row in this table (saving the exam made one at 0,00): that row is the one changed, as in frmExames.
        Dim vExistente As New clnExamepreco
        vExistente.BuscarConvenioPreco(0, pObjeto.idtabeladeprecos, pObjeto.idexame)
        If vExistente.NumRegistros > 0 Then
            pObjeto.idexamepreco = vExistente.idexamepreco
            pObjeto.Editar(False)
        Else
            pObjeto.Gravar(False)
        End If
    End Sub

    Protected Overrides Function PesquisarDetalhe(ByVal pId As Integer) As DataSet
        Return New clnExamepreco().PesquisarGrid("tbexamepreco.idtabeladeprecos", "=", CStr(pId), "System.Integer")
    End Function
End Class
