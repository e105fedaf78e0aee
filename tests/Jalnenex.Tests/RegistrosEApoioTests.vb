Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Cadastros que os relatórios supõem completos: cada teste faz o trabalho pela tela e confere as linhas gravadas.
''' Os registros de cada teste têm nomes únicos e são apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class RegistrosEApoioTests
    Inherits ComLimpeza

    Private ReadOnly vSufixo As String = " RA" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    ''' <summary>Os relatórios de pedidos juntam tbconselhos com INNER JOIN: o requisitante sem conselho é recusado, com conselho é gravado.</summary>
    <Fact>
    Public Sub RequisitanteSoEGravadoComConselho()
        Dim vConselho As Integer = Insere("jalnenex.tbconselhos", "idconselho", "descricao, sigla", "'CONSELHO" & vSufixo & "', '" & vSufixo.Trim & "'")
        Apaga("delete from jalnenex.tbrequisitantes where nome = 'DR" & vSufixo & "'")
        Dim vLido As String = "select idconselho from jalnenex.tbrequisitantes where nome = @n"
        Using msg As New Mensagens, f As New frmRequisitantes
            f.Show()
            f.Controls.Find("txtnome", True).Single.Text = "DR" & vSufixo
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Informe Conselho"), String.Join(" | ", msg.Textos))
            Assert.Null(Valor(vLido, New MySqlParameter("@n", "DR" & vSufixo)))

            CType(f.Controls.Find("cboidconselho", True).Single, ComboBox).SelectedValue = vConselho
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))
        End Using
        Assert.Equal(vConselho, CInt(Valor(vLido, New MySqlParameter("@n", "DR" & vSufixo))))
    End Sub

End Class
