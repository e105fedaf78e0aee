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

    ''' <summary>Usuário e senha gravados em parâmetros para o serviço de SMS pIndice (1 SMSBarato, 2 SMSLegal, 3 LocaSMS).</summary>
    Private Sub UsuarioSenhaSMS(ByVal pIndice As Integer, ByRef pUsuario As String, ByRef pSenha As String)
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        Select Case pIndice
            Case 1
                pUsuario = p.usuariosms1 : pSenha = UnEncryptStr(p.senhausuariosms1, "CAT")
            Case 2
                pUsuario = p.usuariosms2 : pSenha = UnEncryptStr(p.senhausuariosms2, "CAT")
            Case Else
                pUsuario = p.usuariosms3 : pSenha = UnEncryptStr(p.senhausuariosms3, "CAT")
        End Select
        If pUsuario Is Nothing Then pUsuario = ""
        If pSenha Is Nothing Then pSenha = ""
    End Sub

    ''' <summary>GET no serviço de SMS; devolve o corpo da resposta.</summary>
    Private Function RequisicaoSMS(ByVal pUrl As String, ByVal pParametros As Specialized.NameValueCollection) As String
        Using vCliente As New Net.WebClient
            vCliente.Encoding = System.Text.Encoding.UTF8
            vCliente.QueryString = pParametros
            Return vCliente.DownloadString(pUrl).Trim
        End Using
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo SMSBarato com a chave pChave; devolve a resposta (ex.: "ERRO1-3" sem saldo).</summary>
    Public Function enviarSMSVia_SMSbarato(ByVal pTelefone As String, ByVal pMensagem As String, ByVal pChave As String) As String
        Return RequisicaoSMS("https://sistema81.smsbarato.com/send", New Specialized.NameValueCollection From {{"chave", pChave}, {"dest", SoDigitos(pTelefone)}, {"text", pMensagem}})
    End Function

    ''' <summary>Saldo de mensagens do SMSBarato na chave pChave; vazio quando o serviço não responde.</summary>
    Public Function consultarSaldoSMSVia_SMSbarato(ByVal pChave As String) As String
        Try
            Return RequisicaoSMS("https://sistema81.smsbarato.com/saldo", New Specialized.NameValueCollection From {{"chave", pChave}})
        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do SMSBarato!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do SMSBarato")
            Return ""
        End Try
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo SMSLegal com o usuário e a senha de parâmetros; devolve a resposta.</summary>
    Public Function enviarSMSVia_SMSLegal(ByVal pTelefone As String, ByVal pMensagem As String) As String
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(2, vUsuario, vSenha)
        Using vCliente As New Net.WebClient
            Dim vResposta As Byte() = vCliente.UploadValues("http://smsmarketing.smslegal.com.br/index.php?app=webservices&ta=pv", New Specialized.NameValueCollection From {{"u", vUsuario}, {"p", vSenha}, {"msg", pMensagem}, {"to", SoDigitos(pTelefone)}})
            Return System.Text.Encoding.UTF8.GetString(vResposta).Trim
        End Using
    End Function

    ''' <summary>Pedido ao LocaSMS (ação pAcao) com o usuário e a senha de parâmetros; a resposta é um locasms.</summary>
    Private Function RequisicaoLocaSMS(ByVal pAcao As String, ByVal pParametros As Specialized.NameValueCollection) As locasms
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(3, vUsuario, vSenha)
        pParametros.Add("action", pAcao)
        pParametros.Add("lgn", vUsuario)
        pParametros.Add("pwd", vSenha)
        Dim vJson As String = RequisicaoSMS("http://app.locasms.com.br/painel/api.ashx", pParametros)
        Return New Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of locasms)(vJson)
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo LocaSMS; devolve o campo pRetorno da resposta ("msg": "SUCESSO" quando enviou; "data"; "status").</summary>
    Public Function enviarSMSVia_LocaSMS(ByVal pTelefone As String, ByVal pMensagem As String, ByVal pRetorno As String) As String
        Dim vResposta As locasms = RequisicaoLocaSMS("sendsms", New Specialized.NameValueCollection From {{"msg", pMensagem}, {"numbers", SoDigitos(pTelefone)}})
        Select Case pRetorno.ToLower
            Case "data"
                Return vResposta.data
            Case "status"
                Return vResposta.status.ToString
            Case Else
                Return vResposta.msg
        End Select
    End Function

    ''' <summary>Saldo de mensagens do LocaSMS; vazio quando o serviço não responde.</summary>
    Public Function consultarSaldoSMSVia_LocaSMS() As String
        Try
            Return RequisicaoLocaSMS("getbalance", New Specialized.NameValueCollection).data
        Catch ex As Exception
            MsgBox("Erro ao conectar ao webservice do LocaSMS!" & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Acesso ao webservice do LocaSMS")
            Return ""
        End Try
    End Function

End Module
