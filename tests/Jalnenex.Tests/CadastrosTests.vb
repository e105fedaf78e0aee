Imports System.Windows.Forms

''' <summary>
''' Tests in the Banco collection receive the shared BancoDeTeste and xUnit runs them one at a time.
''' </summary>
<Collection("Banco")>
Public Class CadastrosTests

    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
    End Sub

    <Fact>
    Public Sub TelaRecusaGravarSemOCampoObrigatorio()
        Using msg As New Mensagens, frm As New frmSecoes
            frm.Show()
            frm.cmdIncluir.PerformClick()
            ' The count is taken after Incluir, so the equality below shows that the refused
            ' Gravar alone added no row.
            Dim antes As Integer = New clsDados().RetornarIdNumerico("select count(*) from jalnenex.tbsecoes")
            frm.cmdGravar.PerformClick()
            Assert.Equal(antes, New clsDados().RetornarIdNumerico("select count(*) from jalnenex.tbsecoes"))
            Assert.True(msg.Contem("Informe"), String.Join(" | ", msg.Textos))
        End Using
    End Sub
End Class
