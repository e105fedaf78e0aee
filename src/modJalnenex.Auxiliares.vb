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
        Return FormatNumber(CDec(vDigitos) / CDec(10 ^ pDecimais), pDecimais)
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

    ''' <summary>Enche a combo com as siglas das unidades da federação.</summary>
    Public Sub MontaUf(ByVal pCombo As ComboBox)
        pCombo.Items.Clear()
        pCombo.Items.AddRange(New Object() {"AC", "AL", "AM", "AP", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MS", "MT", "PA", "PB", "PE", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "SP", "TO"})
    End Sub

    ''' <summary>Põe em pLabel o nome do estado da sigla pUf.</summary>
    Public Sub MontaUfLbl(ByVal pUf As String, ByVal pLabel As Control)
        pLabel.Text = retornaEstado(Trim(pUf).ToUpper)
    End Sub

    ''' <summary>
    ''' Preenche logradouro, bairro, UF e município com o endereço do CEP de pCep guardado em tbcep (clncep).
    ''' Quando o CEP não está lá, os campos ficam como estavam.
    ''' </summary>
    Public Sub BuscaEnderecoPeloCEP(ByVal pLogradouro As Control, ByVal pBairro As Control, ByVal pUf As Control, ByVal pMunicipio As Control, ByVal pCep As Control)
        Dim vCep As New clncep
        vCep.cep = SoDigitos(pCep.Text)
        vCep.buscar()
        If vCep.municipio Is Nothing Then
            vCep.cep = Trim(pCep.Text)
            vCep.buscar()
        End If
        If vCep.municipio Is Nothing Then Exit Sub
        pLogradouro.Text = Trim(Trim(vCep.tipologra) & " " & Trim(vCep.descricao))
        pBairro.Text = vCep.bairrosetor
        pUf.Text = vCep.uf
        pMunicipio.Text = vCep.municipio
    End Sub

    ''' <summary>
    ''' Endereço do CEP pelo serviço ViaCEP (o mesmo que as telas usam), por posição: 0 UF, 1 cidade, 2 bairro,
    ''' 3 complemento, 4 código IBGE, 5 logradouro. Vazios quando o serviço não responde ou não acha o CEP.
    ''' </summary>
    Public Function retornaCEP(ByVal pCep As String) As Array
        Dim vRetorno() As String = {"", "", "", "", "", ""}
        Try
            Dim ds As New DataSet
            ds.ReadXml("http://viacep.com.br/ws/" & SoDigitos(pCep) & "/xml/")
            Dim vLinha As DataRow = ds.Tables(0).Rows(0)
            Dim vCampos() As String = {"uf", "localidade", "bairro", "complemento", "ibge", "logradouro"}
            For i As Integer = 0 To vCampos.Length - 1
                If ds.Tables(0).Columns.Contains(vCampos(i)) Then vRetorno(i) = vLinha(vCampos(i)).ToString
            Next
        Catch ex As Exception
        End Try
        Return vRetorno
    End Function

    ''' <summary>
    ''' Cor gravada como texto: inteiro ARGB (Color.ToArgb), "#RRGGBB", "R,G,B" ou nome de cor. Vazia ou ilegível é preta.
    ''' </summary>
    Public Function ColourFromData(ByVal pCor As Object) As Color
        If pCor Is Nothing OrElse IsDBNull(pCor) Then Return Color.Black
        Dim vCor As String = pCor.ToString.Trim
        If vCor = "" Then Return Color.Black
        Try
            Dim vArgb As Integer
            If Integer.TryParse(vCor, vArgb) Then Return Color.FromArgb(vArgb)
            If vCor.StartsWith("#") Then Return ColorTranslator.FromHtml(vCor)
            Dim vPartes() As String = vCor.Split(","c, ";"c)
            If vPartes.Length = 3 Then Return Color.FromArgb(CInt(vPartes(0)), CInt(vPartes(1)), CInt(vPartes(2)))
            Dim vNomeada As Color = Color.FromName(vCor)
            If vNomeada.IsKnownColor Then Return vNomeada
        Catch ex As Exception
        End Try
        Return Color.Black
    End Function

    Private ReadOnly vUnidadesExtenso() As String = {"", "um", "dois", "três", "quatro", "cinco", "seis", "sete", "oito", "nove", "dez", "onze", "doze", "treze", "quatorze", "quinze", "dezesseis", "dezessete", "dezoito", "dezenove"}
    Private ReadOnly vDezenasExtenso() As String = {"", "", "vinte", "trinta", "quarenta", "cinquenta", "sessenta", "setenta", "oitenta", "noventa"}
    Private ReadOnly vCentenasExtenso() As String = {"", "cento", "duzentos", "trezentos", "quatrocentos", "quinhentos", "seiscentos", "setecentos", "oitocentos", "novecentos"}

    ''' <summary>Número de 0 a 999 por extenso.</summary>
    Private Function ExtensoCentena(ByVal pNumero As Integer) As String
        If pNumero = 100 Then Return "cem"
        Dim vPartes As New List(Of String)
        If pNumero >= 100 Then vPartes.Add(vCentenasExtenso(pNumero \ 100))
        Dim vResto As Integer = pNumero Mod 100
        If vResto >= 20 Then
            vPartes.Add(vDezenasExtenso(vResto \ 10))
            If vResto Mod 10 > 0 Then vPartes.Add(vUnidadesExtenso(vResto Mod 10))
        ElseIf vResto > 0 Then
            vPartes.Add(vUnidadesExtenso(vResto))
        End If
        Return String.Join(" e ", vPartes)
    End Function

    ''' <summary>Número inteiro por extenso (até bilhões).</summary>
    Private Function ExtensoInteiro(ByVal pNumero As Long) As String
        If pNumero = 0 Then Return "zero"
        Dim vSingular() As String = {"", "mil", "milhão", "bilhão"}
        Dim vPlural() As String = {"", "mil", "milhões", "bilhões"}
        Dim vGrupos As New List(Of Integer)
        Do While pNumero > 0
            vGrupos.Add(CInt(pNumero Mod 1000))
            pNumero \= 1000
        Loop
        Dim vTexto As String = ""
        For i As Integer = vGrupos.Count - 1 To 0 Step -1
            Dim vGrupo As Integer = vGrupos(i)
            If vGrupo = 0 Then Continue For
            Dim vParte As String = If(i = 1 AndAlso vGrupo = 1, "", ExtensoCentena(vGrupo))
            If i > 0 Then vParte = Trim(vParte & " " & If(vGrupo = 1, vSingular(i), vPlural(i)))
            If vTexto <> "" Then
                ' O "e" liga o último grupo quando ele é menor que cem ou uma centena redonda (mil e cem, mil e vinte).
                Dim vLigaComE As Boolean = (i = 0 AndAlso (vGrupo < 100 OrElse vGrupo Mod 100 = 0))
                vTexto &= If(vLigaComE, " e ", " ") & vParte
            Else
                vTexto = vParte
            End If
        Next
        Return vTexto
    End Function

    ''' <summary>Valor em reais por extenso, ex.: 1250,5 = "mil duzentos e cinquenta reais e cinquenta centavos".</summary>
    Public Function Extenso(ByVal pValor As Decimal) As String
        pValor = Math.Round(Math.Abs(pValor), 2)
        Dim vReais As Long = CLng(Math.Truncate(pValor))
        Dim vCentavos As Integer = CInt((pValor - vReais) * 100)
        Dim vTexto As String = ""
        If vReais > 0 Then
            vTexto = ExtensoInteiro(vReais)
            ' Milhão e bilhão redondos levam "de": um milhão de reais.
            If vReais >= 1000000 AndAlso vReais Mod 1000000 = 0 Then vTexto &= " de"
            vTexto &= If(vReais = 1, " real", " reais")
        End If
        If vCentavos > 0 Then
            If vTexto <> "" Then vTexto &= " e "
            vTexto &= ExtensoInteiro(vCentavos) & If(vCentavos = 1, " centavo", " centavos")
        End If
        If vTexto = "" Then vTexto = "zero real"
        Return vTexto
    End Function

    ''' <summary>
    ''' Quebra o texto em linhas de no máximo pLargura caracteres, sem partir palavras, e justifica cada linha (menos a
    ''' última de cada parágrafo) repartindo espaços entre as palavras até a largura.
    ''' </summary>
    Public Function JustificaTexto(ByVal pTexto As Object, ByVal pLargura As Integer) As List(Of String)
        Dim vLinhas As New List(Of String)
        If pTexto Is Nothing OrElse IsDBNull(pTexto) Then Return vLinhas
        If pLargura < 1 Then pLargura = 1
        For Each vParagrafo As String In pTexto.ToString.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
            Dim vLinha As New List(Of String)
            Dim vTamanho As Integer = 0
            For Each vPalavra As String In vParagrafo.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If vLinha.Count > 0 AndAlso vTamanho + 1 + vPalavra.Length > pLargura Then
                    vLinhas.Add(JustificaLinha(vLinha, pLargura))
                    vLinha.Clear()
                    vTamanho = 0
                End If
                vTamanho += If(vLinha.Count > 0, 1, 0) + vPalavra.Length
                vLinha.Add(vPalavra)
            Next
            vLinhas.Add(String.Join(" ", vLinha))
        Next
        Return vLinhas
    End Function

    Private Function JustificaLinha(ByVal pPalavras As List(Of String), ByVal pLargura As Integer) As String
        If pPalavras.Count = 1 Then Return pPalavras(0)
        Dim vLetras As Integer = 0
        For Each vPalavra As String In pPalavras
            vLetras += vPalavra.Length
        Next
        Dim vEspacos As Integer = Math.Max(pLargura - vLetras, pPalavras.Count - 1)
        Dim vTexto As New System.Text.StringBuilder
        For i As Integer = 0 To pPalavras.Count - 2
            vTexto.Append(pPalavras(i)).Append(" "c, vEspacos \ (pPalavras.Count - 1) + If(i < vEspacos Mod (pPalavras.Count - 1), 1, 0))
        Next
        Return vTexto.Append(pPalavras(pPalavras.Count - 1)).ToString
    End Function

    ''' <summary>Nome de arquivo único: o hash da data, da hora e do tipo de impressão.</summary>
    Public Function GeraNomeHash(ByVal pData As String, ByVal pHora As String, ByVal pTipo As String) As String
        Return GerarHash(pData & "|" & pHora & "|" & pTipo)
    End Function

    ''' <summary>Há rede e o servidor web (destino das publicações) responde na sua porta.</summary>
    Public Function ExisteConexaoInternetNew() As Boolean
        If Not Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then Return False
        Try
            Using vCliente As New Net.Sockets.TcpClient
                Dim vPorta As Integer = If(IsNumeric(vPortaBaseWeb), CInt(vPortaBaseWeb), 3306)
                Return vCliente.ConnectAsync(vIPServerWeb, vPorta).Wait(3000) AndAlso vCliente.Connected
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pede um arquivo de imagem, mostra-o em pPictureBox e põe o caminho em pTxtArquivo. Desistir não é erro;
    ''' False quando o arquivo escolhido não abre como imagem.
    ''' </summary>
    Public Function SelecionarImagem(ByVal pPictureBox As PictureBox, ByVal pTxtArquivo As Control) As Boolean
        Using vDialogo As New OpenFileDialog
            vDialogo.Filter = "Imagens|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Todos os arquivos|*.*"
            If vDialogo.ShowDialog() <> DialogResult.OK Then Return True
            Try
                Using vImagem As Image = Image.FromFile(vDialogo.FileName)
                    pPictureBox.Image = New Bitmap(vImagem)
                End Using
                pTxtArquivo.Text = vDialogo.FileName
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Data prevista de entrega: o exame é feito na data da coleta (ou do pedido, sem coleta) ou, se a rotina é de um
    ''' dia da semana (1 domingo ... 7 sábado; 0 diária), no próximo desses dias; somam-se os dias do prazo mínimo.
    ''' </summary>
    Public Function calculaDataEntrega(ByVal pRotina As Integer, ByVal pPrazoDias As Integer, ByVal pDataColeta As Object, ByVal pDataPedido As Object) As Date
        Dim vData As Date = Date.Today
        If IsDate(pDataColeta) Then
            vData = CDate(pDataColeta).Date
        ElseIf IsDate(pDataPedido) Then
            vData = CDate(pDataPedido).Date
        End If
        If pRotina >= 1 AndAlso pRotina <= 7 Then
            Do While CInt(vData.DayOfWeek) <> pRotina - 1
                vData = vData.AddDays(1)
            Loop
        End If
        Return vData.AddDays(pPrazoDias)
    End Function

    ''' <summary>Grava pTexto num arquivo de log (pasta "logs" do programa) com o nome pNome e a hora, e o abre.</summary>
    Public Sub geraLog(ByVal pNome As String, ByVal pTexto As String)
        Dim vPasta As String = IO.Path.Combine(Application.StartupPath, "logs")
        IO.Directory.CreateDirectory(vPasta)
        Dim vNome As String = pNome
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            vNome = vNome.Replace(c, "_"c)
        Next
        Dim vArquivo As String = IO.Path.Combine(vPasta, vNome & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".txt")
        IO.File.WriteAllText(vArquivo, pTexto)
        Try
            Process.Start(vArquivo)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Diz se o resultado numérico está fora dos valores de referência da propriedade para o paciente (idade em dias,
    ''' sexo, espécie), quando a referência pede destaque em vermelho. Só resultados numéricos (tipodado 0) contam.
    ''' </summary>
    Public Function resultadoForaDoPadrao(ByVal pIdcliente As Integer, ByVal pIdexamelaudopropriedade As Integer, ByVal pResultado As Object, ByVal pTipodado As Integer) As Boolean
        If pTipodado <> 0 OrElse pResultado Is Nothing OrElse IsDBNull(pResultado) OrElse Not IsNumeric(pResultado) Then Return False
        Dim vCliente As New clnClientes
        vCliente.Buscar("idcliente", pIdcliente)
        If vCliente.NumRegistros = 0 Then Return False
        Dim vRef As New clnExameslaudospropriedadesvlref
        vRef.BuscarValorDeReferencia(pIdexamelaudopropriedade, vCliente.idadeint, vCliente.sexo, vCliente.idespecie)
        If vRef.NumRegistros = 0 OrElse vRef.destaquevermelho = 0 Then Return False
        If vRef.valorminimo = 0 AndAlso vRef.valormaximo = 0 Then Return False
        Dim vValor As Decimal = CDec(pResultado)
        Return vValor < vRef.valorminimo OrElse vValor > vRef.valormaximo
    End Function

    ''' <summary>Onde os resultados são publicados (tbparametros.metodoarmazenamento, vMetodoArmazenamento).</summary>
    Public Enum EnmMetodosArmazenamento
        PastaWeb = 0
        BaseWeb = 1
        Versao2 = 2
    End Enum

    ''' <summary>Subpasta do mês de referência atual dentro da pasta de exportação, ex.: "\202612".</summary>
    Public Function retornaPastaReferenciaAtual() As String
        Return "\" & Date.Today.ToString("yyyyMM")
    End Function

    ''' <summary>Põe a propriedade Data/Horário da coleta (tipo 9), numa linha nova no fim, em todo leiaute que não a tem.</summary>
    Public Sub IncluirDadosColetaNosLeiautes()
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select l.idexamelaudo, Coalesce(Max(p.linha), 0) As ultimalinha From tbexameslaudos l Left Join tbexameslaudospropriedades p On p.idexamelaudo = l.idexamelaudo Group By l.idexamelaudo Having Coalesce(Sum(p.tipo = 9), 0) = 0")
        For Each vLinha As DataRow In ds.Tables(0).Rows
            gravaNovaPropriedadeLabApoiof(CInt(vLinha("idexamelaudo")), "Data/Horário Coleta", 999, "Coleta", CInt(vLinha("ultimalinha")) + 1, 0, 9, -1)
        Next
    End Sub

    ''' <summary>
    ''' Lê o registro da cópia (tbparametros: razão social, validade, licença, estações) para pNomeRazao, pValidade,
    ''' vLicenca e vQtdWsSistema, e diz se a cópia é licenciada. Sem licença registrada a cópia não é licenciada.
    ''' </summary>
    Public Function checaLicenca(ByRef pNomeRazao As String, ByRef pValidade As String) As Boolean
        Dim vParam As New clnParametros
        vParam.Buscar("idparametro", 1)
        If vParam.NumRegistros = 0 Then Return False
        pNomeRazao = vParam.nomerazao
        pValidade = If(vParam.validade = Date.MinValue, "", vParam.validade.ToShortDateString)
        vLicenca = vParam.chaveproduto
        vQtdWsSistema = vParam.qtdws
        If vLicenca Is Nothing OrElse vLicenca.Trim = "" Then Return False
        Return LicencaConfere(vLicenca, pNomeRazao, pValidade, vParam.qtdws)
    End Function

    ''' <summary>
    ''' Confere a licença emitida pelo fabricante com os dados registrados. A conferência depende dos dados de
    ''' verificação do fabricante, que esta fonte não tem; assim nenhuma licença é aceita aqui.
    ''' </summary>
    Private Function LicencaConfere(ByVal pLicenca As String, ByVal pNomeRazao As String, ByVal pValidade As String, ByVal pQtdEstacoes As Integer) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Diz se a compra desta cópia foi cancelada. O serviço de compras do fabricante não faz parte desta fonte; vale o
    ''' registro local: uma cópia cuja licença não confere conta como compra cancelada.
    ''' </summary>
    Public Function cancelouCompra(ByVal pChave As String) As Boolean
        Return Not checaLicenca(vNomeRazao, vValidadeCopia)
    End Function

    ''' <summary>
    ''' Registra o acesso desta estação em tbworkstations (cadastra-a quando pCadastrar e ela ainda não existe) e diz
    ''' se as estações em uso nos últimos 30 minutos cabem na quantidade licenciada (vQtdWsSistema, ao menos 1).
    ''' </summary>
    Public Function chechaestacao(ByVal pCadastrar As Boolean) As Boolean
        Dim vEstacao As New clnWorkstations
        Dim vNome As String = ObtemIP.ObtemHostName()
        Dim vAgora As String = Date.Now.ToString("HH:mm:ss")
        vEstacao.Buscar("descricao", vNome)
        If vEstacao.NumRegistros = 0 Then
            If Not pCadastrar Then Return False
            vEstacao.descricao = vNome
            vEstacao.ipatual = ObtemIP.ObtemEnderecoIP()
            vEstacao.datacadastro = Date.Today
            vEstacao.dataultimoacesso = Date.Today
            vEstacao.horarioultimoacesso = vAgora
            vEstacao.horarioultimomovimento = vAgora
            vEstacao.Gravar()
        Else
            vEstacao.ipatual = ObtemIP.ObtemEnderecoIP()
            If pCadastrar OrElse vEstacao.dataultimoacesso <> Date.Today Then vEstacao.horarioultimoacesso = vAgora
            vEstacao.dataultimoacesso = Date.Today
            vEstacao.horarioultimomovimento = vAgora
            vEstacao.Editar()
        End If
        Dim vLicenciadas As Integer = If(IsNumeric(vQtdWsSistema), CInt(vQtdWsSistema), 0)
        If vLicenciadas < 1 Then vLicenciadas = 1
        vEstacao.BuscaUsuariosAtivos(Date.Today.ToString, "00:30:00")
        Return vEstacao.QtdUsuariosAtivos <= vLicenciadas
    End Function

    ''' <summary>Condição de laudo pronto para o histórico: liberado, ou digitado no modo simplificado.</summary>
    Private Function CondicaoLaudoLiberado() As String
        Return If(vModoSimplificado, " And pel.datadigitacao > '1900-01-01'", " And pel.dataliberacao > '1900-01-01'")
    End Function

    ''' <summary>Resultado da linha em texto conforme tipodado (0 número com as casas de "tamanho", 1 texto, 2 data).</summary>
    Private Function TextoResultado(ByVal pLinha As DataRow) As String
        Select Case CInt(pLinha("tipodado"))
            Case 0
                If IsDBNull(pLinha("resultadonumerico")) Then Return ""
                Dim vTamanho As Decimal = If(IsDBNull(pLinha("tamanho")), 0D, CDec(pLinha("tamanho")))
                Dim vCasas As Integer = CInt((vTamanho - Int(vTamanho)) * 10)
                Return FormatNumber(pLinha("resultadonumerico"), If(vCasas > 0 AndAlso vCasas <= 6, vCasas, 0))
            Case 1
                Return If(IsDBNull(pLinha("resultadotextopequeno")), "", pLinha("resultadotextopequeno").ToString)
            Case Else
                Return If(IsDBNull(pLinha("resultadodata")), "", CDate(pLinha("resultadodata")).ToShortDateString)
        End Select
    End Function

    ''' <summary>Desenha um gráfico de linha simples (eixos, pontos ligados, mínimo e máximo) dos pares pX, pY no retângulo.</summary>
    Private Sub DesenhaGrafico(ByVal pGrafico As Graphics, ByVal pArea As Rectangle, ByVal pTitulo As String, ByVal pX As List(Of Double), ByVal pY As List(Of Double))
        Dim vFonte As New Font("Verdana", 6)
        Dim vMinX As Double = pX.Min, vMaxX As Double = pX.Max, vMinY As Double = pY.Min, vMaxY As Double = pY.Max
        If vMaxX = vMinX Then vMaxX = vMinX + 1
        If vMaxY = vMinY Then vMaxY = vMinY + 1
        pGrafico.DrawString(pTitulo, vFonte, Brushes.Black, pArea.Left, pArea.Top)
        Dim vPlano As New Rectangle(pArea.Left + 30, pArea.Top + 10, pArea.Width - 35, pArea.Height - 15)
        pGrafico.DrawLine(Pens.Black, vPlano.Left, vPlano.Top, vPlano.Left, vPlano.Bottom)
        pGrafico.DrawLine(Pens.Black, vPlano.Left, vPlano.Bottom, vPlano.Right, vPlano.Bottom)
        pGrafico.DrawString(vMaxY.ToString("0.##"), vFonte, Brushes.Black, pArea.Left, vPlano.Top)
        pGrafico.DrawString(vMinY.ToString("0.##"), vFonte, Brushes.Black, pArea.Left, vPlano.Bottom - 8)
        Dim vPontos(pX.Count - 1) As PointF
        For i As Integer = 0 To pX.Count - 1
            vPontos(i) = New PointF(CSng(vPlano.Left + (pX(i) - vMinX) / (vMaxX - vMinX) * vPlano.Width), CSng(vPlano.Bottom - (pY(i) - vMinY) / (vMaxY - vMinY) * vPlano.Height))
            pGrafico.FillEllipse(Brushes.Black, vPontos(i).X - 2, vPontos(i).Y - 2, 4, 4)
        Next
        If vPontos.Length > 1 Then pGrafico.DrawLines(Pens.Black, vPontos)
    End Sub

    ''' <summary>Histórico do layout sem paciente (pré-visualização): como o de 11 argumentos, sem tipo de leiaute.</summary>
    Public Function historicoResultados(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal pExameAtual As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As Printing.PrintPageEventArgs) As Integer
        Return historicoResultados(pIdcliente, pColuna, pPosicaoDalinha, pposicaoLinhaCab, pLinhaAtual, pmargemesq, pNumPedido, "", pExameAtual, pimprimirGrafico, Relatorio)
    End Function

    ''' <summary>
    ''' Imprime os últimos vqtdhistorico resultados (propriedades tipo 1) do exame pExameAtual nos laudos liberados de
    ''' todos os pedidos do paciente, um por linha abaixo de "Histórico:", e, com pimprimirGrafico e ao menos dois
    ''' resultados numéricos, o gráfico deles ao lado. Devolve a linha em que a impressão continua (pLinhaAtual quando
    ''' não há histórico).
    ''' </summary>
    Public Function historicoResultados(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal vTipoLeiaute As String, ByVal pExameAtual As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As Printing.PrintPageEventArgs) As Integer
        Dim vSql As String = "Select pel.datadigitacao, p.tipodado, p.tamanho, r.resultadonumerico, r.resultadotextopequeno, r.resultadodata, u.sigla" &
            " From tbpedidos pe Join tbpedidosexames pex On pex.idpedido = pe.idpedido" &
            " Join tbpedidosexameslaudos pel On pel.idpedidoexame = pex.idpedidoexame" &
            " Join tbexameslaudos l On l.idexamelaudo = pel.idexamelaudo" &
            " Join tbexameslaudospropriedades p On p.idexamelaudo = pel.idexamelaudo And p.tipo = 1" &
            " Join tbpedidosexameslaudosresultados r On r.idpedidoexamelaudo = pel.idpedidoexamelaudo And r.idexamelaudopropriedade = p.idexamelaudopropriedade" &
            " Left Join tbunidades u On u.idunidade = p.idunidade" &
            " Where pe.idcliente = @cliente And l.idexame = @exame" & CondicaoLaudoLiberado()
        If IsNumeric(vTipoLeiaute) AndAlso CInt(vTipoLeiaute) <> 99 Then vSql &= " And l.tipoleiaute = " & CInt(vTipoLeiaute)
        vSql &= " Order By pel.datadigitacao Desc"
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet(vSql, New MySqlParameter("@cliente", pIdcliente), New MySqlParameter("@exame", pExameAtual))

        Dim fonteNormal As New Font("Verdana", 10)
        Dim fontePequena As New Font("Verdana", 6)
        Dim vAlturaLinha As Single = fonteNormal.GetHeight(Relatorio.Graphics)
        Dim vLinhaInicial As Integer = pLinhaAtual
        Dim vX As New List(Of Double), vY As New List(Of Double)
        Dim vUnidade As String = ""
        Dim vQtd As Integer = 0
        For Each vLinha As DataRow In ds.Tables(0).Rows
            If vQtd >= vqtdhistorico Then Exit For
            Dim vResultado As String = TextoResultado(vLinha)
            If vResultado = "" Then Continue For
            If vQtd = 0 Then Relatorio.Graphics.DrawString("Histórico:", fonteNormal, Brushes.Black, pColuna, pPosicaoDalinha)
            vUnidade = If(IsDBNull(vLinha("sigla")), "", vLinha("sigla").ToString)
            Dim vData As String = If(IsDBNull(vLinha("datadigitacao")), "", CDate(vLinha("datadigitacao")).ToShortDateString)
            pLinhaAtual += 1
            Relatorio.Graphics.DrawString(vData & " - " & vResultado & " " & vUnidade, fontePequena, Brushes.Black, pColuna, pposicaoLinhaCab + pLinhaAtual * vAlturaLinha)
            If IsNumeric(vResultado) AndAlso Not IsDBNull(vLinha("datadigitacao")) Then
                vX.Insert(0, CDate(vLinha("datadigitacao")).ToOADate)
                vY.Insert(0, CDbl(vResultado))
            End If
            vQtd += 1
        Next
        If pimprimirGrafico AndAlso vX.Count >= 2 Then
            DesenhaGrafico(Relatorio.Graphics, New Rectangle(pColuna + 180, pPosicaoDalinha, 240, CInt(4 * vAlturaLinha)), "Histórico " & vUnidade, vX, vY)
            pLinhaAtual = Math.Max(pLinhaAtual, vLinhaInicial + 4)
        End If
        Return pLinhaAtual
    End Function

    ''' <summary>Gráfico de resultados do layout sem paciente (pré-visualização): como o completo, sem tipo de leiaute, idade e sexo.</summary>
    Public Function resultadoGrafico(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal pExameAtual As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As Printing.PrintPageEventArgs) As Integer
        Return resultadoGrafico(pIdcliente, pColuna, pPosicaoDalinha, pposicaoLinhaCab, pLinhaAtual, pmargemesq, pNumPedido, "", pExameAtual, 0, 2, pimprimirGrafico, Relatorio)
    End Function

    ''' <summary>
    ''' Imprime os pares de resultados tipo 11 (em pColuna) e tipo 12 (em pColuna + 60, com o texto do valor de
    ''' referência do paciente em pColuna + 140) do exame pExameAtual no pedido pNumPedido, uma linha por par, e, com
    ''' pimprimirGrafico e todos numéricos, o gráfico dos tipo 11 (eixo Y) contra os tipo 12 (eixo X). Devolve a linha
    ''' em que a impressão continua.
    ''' </summary>
    Public Function resultadoGrafico(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal vTipoLeiaute As String, ByVal pExameAtual As Integer, ByVal pIdadePacienteInt As Integer, ByVal pSexoPacienteInt As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As Printing.PrintPageEventArgs, Optional ByVal pidEspecie As Integer = 0) As Integer
        Dim vSql As String = "Select p.idexamelaudopropriedade, p.tipo, p.tipodado, p.tamanho, r.resultadonumerico, r.resultadotextopequeno, r.resultadodata, u.sigla" &
            " From tbpedidosexames pex Join tbpedidosexameslaudos pel On pel.idpedidoexame = pex.idpedidoexame" &
            " Join tbexameslaudos l On l.idexamelaudo = pel.idexamelaudo" &
            " Join tbexameslaudospropriedades p On p.idexamelaudo = pel.idexamelaudo And p.tipo In (11, 12)" &
            " Left Join tbpedidosexameslaudosresultados r On r.idpedidoexamelaudo = pel.idpedidoexamelaudo And r.idexamelaudopropriedade = p.idexamelaudopropriedade" &
            " Left Join tbunidades u On u.idunidade = p.idunidade" &
            " Where pex.idpedido = @pedido And l.idexame = @exame" & CondicaoLaudoLiberado()
        If IsNumeric(vTipoLeiaute) AndAlso CInt(vTipoLeiaute) <> 99 Then vSql &= " And l.tipoleiaute = " & CInt(vTipoLeiaute)
        vSql &= " Order By pel.idpedidoexamelaudo, p.ordemimpressao"
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet(vSql, New MySqlParameter("@pedido", pNumPedido), New MySqlParameter("@exame", pExameAtual))

        Dim fontdado As New Font("Verdana", 10)
        Dim fontobs As New Font("Verdana", 6)
        Dim vAlturaLinha As Single = fontdado.GetHeight(Relatorio.Graphics)
        Dim vPosicaoInicial As Integer = pPosicaoDalinha
        Dim vX As New List(Of Double), vY As New List(Of Double)
        Dim vUnidadeY As String = "", vUnidadeX As String = ""
        For Each vLinha As DataRow In ds.Tables(0).Rows
            Dim vTexto As String = TextoResultado(vLinha)
            Dim vUnidade As String = If(IsDBNull(vLinha("sigla")), "", vLinha("sigla").ToString)
            pimprimirGrafico = pimprimirGrafico AndAlso IsNumeric(vTexto)
            If CInt(vLinha("tipo")) = 11 Then
                vUnidadeY = vUnidade
                Relatorio.Graphics.DrawString(vTexto & " " & vUnidade, fontobs, Brushes.Black, pColuna, pPosicaoDalinha)
                If IsNumeric(vTexto) Then vY.Add(CDbl(vTexto))
            Else
                vUnidadeX = vUnidade
                Relatorio.Graphics.DrawString(vTexto & " " & vUnidade, fontobs, Brushes.Black, pColuna + 60, pPosicaoDalinha)
                If IsNumeric(vTexto) Then vX.Add(CDbl(vTexto))
                Dim vRef As New clnExameslaudospropriedadesvlref
                vRef.BuscarValorDeReferencia(CInt(vLinha("idexamelaudopropriedade")), pIdadePacienteInt, pSexoPacienteInt, pidEspecie)
                If vRef.NumRegistros >= 1 AndAlso vRef.textocomplementar IsNot Nothing Then
                    Dim vTextoRef As String = vRef.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                    Relatorio.Graphics.DrawString(vTextoRef, fontobs, Brushes.Black, pColuna + 140, pPosicaoDalinha)
                    pLinhaAtual += UBound(Split(vTextoRef, vbLf))
                End If
                pLinhaAtual += 1
                pPosicaoDalinha = CInt(pposicaoLinhaCab + pLinhaAtual * vAlturaLinha)
            End If
        Next
        Dim vPontos As Integer = Math.Min(vX.Count, vY.Count)
        If pimprimirGrafico AndAlso vPontos >= 2 Then
            DesenhaGrafico(Relatorio.Graphics, New Rectangle(pmargemesq, pPosicaoDalinha, 300, CInt(5 * vAlturaLinha)), "Resultado " & vUnidadeY & " x " & vUnidadeX, vX.GetRange(0, vPontos), vY.GetRange(0, vPontos))
            pLinhaAtual += 5
        End If
        Return pLinhaAtual
    End Function

    ''' <summary>Conexão com a base web (resultados na internet e Jalnenex Monitor), montada dos dados do servidor web.</summary>
    Private Function ConexaoBaseWeb() As String
        Return "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""
    End Function

    ''' <summary>Conexão com a base do laboratório, montada dos dados do servidor (a de CarregaDadosServidor).</summary>
    Private Function ConexaoBaseLocal() As String
        Return "server=" & vIPServer & ";User Id=" & vUserBanco & ";password=" & vPswBanco & ";Persist Security Info=True;database=" & vDataBaseName & ";port=" & vPortaBase & ""
    End Function

    ''' <summary>
    ''' Copia para a mesma tabela da base web (inserindo ou substituindo) as linhas da base local que atendem a
    ''' pCondicao, com as colunas que as duas têm. Devolve quantas linhas copiou.
    ''' </summary>
    Private Function CopiaLinhasParaWeb(ByVal pTabela As String, ByVal pCondicao As String, ByVal ParamArray pParametros() As MySqlParameter) As Integer
        Dim vConexaoLocal As String = strConexao
        Dim cDados As New clsDados
        Dim dsLocal As DataSet = cDados.RetornarDataSet("Select * From " & pTabela & " Where " & pCondicao, pParametros)
        If dsLocal.Tables(0).Rows.Count = 0 Then Return 0
        Try
            strConexao = ConexaoBaseWeb()
            Dim vColunasWeb As DataColumnCollection = cDados.RetornarDataSet("Select * From " & vNomeEsquemaWeb & "." & pTabela & " Limit 0").Tables(0).Columns
            Dim vColunas As New List(Of String)
            For Each vColuna As DataColumn In dsLocal.Tables(0).Columns
                If vColunasWeb.Contains(vColuna.ColumnName) Then vColunas.Add(vColuna.ColumnName)
            Next
            Dim vSql As String = "Replace Into " & vNomeEsquemaWeb & "." & pTabela & " (" & String.Join(", ", vColunas) & ") Values (" & String.Join(", ", vColunas.Select(Function(c, i) "@p" & i)) & ")"
            For Each vLinha As DataRow In dsLocal.Tables(0).Rows
                cDados.ExecutarComando(vSql, vColunas.Select(Function(c, i) New MySqlParameter("@p" & i, vLinha(c))).ToArray)
            Next
        Finally
            strConexao = vConexaoLocal
        End Try
        Return dsLocal.Tables(0).Rows.Count
    End Function

    ''' <summary>
    ''' Publica na base web o paciente, o pedido, o exame do pedido pIdpedidoexame, seus laudos liberados e os
    ''' resultados deles. False quando algum registro não pôde ser gravado (com pMostrarErro, o erro é mostrado).
    ''' </summary>
    Public Function sincronizarResultadosInternet(ByVal pIdpedidoexame As Integer, ByVal pIdcliente As Integer, ByVal pForm As Form, ByVal pMostrarErro As Boolean) As Boolean
        Dim vCursor As Cursor = pForm.Cursor
        pForm.Cursor = Cursors.WaitCursor
        Try
            Dim cDados As New clsDados
            Dim vIdpedido As Integer = cDados.RetornarIdNumerico("Select idpedido From tbpedidosexames Where idpedidoexame = " & pIdpedidoexame)
            Dim vLiberado As String = If(vModoSimplificado, "datadigitacao", "dataliberacao") & " > '1900-01-01'"
            CopiaLinhasParaWeb("tbclientes", "idcliente = @id", New MySqlParameter("@id", pIdcliente))
            CopiaLinhasParaWeb("tbpedidos", "idpedido = @id", New MySqlParameter("@id", vIdpedido))
            CopiaLinhasParaWeb("tbpedidosexames", "idpedidoexame = @id", New MySqlParameter("@id", pIdpedidoexame))
            CopiaLinhasParaWeb("tbpedidosexameslaudos", "idpedidoexame = @id And " & vLiberado, New MySqlParameter("@id", pIdpedidoexame))
            CopiaLinhasParaWeb("tbpedidosexameslaudosresultados", "idpedidoexamelaudo In (Select idpedidoexamelaudo From tbpedidosexameslaudos Where idpedidoexame = @id And " & vLiberado & ")", New MySqlParameter("@id", pIdpedidoexame))
            Return True
        Catch ex As Exception
            If pMostrarErro Then MsgBox("Erro enviando resultados para a internet: " & ex.Message, MsgBoxStyle.Exclamation, pForm.Text)
            Return False
        Finally
            pForm.Cursor = vCursor
        End Try
    End Function

    ''' <summary>
    ''' Grava no Jalnenex Monitor (base web, empresa vIdempresa) o exame pIdexame, ou todos quando 0, com o material e a
    ''' metodologia por extenso; o exame é achado lá pelo código de origem (o id local). Diz se terminou sem erro.
    ''' </summary>
    Public Function sincronizarExamesJalnenexMonitor(ByVal pForm As Form, ByVal pIdexame As Object) As Boolean
        Dim vConexaoLocal As String = strConexao
        Dim vCursor As Cursor = pForm.Cursor
        pForm.Cursor = Cursors.WaitCursor
        Try
            Dim vSql As String = "Select e.idexame, e.descricao, e.abreviacao, e.qtdparciais, e.idsecao, e.ativo, e.cultura, m.descricao As material, t.descricao As metodologia" &
                " From tbexames e Left Join tbmateriais m On m.idmaterial = e.idmaterial Left Join tbmetodologias t On t.idmetodologia = e.idmetodologia"
            Dim vId As Integer = If(IsNumeric(pIdexame), CInt(pIdexame), 0)
            If vId <> 0 Then vSql &= " Where e.idexame = @id"
            Dim cDados As New clsDados
            ' Os exames são os do laboratório, qualquer que seja a conexão de quem chama (frmImportarPedidosLM chama na web).
            strConexao = ConexaoBaseLocal()
            Dim ds As DataSet = cDados.RetornarDataSet(vSql, New MySqlParameter("@id", vId))
            strConexao = ConexaoBaseWeb()
            For Each vLinha As DataRow In ds.Tables(0).Rows
                Dim vExame As New clnExamesLM
                vExame.Buscar("codsistemaorigem", vLinha("idexame").ToString, vIdempresa)
                vExame.codsistemaorigem = vLinha("idexame").ToString
                vExame.descricao = vLinha("descricao").ToString
                vExame.abreviacao = vLinha("abreviacao").ToString
                vExame.material = vLinha("material").ToString
                vExame.metodologia = vLinha("metodologia").ToString
                vExame.qtdparciais = If(IsDBNull(vLinha("qtdparciais")), 0, CInt(vLinha("qtdparciais")))
                vExame.idsecao = If(IsDBNull(vLinha("idsecao")), 0, CInt(vLinha("idsecao")))
                vExame.ativo = Not IsDBNull(vLinha("ativo")) AndAlso CInt(vLinha("ativo")) <> 0
                vExame.cultura = If(IsDBNull(vLinha("cultura")), 0, CInt(vLinha("cultura")))
                vExame.idempresa = vIdempresa
                If vExame.NumRegistros = 0 Then
                    vExame.Gravar()
                Else
                    vExame.Editar()
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox("Erro atualizando exames no Jalnenex Monitor: " & ex.Message, MsgBoxStyle.Exclamation, pForm.Text)
            Return False
        Finally
            strConexao = vConexaoLocal
            pForm.Cursor = vCursor
        End Try
    End Function

    ''' <summary>
    ''' Garante no Jalnenex Monitor o paciente e o protocolo do pedido pIdpedido (achado lá pela OS, o número do pedido)
    ''' e devolve o id do protocolo; 0 quando não foi possível (com pMostrarErro, o erro é mostrado). Os textos de
    ''' parciais e pLiberado são dos resultados, gravados por sincronizarResultadosJalnenexMonitor.
    ''' </summary>
    Public Function sincronizarPedidosJalnenexMonitor(ByVal pIdpedido As Integer, ByVal pForm As Form, ByVal pMostrarErro As Boolean, ByVal pParc24 As String, ByVal pParc48 As String, ByVal pParc72 As String, ByVal pParc96 As String, ByVal pParcFinal As String, ByVal pGram As String, ByVal pMicroorganismo As String, ByVal pLiberado As Boolean) As Integer
        Dim vConexaoLocal As String = strConexao
        Try
            Dim cDados As New clsDados
            Dim ds As DataSet = cDados.RetornarDataSet("Select p.idpedido, p.data, c.idcliente, c.nome, c.cpf, c.rg, c.datanascimento, c.sexo, c.email, i.razaosocial, r.nome As requisitante," &
                " (Select Min(datacoleta) From tbpedidosexames Where idpedido = p.idpedido) As datacoleta, (Select Min(horariocoleta) From tbpedidosexames Where idpedido = p.idpedido) As horariocoleta" &
                " From tbpedidos p Join tbclientes c On c.idcliente = p.idcliente Left Join tbinstituicoes i On i.idinstituicao = p.idinstituicao Left Join tbrequisitantes r On r.idrequisitante = p.idrequisitante" &
                " Where p.idpedido = @pedido", New MySqlParameter("@pedido", pIdpedido))
            If ds.Tables(0).Rows.Count = 0 Then Return 0
            Dim vPedido As DataRow = ds.Tables(0).Rows(0)
            strConexao = ConexaoBaseWeb()

            Dim vCliente As New clnClientesLM
            vCliente.Buscar("codsistemaorigem", vPedido("idcliente").ToString, vIdempresa)
            vCliente.codsistemaorigem = vPedido("idcliente").ToString
            vCliente.nome = vPedido("nome").ToString
            vCliente.cpf = vPedido("cpf").ToString
            vCliente.rg = vPedido("rg").ToString
            If Not IsDBNull(vPedido("datanascimento")) Then vCliente.datanascimento = CDate(vPedido("datanascimento"))
            vCliente.sexo = If(IsDBNull(vPedido("sexo")), 0, CInt(vPedido("sexo")))
            vCliente.email = vPedido("email").ToString
            vCliente.idempresa = vIdempresa
            If vCliente.NumRegistros = 0 Then
                vCliente.datacadastro = Date.Today
                vCliente.idcliente = vCliente.Gravar()
            Else
                vCliente.Editar()
            End If

            Dim vProtocolo As New clnProtocoloLM
            vProtocolo.Buscar("os", pIdpedido.ToString, vIdempresa)
            If vProtocolo.NumRegistros > 0 Then Return vProtocolo.idprotocolo
            Dim vInstituicao As New clnInstituicoesLM
            If Not IsDBNull(vPedido("razaosocial")) Then vInstituicao.Buscar("razaosocial", vPedido("razaosocial").ToString, vIdempresa)
            Dim vRequisitante As New clnRequisitantesLM
            If Not IsDBNull(vPedido("requisitante")) Then vRequisitante.Buscar("nome", vPedido("requisitante").ToString, vIdempresa)
            vProtocolo.numprotocolo = pIdpedido.ToString("000000")
            vProtocolo.os = pIdpedido.ToString
            vProtocolo.data = If(IsDBNull(vPedido("data")), Date.Today, CDate(vPedido("data")))
            vProtocolo.idcliente = vCliente.idcliente
            vProtocolo.idinstituicao = If(vInstituicao.NumRegistros > 0, vInstituicao.idinstituicao, 0)
            vProtocolo.idrequisitante = If(vRequisitante.NumRegistros > 0, vRequisitante.idrequisitante, 0)
            If Not IsDBNull(vPedido("datacoleta")) Then vProtocolo.datacoleta = CDate(vPedido("datacoleta"))
            vProtocolo.horariocoleta = vPedido("horariocoleta").ToString
            vProtocolo.origemcadastro = 1
            vProtocolo.idempresa = vIdempresa
            Return vProtocolo.Gravar()
        Catch ex As Exception
            If pMostrarErro Then MsgBox("Erro enviando o pedido ao Jalnenex Monitor: " & ex.Message, MsgBoxStyle.Exclamation, pForm.Text)
            Return 0
        Finally
            strConexao = vConexaoLocal
        End Try
    End Function

    ''' <summary>
    ''' Grava no protocolo pProtocolo do Jalnenex Monitor o exame do pedido pIdpedidoexame: coleta, textos das parciais
    ''' (24, 48, 72, 96 horas, final, Gram, microrganismo; os vazios não mudam o que lá está) e a situação (status
    ''' "LIBERADO" quando pLiberado, senão "PARCIAL", das situações cadastradas no Monitor). Diz se gravou.
    ''' </summary>
    Public Function sincronizarResultadosJalnenexMonitor(ByVal pIdpedido As Integer, ByVal pProtocolo As Integer, ByVal pIdpedidoexame As Integer, ByVal pForm As Form, ByVal pMostrarErro As Boolean, ByVal pParc24 As String, ByVal pParc48 As String, ByVal pParc72 As String, ByVal pParc96 As String, ByVal pParcFinal As String, ByVal pGram As String, ByVal pMicroorganismo As String, ByVal pLiberado As Boolean) As Boolean
        Dim vConexaoLocal As String = strConexao
        Try
            Dim cDados As New clsDados
            Dim ds As DataSet = cDados.RetornarDataSet("Select idexame, datacoleta, horariocoleta From tbpedidosexames Where idpedidoexame = @id And idpedido = @pedido", New MySqlParameter("@id", pIdpedidoexame), New MySqlParameter("@pedido", pIdpedido))
            If ds.Tables(0).Rows.Count = 0 Then Return False
            Dim vLocal As DataRow = ds.Tables(0).Rows(0)
            strConexao = ConexaoBaseWeb()
            Dim vExame As New clnExamesLM
            vExame.Buscar("codsistemaorigem", vLocal("idexame").ToString, vIdempresa)
            If vExame.NumRegistros = 0 Then
                strConexao = vConexaoLocal
                If Not sincronizarExamesJalnenexMonitor(pForm, vLocal("idexame")) Then Return False
                strConexao = ConexaoBaseWeb()
                vExame.Buscar("codsistemaorigem", vLocal("idexame").ToString, vIdempresa)
                If vExame.NumRegistros = 0 Then Return False
            End If
            Dim vStatus As New clnStatusLM
            vStatus.Buscar("descricao", If(pLiberado, "LIBERADO", "PARCIAL"), vIdempresa)

            Dim vProtExame As New clnProtocoloexamesLM
            vProtExame.Buscar2("idprotocolo", pProtocolo, vExame.idexame.ToString, vIdempresa)
            vProtExame.idprotocolo = pProtocolo
            vProtExame.idexame = vExame.idexame
            vProtExame.idempresa = vIdempresa
            If vStatus.NumRegistros > 0 Then vProtExame.idstatus = vStatus.idstatus
            If Not IsDBNull(vLocal("datacoleta")) Then vProtExame.datacoleta = CDate(vLocal("datacoleta"))
            vProtExame.horariocoleta = vLocal("horariocoleta").ToString
            If pParc24 <> "" Then vProtExame.parc24 = pParc24
            If pParc48 <> "" Then vProtExame.parc48 = pParc48
            If pParc72 <> "" Then vProtExame.parc72 = pParc72
            If pParc96 <> "" Then vProtExame.parc96 = pParc96
            If pParcFinal <> "" Then vProtExame.parcfinal = pParcFinal
            If pGram <> "" Then vProtExame.gram = pGram
            If pMicroorganismo <> "" Then vProtExame.microorganismo = pMicroorganismo
            If vProtExame.NumRegistros = 0 Then
                vProtExame.Gravar()
            Else
                vProtExame.Editar()
            End If
            Return True
        Catch ex As Exception
            If pMostrarErro Then MsgBox("Erro enviando resultados ao Jalnenex Monitor: " & ex.Message, MsgBoxStyle.Exclamation, pForm.Text)
            Return False
        Finally
            strConexao = vConexaoLocal
        End Try
    End Function

    ''' <summary>Limpa os campos do contêiner e dos que ele contém: caixas de texto e máscara, combos, caixas de marcar e os rótulos de dados (lbl*).</summary>
    Public Sub LimparForm(ByVal pContainer As Control)
        For Each vControle As Control In pContainer.Controls
            If TypeOf vControle Is TextBoxBase Then
                vControle.Text = ""
            ElseIf TypeOf vControle Is ComboBox Then
                CType(vControle, ComboBox).SelectedIndex = -1
                vControle.Text = ""
            ElseIf TypeOf vControle Is CheckBox Then
                CType(vControle, CheckBox).Checked = False
            ElseIf TypeOf vControle Is Label AndAlso vControle.Name.StartsWith("lbl", StringComparison.OrdinalIgnoreCase) Then
                vControle.Text = ""
            ElseIf vControle.HasChildren Then
                LimparForm(vControle)
            End If
        Next
    End Sub

    ''' <summary>Habilita ou não cada botão de comando (cmdIncluir, cmdAlterar, cmdExcluir, cmdCancelar) do contêiner.</summary>
    Private Sub EstadoBotoes(ByVal pContainer As Control, ByVal pIncluir As Boolean, ByVal pAlterar As Boolean, ByVal pExcluir As Boolean, ByVal pCancelar As Boolean)
        pContainer.Enabled = True
        Dim vNomes() As String = {"cmdIncluir", "cmdAlterar", "cmdExcluir", "cmdCancelar"}
        Dim vEstados() As Boolean = {pIncluir, pAlterar, pExcluir, pCancelar}
        For i As Integer = 0 To vNomes.Length - 1
            For Each vBotao As Control In pContainer.Controls.Find(vNomes(i), True)
                vBotao.Enabled = vEstados(i)
            Next
        Next
    End Sub

    ''' <summary>Botões no estado inicial, à espera de um código: nada a incluir, alterar, excluir ou cancelar.</summary>
    Public Sub Liberar(ByVal pContainer As Control)
        EstadoBotoes(pContainer, False, False, False, False)
    End Sub

    ''' <summary>Botões para um registro novo: incluir e cancelar.</summary>
    Public Sub ParaGravar(ByVal pContainer As Control)
        EstadoBotoes(pContainer, True, False, False, True)
    End Sub

    ''' <summary>Botões para um registro achado: alterar, excluir e cancelar.</summary>
    Public Sub ParaAlterar(ByVal pContainer As Control)
        EstadoBotoes(pContainer, False, True, True, True)
    End Sub

End Module
