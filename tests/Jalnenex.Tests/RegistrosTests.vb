Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Cadastros simples (frmCadastroBase): cada tela inclui, acha, altera e exclui um registro pela própria tela,
''' e o registro é lido pela classe cln da tela (Buscar na chave).
''' </summary>
<Collection("Banco")>
Public Class RegistrosTests

    ''' <summary>
    ''' Binding flags for reaching the non-public instance members of the cadastro forms through
    ''' reflection: NovoObjeto, BuscarRegistro, ValorChave, vCampos, CodigoInformado and Chave.
    ''' </summary>
    Private Const Privado As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
    End Sub

    ' O registro que a tela grava, lido pela classe cln dela (Nothing quando não está no banco).
    Private Shared Function Ler(ByVal frm As frmCadastroBase, ByVal pChave As Object) As Object
        ' Ler works in two steps. First it asks the form for a fresh cln object of its own type.
        Dim vObjeto As Object = frm.GetType.GetMethod("NovoObjeto", Privado).Invoke(frm, Nothing)
        ' BuscarRegistro fills that object from the key, and its Object result is converted to
        ' Boolean late-bound. A False result makes Ler return Nothing, which is how the deletion
        ' check tells that a record is gone.
        Dim vAchou As Boolean = frm.GetType.GetMethod("BuscarRegistro", Privado).Invoke(frm, {vObjeto, pChave})
        Return If(vAchou, vObjeto, Nothing)
    End Function

    ''' <summary>
    ''' Each name must be a type in the Jalnenex namespace that can be cast to frmCadastroBase,
    ''' because the form is created by name below.
    ''' </summary>
    <Theory>
    <InlineData("frmSecoes")> <InlineData("frmMetodologias")> <InlineData("frmMateriais")> <InlineData("frmUnidades")>
    <InlineData("FrmCep")> <InlineData("frmCbogrupo")> <InlineData("frmCbo")> <InlineData("frmConselhos")>
    <InlineData("frmRequisitantes")> <InlineData("frmInstituicoes")> <InlineData("frmAparelhos")>
    <InlineData("frmTextoscodificados")> <InlineData("frmTabeladeprecos")> <InlineData("frmPostosdecoleta")>
    <InlineData("frmMunicipio")> <InlineData("frmFeriados")> <InlineData("frmMedicamentos")>
    <InlineData("frmTipologradouro")> <InlineData("frmFuncionarios")> <InlineData("frmMateriaisespeciais")>
    <InlineData("frmGrupoexames")> <InlineData("frmEspecie")> <InlineData("frmRacas")>
    <InlineData("frmIntegracaoresultados")> <InlineData("frmRamoatuacao")>
    <InlineData("frmBancos")> <InlineData("frmCodcontabil")> <InlineData("frmEspecies")>
    Public Sub TelaIncluiAchaAlteraEExclui(ByVal pTela As String)
        ' Ticks modulo 10,000,000 gives 0 to 9,999,999, so texts and codes differ between runs.
        ' For example, ticks ending in 1234567 give the code 91234567 and the texts R1234567.0,
        ' R1234567.1 and so on.
        Dim vMarca As Long = DateTime.Now.Ticks Mod 10000000
        ' The espécie object is built for every screen, but only frmRacas saves it. That gives the
        ' raça combo at least one row, and the Finally block deletes it by description.
        Dim vEspecie As New clnEspecie With {.descricao = "ESPECIE R" & vMarca}
        ' A raça pede uma espécie; a lista vem de tbespecie.
        If pTela = "frmRacas" Then vEspecie.Gravar()
        Dim vChave As Object = Nothing
        ' The form type is looked up in the assembly that defines frmCadastroBase. Using disposes
        ' both the form and the message capture, even after a failure.
        Using msg As New Mensagens, frm As frmCadastroBase = Activator.CreateInstance(GetType(frmCadastroBase).Assembly.GetType("Jalnenex." & pTela))
            Try
                frm.Show()
                ' Incluir puts the form in insert mode before any field is filled.
                frm.cmdIncluir.PerformClick()
                Dim vCampos As IList = GetType(frmCadastroBase).GetField("vCampos", Privado).GetValue(frm)
                ' Only screens whose key is typed by the user get a code. Every other screen
                ' leaves txtCodigo as the form sets it.
                If GetType(frmCadastroBase).GetField("CodigoInformado", Privado).GetValue(frm) Then
                    frm.txtCodigo.Text = CStr(90000000 + vMarca)
                End If
                Dim vTexto As Object = Nothing, vNumero As Object = Nothing
                For i As Integer = 0 To vCampos.Count - 1
                    Dim c As Object = vCampos(i)
                    Select Case c.Tipo
                        Case "T", "M" : c.Controle.Text = "R" & vMarca & "." & i
                        ' Mod binds tighter than +, so this is 1 + (i Mod 9): values 1 to 9, never
                        ' zero. For example, i = 10 gives 2.
                        Case "N" : c.Controle.Text = CStr(1 + i Mod 9)
                        Case "D" : c.Controle.Text = New Date(1980, 5, 17).ToShortDateString
                        Case "C" : CType(c.Controle, CheckBox).Checked = True
                        Case "L" : If CType(c.Controle, ComboBox).Items.Count > 0 Then CType(c.Controle, ComboBox).SelectedIndex = CType(c.Controle, ComboBox).Items.Count - 1
                    End Select
                    ' The first text field and the first numeric field are kept for the change
                    ' step after the first save.
                    If vTexto Is Nothing AndAlso c.Tipo = "T" Then vTexto = c
                    If vNumero Is Nothing AndAlso c.Tipo = "N" Then vNumero = c
                Next
                frm.cmdGravar.PerformClick()
                Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))
                ' The key is read from txtCodigo after saving, so it is the typed code or whatever
                ' the form placed there.
                vChave = GetType(frmCadastroBase).GetMethod("ValorChave", Privado).Invoke(frm, {frm.txtCodigo.Text})
                Dim vLido As Object = Ler(frm, vChave)
                Assert.NotNull(vLido)
                For Each c As Object In vCampos
                    ' Each field's Nome must be a readable property of the cln object, since it is
                    ' read with CallByName.
                    Dim vValor As Object = CallByName(vLido, c.Nome, CallType.Get)
                    Select Case c.Tipo
                        Case "T", "M" : Assert.Equal(c.Controle.Text, CStr(vValor))
                        ' Comparing as Decimal makes a typed "5" equal a stored 5.00.
                        Case "N" : Assert.Equal(CDec(c.Controle.Text), CDec(vValor))
                        Case "D" : Assert.Equal(New Date(1980, 5, 17), CDate(vValor).Date)
                        ' A ticked box only has to come back as a nonzero number.
                        Case "C" : Assert.True(CDbl(vValor) <> 0, c.Nome)
                        Case "L" : Assert.Equal(CStr(If(CType(c.Controle, ComboBox).SelectedValue, 0)), CStr(vValor))
                    End Select
                Next

                vTexto.Controle.Text = "ALTERADO " & vMarca
                ' Um número alterado também é gravado (o código IBGE do município).
                If vNumero IsNot Nothing Then vNumero.Controle.Text = "97"
                ' The second save reuses the same key, so the change must update the record rather
                ' than add a new one.
                frm.cmdGravar.PerformClick()
                Dim vAlterado As Object = Ler(frm, vChave)
                Assert.Equal("ALTERADO " & vMarca, CStr(CallByName(vAlterado, vTexto.Nome, CallType.Get)))
                If vNumero IsNot Nothing Then Assert.Equal(97D, CDec(CallByName(vAlterado, vNumero.Nome, CallType.Get)))

                frm.cmdExcluir.PerformClick()
                Assert.True(msg.Contem("Registro excluído"), String.Join(" | ", msg.Textos))
                Assert.Null(Ler(frm, vChave))
                ' Clearing the key tells the Finally block that the form already deleted the
                ' record.
                vChave = Nothing
            Finally
                ' After a failure between saving and deleting, the record is removed directly: a
                ' new cln object gets the key in the property named by the form's Chave field,
                ' then Excluir.
                If vChave IsNot Nothing Then
                    Dim vObjeto As Object = frm.GetType.GetMethod("NovoObjeto", Privado).Invoke(frm, Nothing)
                    CallByName(vObjeto, GetType(frmCadastroBase).GetField("Chave", Privado).GetValue(frm), CallType.Let, vChave)
                    vObjeto.Excluir()
                End If
                If pTela = "frmRacas" Then Call New clsDados().ExecutarComando("delete from jalnenex.tbespecie where descricao = @d", New MySqlParameter("@d", vEspecie.descricao))
            End Try
        End Using
    End Sub
End Class
