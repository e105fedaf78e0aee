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

    ''' <summary>Dois conselhos novos; devolve o de sigla Z..., que não é o primeiro da lista da tela.</summary>
    Private Function ConselhoQueNaoEOPrimeiro() As Integer
        Insere("jalnenex.tbconselhos", "idconselho", "descricao, sigla", "'CONSELHO A" & vSufixo & "', 'A" & vSufixo.Trim & "'")
        Return Insere("jalnenex.tbconselhos", "idconselho", "descricao, sigla", "'CONSELHO" & vSufixo & "', 'Z" & vSufixo.Trim & "'")
    End Function

    ''' <summary>Os relatórios de pedidos juntam tbconselhos com INNER JOIN: o requisitante sem conselho é recusado, com conselho é gravado; depois dele, Novo traz o conselho em branco.</summary>
    <Fact>
    Public Sub RequisitanteSoEGravadoComConselho()
        Dim vConselho As Integer = ConselhoQueNaoEOPrimeiro()
        Apaga("delete from jalnenex.tbrequisitantes where nome like 'DR%" & vSufixo & "'")
        Dim vLido As String = "select idconselho from jalnenex.tbrequisitantes where nome = @n"
        Using msg As New Mensagens, f As New frmRequisitantes
            f.Show()
            f.Controls.Find("txtnome", True).Single.Text = "DR" & vSufixo
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Informe Conselho"), String.Join(" | ", msg.Textos))
            Assert.Null(Valor(vLido, New MySqlParameter("@n", "DR" & vSufixo)))

            CType(f.Controls.Find("cboidconselho", True).Single, ComboBox).SelectedValue = vConselho
            f.Controls.Find("txtcomplemento", True).Single.Text = "FUNDOS\"
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))

            f.cmdIncluir.PerformClick()
            f.Controls.Find("txtnome", True).Single.Text = "DR2" & vSufixo
            f.cmdGravar.PerformClick()
            Assert.Equal(2, msg.Textos.Where(Function(t) t.Contains("Informe Conselho")).Count)
        End Using
        Assert.Equal(vConselho, CInt(Valor(vLido, New MySqlParameter("@n", "DR" & vSufixo))))
        Assert.Equal("FUNDOS\", Valor("select complemento from jalnenex.tbrequisitantes where nome = @n", New MySqlParameter("@n", "DR" & vSufixo)))
        Assert.Null(Valor(vLido, New MySqlParameter("@n", "DR2" & vSufixo)))
    End Sub

    ''' <summary>O funcionário novo, gravado depois de um com conselho que não é o primeiro da lista, fica sem conselho.</summary>
    <Fact>
    Public Sub FuncionarioNovoNaoHerdaConselho()
        Dim vConselho As Integer = ConselhoQueNaoEOPrimeiro()
        Apaga("delete from jalnenex.tbfuncionarios where nome like 'FUNC%" & vSufixo & "'")
        Dim vLido As String = "select coalesce(idconselho, 0) from jalnenex.tbfuncionarios where nome = @n"
        Using msg As New Mensagens, f As New frmFuncionarios
            f.Show()
            f.Controls.Find("txtnome", True).Single.Text = "FUNC A" & vSufixo
            CType(f.Controls.Find("cboidconselho", True).Single, ComboBox).SelectedValue = vConselho
            f.cmdGravar.PerformClick()
            f.cmdIncluir.PerformClick()
            f.Controls.Find("txtnome", True).Single.Text = "FUNC B" & vSufixo
            f.cmdGravar.PerformClick()
            Assert.Equal(2, msg.Textos.Where(Function(t) t.Contains("Registro gravado com sucesso")).Count)
        End Using
        Assert.Equal(vConselho, CInt(Valor(vLido, New MySqlParameter("@n", "FUNC A" & vSufixo))))
        Assert.Equal(0, CInt(Valor(vLido, New MySqlParameter("@n", "FUNC B" & vSufixo))))
    End Sub

End Class
