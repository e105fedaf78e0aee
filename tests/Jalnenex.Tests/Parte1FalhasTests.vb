Imports System.Windows.Forms

''' <summary>Parte 1: falhas simples achadas nos trabalhos de início e sistema, cada uma com o caso que a mostrava.</summary>
<Collection("Banco")>
Public Class Parte1FalhasTests

    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
        vUsuario = "admin"
        vOperador = "ADMINISTRADOR"
        varCodUsuario = 1
    End Sub

    <Fact>
    Public Sub IrParaASecaoDeImpressaoEscolhidaMostraAAbaDeImpressao()
        Using msg As New Mensagens, f As New frmParametros
            f.Show()
            For Each item In {5, 6, 7}
                f.TabControl3.SelectedTab = f.TabPage9
                f.cboAcesso.SelectedIndex = item
                f.btnAcesso.PerformClick()
                Assert.Same(f.TabPage3, f.TabControl1.SelectedTab)
                Assert.Same(f.TabPage7, f.TabControl3.SelectedTab)
            Next
            Assert.Same(f.TabPage12, f.TabControl4.SelectedTab)
        End Using
    End Sub

End Class
