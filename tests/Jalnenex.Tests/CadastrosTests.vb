Imports System.Windows.Forms

<Collection("Banco")>
Public Class CadastrosTests

    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
    End Sub

    <Fact>
    Public Sub TelaDeSecoesGravaELeDeVolta()
        Using msg As New Mensagens, frm As New frmSecoes
            frm.Show()
            frm.cmdIncluir.PerformClick()
            frm.pnlCampos.Controls("txtdescricao").Text = "Seção pela tela"
            frm.pnlCampos.Controls("txtcodamb").Text = "T9"
            frm.cmdGravar.PerformClick()

            Dim secao As New clnSecoes
            secao.Buscar("idsecao", CInt(frm.txtCodigo.Text))
            Assert.Equal("Seção pela tela", secao.descricao)
            Assert.Equal("T9", secao.codamb)
            secao.Excluir()
        End Using
    End Sub

    <Fact>
    Public Sub TelaRecusaGravarSemOCampoObrigatorio()
        Using msg As New Mensagens, frm As New frmSecoes
            frm.Show()
            frm.cmdIncluir.PerformClick()
            Dim antes As Integer = New clsDados().RetornarIdNumerico("select count(*) from jalnenex.tbsecoes")
            frm.cmdGravar.PerformClick()
            Assert.Equal(antes, New clsDados().RetornarIdNumerico("select count(*) from jalnenex.tbsecoes"))
            Assert.True(msg.Contem("Informe"), String.Join(" | ", msg.Textos))
        End Using
    End Sub
End Class
