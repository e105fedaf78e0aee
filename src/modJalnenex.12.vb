Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

Partial Module modJalnenex

    ''' <summary>Valor de condição vindo já entre aspas ('1') ou sem elas (-1, "1"): o parâmetro leva o valor sem as aspas.</summary>
    Private Function ValorCondicao(ByVal pValor As Object) As Object
        If TypeOf pValor Is String Then
            Dim vTexto As String = CStr(pValor)
            If vTexto.Length >= 2 AndAlso vTexto.StartsWith("'") AndAlso vTexto.EndsWith("'") Then Return vTexto.Substring(1, vTexto.Length - 2)
        End If
        Return pValor
    End Function

    ''' <summary>Enche a lista da combo com a coluna pCampo das linhas de pTabela (na condição dada), em ordem de pOrdem.</summary>
    Private Sub EncheComboSql(ByVal pCombo As ComboBox, ByVal pTabela As String, ByVal pCampo As String, ByVal pOrdem As String, ByVal pCondicao As String, ByVal ParamArray pParametros() As MySqlParameter)
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select " & pCampo & " From " & pTabela & pCondicao & " Order By " & pOrdem, pParametros)
        pCombo.Items.Clear()
        For Each vLinha As DataRow In ds.Tables(0).Rows
            If Not IsDBNull(vLinha.Item(0)) Then pCombo.Items.Add(vLinha.Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Enche a combo com a descrição (pCampo) de todas as linhas de pTabela. pColunaCodigo e pColunaDescricao são as
    ''' posições do código e da descrição na linha da tabela; a combo lista a descrição, lida pelo nome pCampo.
    ''' </summary>
    Public Sub EncheCombo(ByVal pCombo As ComboBox, ByVal pTabela As String, ByVal pCampo As String, ByVal pColunaCodigo As Integer, ByVal pColunaDescricao As Integer)
        EncheComboSql(pCombo, pTabela, pCampo, pCampo, "")
    End Sub

    ''' <summary>Como EncheCombo, só com as linhas em que pCampoCondicao pOperador pValor (ex.: "ativo", "=", -1).</summary>
    Public Sub EncheComboCondicao(ByVal pCombo As ComboBox, ByVal pTabela As String, ByVal pCampo As String, ByVal pColunaCodigo As Integer, ByVal pColunaDescricao As Integer, ByVal pCampoCondicao As String, ByVal pOperador As String, ByVal pValor As Object)
        EncheComboSql(pCombo, pTabela, pCampo, pCampo, " Where " & pCampoCondicao & " " & pOperador & " @valor", New MySqlParameter("@valor", ValorCondicao(pValor)))
    End Sub

    ''' <summary>Enche a combo com a descrição (pCampo) das linhas de pTabela, ordenadas por pOrdem; o código (pCampoCodigo) é buscado depois por BuscaCodigoLabel.</summary>
    Public Sub EncheComboDesc(ByVal pCombo As ComboBox, ByVal pTabela As String, ByVal pCampo As String, ByVal pCampoCodigo As String, ByVal pOrdem As String)
        EncheComboSql(pCombo, pTabela, pCampo, pOrdem, "")
    End Sub

    ''' <summary>Enche a combo com os exames ativos que têm leiaute; pVet escolhe os de uso veterinário ou os demais.</summary>
    Public Sub EncheComboDescExamesComLeiaute(ByVal pCombo As ComboBox, ByVal pVet As Boolean)
        Dim vCondicao As String = " Where e.ativo <> 0 And Exists (Select 1 From tbexameslaudos l Where l.idexame = e.idexame)"
        If pVet Then
            vCondicao &= " And e.vet <> 0"
        Else
            vCondicao &= " And (e.vet = 0 Or e.vet Is Null)"
        End If
        EncheComboSql(pCombo, "tbexames e", "e.descricao", "e.descricao", vCondicao)
    End Sub

    ''' <summary>Lê pCampoRetorno da linha de pTabela em que pCampo = pValor.</summary>
    Private Function BuscaValor(ByVal pTabela As String, ByVal pCampo As String, ByVal pValor As Object, ByVal pCampoRetorno As String, ByRef pRetorno As String) As Boolean
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select " & pCampoRetorno & " From " & pTabela & " Where " & pCampo & " = @valor Limit 1", New MySqlParameter("@valor", pValor))
        If ds.Tables(0).Rows.Count = 0 Then Return False
        pRetorno = If(IsDBNull(ds.Tables(0).Rows(0).Item(0)), "", ds.Tables(0).Rows(0).Item(0).ToString)
        Return True
    End Function

    ''' <summary>
    ''' Busca em pTabela a linha em que pCampo = pValor e põe em pControle (label ou combo) o valor de pCampoRetorno:
    ''' o código pela descrição ou a descrição pelo código. Diz se achou.
    ''' </summary>
    Public Function BuscaDescricao(ByVal pControle As Control, ByVal pTabela As String, ByVal pCampo As String, ByVal pValor As Object, ByVal pCampoRetorno As String) As Boolean
        Dim vRetorno As String = ""
        If Not BuscaValor(pTabela, pCampo, pValor, pCampoRetorno, vRetorno) Then Return False
        pControle.Text = vRetorno
        Return True
    End Function

    ''' <summary>
    ''' Põe em pLabel o código (pCampoCodigo, na posição pColunaCodigo da linha) da linha de pTabela cuja descrição
    ''' pCampo é pDescricao. Diz se a descrição existe.
    ''' </summary>
    Public Function BuscaCodigoLabel(ByVal pLabel As Control, ByVal pTabela As String, ByVal pCampo As String, ByVal pDescricao As Object, ByVal pCampoCodigo As String, ByVal pColunaCodigo As Integer) As Boolean
        Return BuscaDescricao(pLabel, pTabela, pCampo, pDescricao, pCampoCodigo)
    End Function

    ''' <summary>
    ''' Valor digitado da direita para a esquerda, como numa calculadora: os dígitos do campo (até pTamanho inteiros
    ''' e pDecimais decimais) formam o número, que volta formatado com pDecimais casas.
    ''' </summary>
    Public Function FormataNum(ByVal pCampo As Control, ByVal pTamanho As Integer, ByVal e As KeyEventArgs, ByVal pDecimais As Integer) As String
        Dim vDigitos As String = Regex.Replace(pCampo.Text, "[^0-9]", "").TrimStart("0"c)
        If vDigitos.Length > pTamanho + pDecimais Then vDigitos = vDigitos.Substring(0, pTamanho + pDecimais)
        If vDigitos = "" Then vDigitos = "0"
        Dim vValor As Decimal = CDec(vDigitos) / CDec(10 ^ pDecimais)
        Return FormatNumber(vValor, pDecimais)
    End Function

    ''' <summary>Ao entrar num campo de valor, um zero é apagado para a digitação começar limpa.</summary>
    Public Sub apagaValorZero(ByVal pCampo As Control)
        If IsNumeric(pCampo.Text) AndAlso CDec(pCampo.Text) = 0 Then pCampo.Text = ""
    End Sub

    ''' <summary>Ao sair de um campo de valor deixado vazio, ele volta a zero.</summary>
    Public Sub geraValorZero(ByVal pCampo As Control)
        If Not IsNumeric(pCampo.Text) Then pCampo.Text = FormatNumber(0, 2)
    End Sub

    ''' <summary>Data válida e não posterior a pDataLimite.</summary>
    Public Function ValData(ByVal pData As String, ByVal pDataLimite As Date) As Boolean
        If Not IsDate(pData) Then Return False
        Return CDate(pData).Date <= pDataLimite.Date
    End Function

    Private Function SoDigitos(ByVal pTexto As String) As String
        If pTexto Is Nothing Then Return ""
        Return Regex.Replace(pTexto, "[^0-9]", "")
    End Function

    ''' <summary>Dígito verificador (módulo 11) dos dígitos de pNumero com os pesos dados.</summary>
    Private Function DigitoModulo11(ByVal pNumero As String, ByVal pPesos() As Integer) As Integer
        Dim vSoma As Integer = 0
        For i As Integer = 0 To pPesos.Length - 1
            vSoma += (AscW(pNumero(i)) - 48) * pPesos(i)
        Next
        Dim vResto As Integer = vSoma Mod 11
        Return If(vResto < 2, 0, 11 - vResto)
    End Function

    ''' <summary>CPF com 11 dígitos, não todos iguais, e os dois dígitos verificadores certos.</summary>
    Public Function ValidaCPF(ByVal pCPF As String) As Boolean
        Dim vCPF As String = SoDigitos(pCPF)
        If vCPF.Length <> 11 OrElse vCPF = New String(vCPF(0), 11) Then Return False
        Dim d1 As Integer = DigitoModulo11(vCPF, {10, 9, 8, 7, 6, 5, 4, 3, 2})
        Dim d2 As Integer = DigitoModulo11(vCPF, {11, 10, 9, 8, 7, 6, 5, 4, 3, 2})
        Return d1 = AscW(vCPF(9)) - 48 AndAlso d2 = AscW(vCPF(10)) - 48
    End Function

    ''' <summary>CNPJ com 14 dígitos, não todos iguais, e os dois dígitos verificadores certos.</summary>
    Public Function ValidaCNPJ(ByVal pCNPJ As String) As Boolean
        Dim vCNPJ As String = SoDigitos(pCNPJ)
        If vCNPJ.Length <> 14 OrElse vCNPJ = New String(vCNPJ(0), 14) Then Return False
        Dim d1 As Integer = DigitoModulo11(vCNPJ, {5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2})
        Dim d2 As Integer = DigitoModulo11(vCNPJ, {6, 5, 4, 3, 2, 9, 8, 7, 6, 5, 4, 3, 2})
        Return d1 = AscW(vCNPJ(12)) - 48 AndAlso d2 = AscW(vCNPJ(13)) - 48
    End Function

    Public Function validEmail(ByVal pEmail As String) As Boolean
        If pEmail Is Nothing Then Return False
        Return Regex.IsMatch(pEmail.Trim, "^[A-Za-z0-9._%+\-]+@[A-Za-z0-9\-]+(\.[A-Za-z0-9\-]+)*\.[A-Za-z]{2,}$")
    End Function

    ''' <summary>Telefone fixo: 8 dígitos começando de 2 a 5, com ou sem o DDD (dois dígitos de 1 a 9) na frente.</summary>
    Public Function isValidTelefone(ByVal pTelefone As String) As Boolean
        Return Regex.IsMatch(SoDigitos(pTelefone), "^([1-9]{2})?[2-5][0-9]{7}$")
    End Function

    ''' <summary>Celular: 9 dígitos começando por 9, com ou sem o DDD (dois dígitos de 1 a 9) na frente.</summary>
    Public Function isValidTelefoneCelular(ByVal pTelefone As String) As Boolean
        Return Regex.IsMatch(SoDigitos(pTelefone), "^([1-9]{2})?9[0-9]{8}$")
    End Function

End Module
