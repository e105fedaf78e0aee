Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Threading.Thread
Imports System.Net.Mail
Imports System.Globalization
Imports System.Security.Cryptography

Imports BarcodeLib.Barcode.QRCode
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports RichTextBoxPrintCtrl
Imports System.Deployment.Application
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports ClosedXML.Excel
Imports ClosedXML
Imports System.ServiceModel.Description
Imports System.Web.Script.Serialization
Imports Microsoft.Reporting.WinForms.ReportParameter
Imports Npgsql
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D


Partial Module modJalnenex

    ''' <summary>
    ''' Builds the printable layout of a laudo from the tbexamesapoioalvaro rows with a matching
    ''' CodigoExame, writing each property through gravaNovaPropriedadeLabApoiof. It returns True
    ''' when every row is processed and False when anything throws, because the Catch falls through
    ''' to the Function's default value.
    ''' </summary>
    Public Function CriarParametrosJalnenexAlvarof(pCodigoapoio As String, pIdexamelaudo As String, pIdexamesapoio As Integer) As Boolean
        Dim vCountReg As Integer = 0
        Dim vDatasensibilidade As String = ""
        Dim clnexameslaudos As New clnExameslaudos
        Dim pNomeExame As String = ""
        Try
            Using mycn1 As New MySqlConnection(strConexao)
                mycn1.Open()
                Dim strsql As String

                ' Comparing with '' in SQL also drops rows where NomeExame or NomeTipo is NULL.
                ' ORDER BY Linha decides the order in which properties are laid out.
                strsql = "SELECT DISTINCT * 
                             FROM tbexamesapoioalvaro 
                             WHERE CodigoExame = @CodigoExame  AND NomeExame <> ''   AND NomeTipo <> ''  
                             ORDER BY Linha"

                Using mycm As New MySqlCommand(strsql, mycn1)
                    mycm.Parameters.AddWithValue("@CodigoExame", pCodigoapoio)

                    Using mydr1 As MySqlDataReader = mycm.ExecuteReader()

                        ' vLinha is the print row and vLinhaAux the print order. Both only grow as
                        ' rows are read, so every property lands below and after the previous one.
                        Dim vLinha As Integer = 4 '3 linhas ocupadas pelo cabeçalho
                        Dim vColuna As Integer = 1
                        Dim vValorref As String
                        Dim vNumerico As Boolean = False
                        Dim vTipo As Integer = 99
                        Dim vTipodado As Integer = 0
                        Dim vTipoDescricao As String = ""
                        Dim vDecimais As Integer = 3
                        Dim vImprimir As Integer = 0
                        Dim vLogo1 As Boolean = False
                        Dim vTamanho As Decimal = 30
                        Dim vControleNome As Integer = 0
                        Dim vControle As Integer = 0
                        Dim vIdunidade As Integer = 0
                        Dim vLinhaAux As Integer = 0
                        Dim vAgrupa As Boolean = False

                        Dim vPropriedade As Integer = 0
                        Dim vPropriedade2 As Integer = 0
                        Dim vPropriedadeDecimais As Integer = 3
                        Dim vMaiorLinhaNumerico As Integer
                        Dim vMaiorLinhaNome As Integer
                        Dim vMaiorLinhaString As Integer
                        Dim vPropriedadeNome As Integer = 0
                        Dim vPropriedadeValRef As Integer = 0
                        Dim vPropriedadeValRef2 As Integer = 0
                        ' A non-numeric pIdexamelaudo throws here. The exception is caught below,
                        ' so nothing is written and the function returns False.
                        Dim vIdexamelaudo As Integer = CInt(pIdexamelaudo)
                        Dim vAuxPropriedade2 As Integer = vLinha
                        Dim vAuxColuna2 As Integer = vLinhaAux
                        Dim vAuxColuna3 As Integer = 3

                        ' Per-row settings are reset at the top of each pass. vLinha, vLinhaAux,
                        ' vAuxColuna3 and the reference-label position carry over from row to row.
                        While mydr1.Read()
                            vNumerico = False
                            vTipo = 0
                            vValorref = ""
                            vImprimir = 1
                            vDecimais = 3
                            vAgrupa = False
                            vTipodado = 1
                            vTamanho = 30
                            vColuna = 1
                            vIdunidade = 0
                            If Not IsDBNull(mydr1.Item("ValorReferencia")) Then
                                ' CR and LF are each replaced by "|", so a CRLF break becomes
                                ' "||". The reference block below counts these pipes to reserve
                                ' extra print rows.
                                vValorref = mydr1.Item("ValorReferencia").ToString.Replace(vbCr, "|").Replace(vbLf, "|")
                            End If
                            Dim vLarguraNome As Integer = 6
                            Dim vCasas As Integer = 2
                            Dim vCasas2 As Integer = 0
                            ' Runs only for the first row read. It writes the "Exame" title at row
                            ' 4 and the "Material" line below it. With vLinha 4 and a first Linha
                            ' of 10: Exame at row 4, Material at row 5, reference label fixed at
                            ' row 5 with order 12.
                            If vPropriedade2 = 0 Then
                                vLinhaAux = CInt(mydr1.Item("Linha").ToString)
                                gravaNovaPropriedadeLabApoiof(vIdexamelaudo, "Exame", 1, "Exame", vLinha, 1, TipoProprieadeLaudo.Títulos, -1, 0, 30)
                                vLinhaAux = vLinhaAux + 1
                                vLinha = vLinha + 1

                                vAuxPropriedade2 = vLinha 'valor referencia
                                vAuxColuna2 = vLinhaAux + 1
                                gravaNovaPropriedadeLabApoiof(vIdexamelaudo, "Material", 2, "Material", vLinha, 1, TipoProprieadeLaudo.Observação, -1, 0, 30)
                                vLinhaAux = vLinhaAux + 1
                                vLinha = vLinha + 1
                            End If

                            ' "A" rows become text fields with value column 2 and name width 30.
                            ' They switch to numeric (vTipodado 0) only when Decimais is present
                            ' and neither empty nor "0".
                            If mydr1.Item("NumericoAlfa").ToString = "A" Then
                                vNumerico = True
                                vTipo = TipoProprieadeLaudo.Campo
                                vTipodado = 1
                                vColuna = 2
                                vLarguraNome = 30
                                If Not IsDBNull(mydr1.Item("Decimais")) Then
                                    If (mydr1.Item("Decimais").ToString <> "" And mydr1.Item("Decimais").ToString <> "0") Then
                                        vCasas = CInt(mydr1.Item("Decimais").ToString)
                                        vTipodado = 0
                                    End If
                                End If
                                ' tamanho packs the width in the integer part and the decimal
                                ' places in the fraction. With width 30 and 2 places: length 1, so
                                ' 30 + 2/10 = 30.2.
                                vCasas2 = vCasas.ToString.Length
                                vTamanho = vLarguraNome + (vCasas / CDec(10 ^ vCasas2))
                                vLinha = vLinha + 1

                            ElseIf mydr1.Item("NumericoAlfa").ToString = "N" Then
                                vNumerico = True
                                vTipo = TipoProprieadeLaudo.Campo
                                vTipodado = 0
                                vColuna = 2
                                ' "N" rows are always numeric and keep name width 6. With Decimais
                                ' "12": length 2, so tamanho = 6 + 12/100 = 6.12. Without Decimais
                                ' the default of 2 places gives 6.2.
                                If Not IsDBNull(mydr1.Item("Decimais")) Then
                                    If mydr1.Item("Decimais").ToString <> "" Then
                                        vCasas = CInt(mydr1.Item("Decimais").ToString)
                                    End If
                                End If
                                vCasas2 = vCasas.ToString.Length
                                vTamanho = vLarguraNome + (vCasas / CDec(10 ^ vCasas2))
                                vLinha = vLinha + 1
                            End If
                            ' Names are cut to 70 characters. The label keeps 69 so that, with the
                            ' trailing colon, it also stays within 70.
                            pNomeExame = Mid(mydr1.Item("NomeExame").ToString, 1, 70)
                            Dim vNomeTipo As String = Mid(mydr1.Item("nometipo").ToString, 1, 70)
                            Dim vNomeTipoRotulo As String = primeiroMaiusculo(Mid(mydr1.Item("nometipo").ToString, 1, 69)) & ":"

                            Dim vCodigoTipo As String = mydr1.Item("nometipo").ToString

                            Dim vLinhaAux2 As Integer = vLinha + vLinhaAux

                            'se for um exame e o tipo for resultado, ele grava somente resultado
                            If pNomeExame = vNomeTipo Then
                                ' When the type name repeats the exam name, the single value is
                                ' stored under the description "Resultado".
                                ' gravaNovaPropriedadeLabApoiof then forces text results to column
                                ' 2.
                                vNomeTipo = "Resultado"
                                vNomeTipoRotulo = "Resultado:"
                            End If
                            'Verifica se é nota no rodapé grava nota
                            If vTipo = 7 Then
                                vNomeTipo = "Nota"
                                vNomeTipoRotulo = "Nota:"
                            End If
                            ' Once one type-1 row has a name over 20 characters, vAuxColuna3 stays
                            ' 4 for all later rows, because it is never reset in the loop.
                            If vTipo = 1 Then
                                If vNomeTipo.Length > 20 Then
                                    vColuna = 3
                                    vAuxColuna3 = 4
                                End If
                            End If

                            Dim clnun As New clnUnidades
                            Dim clndsun As DataSet = clnun.Pesquisar("idunidade", ">", "0", "")

                            ' Rows that are neither "A" nor "N" skip the unit lookup and keep
                            ' vIdunidade 0.
                            If vNumerico = True Then
                                If Not IsDBNull(mydr1.Item("unidade")) Then
                                    If mydr1.Item("unidade").ToString <> "" Then
                                        clnun.Buscar("sigla", mydr1.Item("unidade").ToString)

                                        ' An unknown sigla creates a new unit, with the uppercase
                                        ' sigla as its description and fracionado 1, and its id is
                                        ' read back. A known sigla reuses the existing id.
                                        If clnun.NumRegistros = 0 Then
                                            clnun.sigla = mydr1.Item("unidade").ToString
                                            clnun.descricao = mydr1.Item("unidade").ToString.ToUpper
                                            clnun.fracionado = 1
                                            clnun.Gravar()
                                            vIdunidade = clnun.BuscarCod
                                        Else
                                            vIdunidade = clnun.idunidade
                                        End If
                                    End If
                                End If
                            End If

                            ' The returned id drives the label, reference and support-parameter
                            ' records below. A return of 0 means the save failed.
                            vPropriedade = gravaNovaPropriedadeLabApoiof(vIdexamelaudo, vNomeTipo, vLinhaAux, vNomeTipoRotulo, vLinha, vColuna, vTipo, vImprimir, vIdunidade, vTamanho, vTipodado, vAuxColuna3)

                            If vAgrupa Then
                                vCodigoTipo = QuebrarTextoPorPalavras(vCodigoTipo, 130, "#")
                                clnexameslaudos.Idexamelaudo = vIdexamelaudo
                                If Not IsDBNull(clnexameslaudos.notaderodape) AndAlso Not IsNothing(clnexameslaudos.notaderodape) Then
                                    vCodigoTipo = vCodigoTipo & "#" & clnexameslaudos.notaderodape & " "
                                End If
                                clnexameslaudos.notaderodape = vCodigoTipo
                                clnexameslaudos.AtualizaNota()
                            End If

                            ' The editable label for the field uses column 1 of the same print
                            ' row. It is only written for numeric rows whose field saved with a
                            ' positive id.
                            If vNumerico = True And vPropriedade > 0 Then
                                gravaNovaPropriedadeLabApoiof(vIdexamelaudo, vNomeTipo & ":", vLinhaAux, vNomeTipo & ":", vLinha, 1, TipoProprieadeLaudo.labels_editaveis, vImprimir, 0, 30)
                                vLinhaAux = vLinhaAux + 1

                                Dim vContadorLinhas As Integer = 0
                                If Not IsDBNull(vValorref) Then
                                    ' Each pipe pushes vLinha down one more row. "A||B" has 2
                                    ' pipes, so the next field starts 2 rows further down.
                                    vContadorLinhas = vValorref.Count(Function(c) c = "|"c)
                                    ' Keyed by the property id, so a second import updates the
                                    ' existing reference record. The fixed values cover both sexes
                                    ' (2), ages 0 to 120 and values 0 to 999, and the reference
                                    ' text goes in textocomplementar.
                                    Dim cln As New clnExameslaudospropriedadesvlref
                                    cln.Buscar("idexamelaudopropriedade", vPropriedade)
                                    cln.idexamelaudopropriedade = vPropriedade
                                    cln.sexo = 2
                                    cln.idademinima = 0
                                    cln.undidademinima = 2
                                    cln.idademaxima = 120
                                    cln.undidademaxima = CStr(0)
                                    cln.valormaximo = CDec(999)
                                    cln.valorminimo = CDec(0)
                                    cln.textocomplementar = vValorref
                                    If cln.NumRegistros = 0 Then cln.Gravar() Else cln.Editar()
                                    ' The reference header always uses the position fixed on the
                                    ' first row and the same description. Later rows therefore
                                    ' update that one header property instead of adding new ones.
                                    gravaNovaPropriedadeLabApoiof(vIdexamelaudo, "Valores de Referência", vAuxColuna2, "Referências", vAuxPropriedade2, vAuxColuna3, TipoProprieadeLaudo.labels_editaveis, vImprimir, 0, 30)
                                    vLinhaAux = vLinhaAux + 1
                                    vLinha = vLinha + vContadorLinhas
                                End If
                            End If
                            ' With a support exam id, the property is linked to the row's
                            ' codigotipo. The numeric and string conversion flags are set opposite
                            ' to each other, following vTipodado.
                            If pIdexamesapoio <> 0 Then
                                Dim clnexamesapoioparam As New clnExamesapoioparam
                                clnexamesapoioparam.Buscar("idexamelaudopropriedade", vPropriedade)
                                clnexamesapoioparam.descricao = mydr1.Item("codigotipo").ToString
                                clnexamesapoioparam.idexamelaudopropriedade = vPropriedade
                                clnexamesapoioparam.idexamesapoio = pIdexamesapoio
                                clnexamesapoioparam.usarvlrrefdoapoio = False
                                clnexamesapoioparam.usarunidadeapoio = False
                                clnexamesapoioparam.converterparanumerico = (vTipodado = 0)
                                clnexamesapoioparam.converterparastring = (vTipodado <> 0)
                                If clnexamesapoioparam.NumRegistros = 0 Then
                                    clnexamesapoioparam.Gravar()
                                Else
                                    clnexamesapoioparam.idexamesapoioparam = clnexamesapoioparam.idexamesapoioparam
                                    clnexamesapoioparam.Editar()
                                End If
                            End If

                            ' Counts the rows processed. Zero means the header block still has to
                            ' be written.
                            vPropriedade2 = vPropriedade2 + 1

                        End While
                        ' "Metodologia" is written one row below the last field, and only when at
                        ' least one row was read. An empty result still returns True with nothing
                        ' written.
                        If vPropriedade2 > 0 Then
                            vLinha = vLinha + 1
                            gravaNovaPropriedadeLabApoiof(vIdexamelaudo, "Metodologia", vLinhaAux, "Metodologia", vLinha, 1, TipoProprieadeLaudo.Técnica, -1, 0, 30)
                        End If
                    End Using
                End Using
            End Using
            Return True

        Catch ex As Exception

            ' The error is shown to the user here and is not rethrown.
            MessageBox.Show("Erro ao montar o leiaute do exame: " & ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Inserts or updates one layout property, looked up by layout id and description. The same
    ''' description on the same layout always edits the existing record instead of adding another.
    ''' It returns the property id, or 0 when saving throws.
    ''' </summary>
    Public Function gravaNovaPropriedadeLabApoiof(pIdexamelaudo As Integer, pDescricao As String, Optional pOrdem As Integer = 999, Optional pRotulo As String = "", Optional pLinha As Integer = 0, Optional pColuna As Integer = 0, Optional pTipo As Integer = 99, Optional pImprimir As Integer = 0, Optional vIdunidade As Integer = 0, Optional pTamanho As Decimal = 0, Optional pTipodado As Integer = 0, Optional pColRef As Integer = 3) As Integer
        Dim vCont As Integer = 0
        Dim clnep As New clnExameslaudospropriedades

        ' Buscar2 fills NumRegistros, which decides below between Gravar and EditarReg.
        clnep.Buscar2(pIdexamelaudo, pDescricao)
        clnep.idexamelaudo = pIdexamelaudo
        ' A text "Resultado" is moved to column 2, whatever column the caller passed.
        If pTipodado = 1 And pDescricao = "Resultado" Then
            pColuna = 2
            clnep.alinhamentodado = 1
        End If

        clnep.tipo = pTipo
        clnep.tipodado = pTipodado
        clnep.tamanho = pTamanho
        clnep.ordemimpressao = pOrdem
        ' Type 7 gets a smaller font and is pushed one row below the requested line.
        If pTipo = 7 Then
            clnep.tamanhofontedescricao = 8
            pLinha = pLinha + 1
        End If
        clnep.linha = pLinha
        clnep.coluna = pColuna
        ' Only Campo properties get the reference column, editing (-1), bold data and a
        ' 12-character abbreviation. Every other type gets 0 or an empty value.
        clnep.colunavlreferencia = IIf(pTipo = TipoProprieadeLaudo.Campo, pColRef, 0)
        clnep.tamanhofonteref = 8
        clnep.imprimir = pImprimir
        clnep.editar = IIf(pTipo = TipoProprieadeLaudo.Campo, -1, 0)
        clnep.fontedadonegrito = IIf(pTipo = TipoProprieadeLaudo.Campo, 1, 0)
        ' Type 8 descriptions are printed in Verdana 10 bold.
        If pTipo = 8 Then
            clnep.fontedescricao = "Verdana"
            clnep.tamanhofontedescricao = 10
            clnep.fontedescricaonegrito = -1
        End If
        clnep.obrigatorio = 0
        clnep.usaformula = 0
        clnep.descricao = pDescricao
        clnep.rotuloedicao = pRotulo
        clnep.abrev = IIf(pTipo = TipoProprieadeLaudo.Campo, Mid(primeiroMaiusculo(pDescricao), 1, 12), "")
        clnep.idunidade = vIdunidade
        clnep.fontedescricaoitalico = 0
        clnep.fontedescricaosublinhado = 0
        clnep.alinhamentodescricao = 2
        clnep.alinhamentodado = 2
        clnep.alinhamentoref = 2
        clnep.alinhamentoformula = 2
        clnep.dadopadrao = ""
        ' Numeric Campo fields start with the default value "0". Text fields keep an empty
        ' default.
        If pTipo = TipoProprieadeLaudo.Campo Then
            clnep.mostraredicao = True
            If pTipodado = 0 Then
                clnep.dadopadrao = "0"
            End If
        End If
        Try

            ' New records take Gravar's return value as the id. Existing ones return the id loaded
            ' by Buscar2.
            If clnep.NumRegistros = 0 Then
                vCont = clnep.Gravar()
            Else
                clnep.idexamelaudopropriedade = clnep.idexamelaudopropriedade
                vCont = clnep.idexamelaudopropriedade
                clnep.EditarReg()
            End If
        Catch ex As Exception

            ' Any save failure is reported once and returns 0, which callers treat as "no
            ' property".
            MsgBox("Erro gravando propriedade " & pDescricao, MsgBoxStyle.Information, "Gravação de propriedade de exame Lab Apoio")
            Return 0
        End Try
        Return vCont
    End Function

    ''' <summary>
    ''' Returns True only when vNomeRazao exactly equals one of two fixed company names. Every other
    ''' value, including empty, returns False.
    ''' </summary>
    Public Function PossuiAcessoLaboratoriosApoio() As Boolean
        PossuiAcessoLaboratoriosApoio = False
        If vNomeRazao = "CENTRO ANALÍTICO EXEMPLO" Then
            PossuiAcessoLaboratoriosApoio = True
        End If
        If vNomeRazao = "Unidade Diagnóstica Modelo Norte" Then
            PossuiAcessoLaboratoriosApoio = True
        End If
    End Function

    ''' <summary>
    ''' Joins the date and time and requires exactly "dd/MM/yyyy HH:mm", then returns "yyyy-MM-dd
    ''' HH:mm:ss" with seconds 00. Single-digit parts, seconds in the time, Nothing input or any
    ''' other parse failure return "".
    ''' </summary>
    Public Function ConverterDataHora(pdataliberacao As String, phorarioliberacao As String) As String
        Try
            ' Monta a string com formato dd/MM/yyyy + espaço + HH:mm
            Dim dataHoraCompleta As String = pdataliberacao.Trim() & " " & phorarioliberacao.Trim()

            ' Converte para DateTime
            Dim dataHora As DateTime = DateTime.ParseExact(dataHoraCompleta, "dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)

            ' Retorna no formato yyyy-MM-dd HH:mm:ss
            Return dataHora.ToString("yyyy-MM-dd HH:mm:ss")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The result text is hashed, and the hash, id, login and release date/time are joined with "|"
    ''' and Base64-encoded into AssinaturaDigital.
    ''' </summary>
    Public Function AssinarLaudo(pidexamelaudoresultado As Integer, ploginusuario As String, pdataliberacao As String, phorarioliberacao As String, presultado As String) As AssinaturaLaudo
        Dim vHash As String = ""
        Dim vDataString = ConverterDataHora(pdataliberacao, phorarioliberacao)
        ' Precondition: date and time must parse in ConverterDataHora. Otherwise CDate receives ""
        ' and the call throws.
        Dim dataHora As DateTime = CDate(vDataString)
        vHash = GerarHash(presultado)
        ' CStr formats the date with the current culture, so the same data can produce a different
        ' AssinaturaDigital on machines with other regional settings.
        Dim assinaturaDigital As String = Convert.ToBase64String(
            System.Text.Encoding.UTF8.GetBytes(vHash & "|" & pidexamelaudoresultado.ToString & "|" & ploginusuario & "|" & CStr(dataHora)))

        Dim assinatura As New AssinaturaLaudo With {
            .NumeroControle = pidexamelaudoresultado.ToString(),
            .DataHora = dataHora,
            .UsuarioLogin = ploginusuario,
            .HashConteudo = vHash,
            .AssinaturaDigital = assinaturaDigital
        }
        Return assinatura
    End Function

    ''' <summary>
    ''' Returns the SHA-256 of the UTF-8 bytes as 64 lowercase hex characters, so equal text always
    ''' gives an equal hash. Nothing as input makes GetBytes throw.
    ''' </summary>
    Public Function GerarHash(conteudoLaudo As String) As String
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(conteudoLaudo)
        Using sha As SHA256 = SHA256.Create()
            Dim hash = sha.ComputeHash(bytes)
            Dim builder As New System.Text.StringBuilder()
            For Each b As Byte In hash
                ' "x2" writes each byte as two lowercase hex digits, keeping leading zeros (byte
                ' 10 becomes "0a").
                builder.Append(b.ToString("x2"))
            Next
            Return builder.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Shared helpers that read the local machine name and an address through System.Net.Dns.
    ''' </summary>
    Public Class ObtemIP
        Public Shared Function ObtemEnderecoIP() As String
            Dim vEnderecoIP As String = Nothing

            ' The loop overwrites vEnderecoIP on each pass, so the result is the last address
            ' returned, which may be IPv6. An empty list keeps 127.0.0.1.
            Dim vListaEnderecos As Net.IPAddress() = System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName)
            vEnderecoIP = "127.0.0.1"
            If vListaEnderecos.Length > 0 Then
                For Each vEndereco As Net.IPAddress In vListaEnderecos
                    vEnderecoIP = vEndereco.ToString
                Next
            End If
            Return vEnderecoIP
        End Function
        Public Shared Function ObtemHostName() As String
            Dim vHostName As String = ""
            vHostName = System.Net.Dns.GetHostName
            Return vHostName
        End Function
    End Class

    ''' <summary>
    ''' Sequential layout keeps the four fields in declaration order, as native interop expects.
    ''' Each is 4 bytes, since the enum is Integer-based.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure qocStructure

        Public structureSize As Integer

        Public networkFlags As networkType

        Public inSpeed As Integer

        Public outSpeed As Integer

    End Structure

    ''' <summary>
    ''' The non-zero values are distinct powers of two, so they can be combined with Or and tested
    ''' bit by bit.
    ''' </summary>
    Public Enum networkType
        No_Network = 0
        Lan_Network = 1
        Wan_Network = 2
        Aol_Network = 4
    End Enum

    ''' <summary>
    ''' Overwrites any existing file with UTF-8 XML. Errors are shown in a message box and return
    ''' False instead of propagating.
    ''' </summary>
    Public Function ExportaLeiauteParaXML(leiaute As Leiaute, caminhoArquivo As String) As Boolean
        Try
            Dim serializer As New XmlSerializer(GetType(Leiaute))
            ' Append False replaces the file contents instead of adding to them.
            Using writer As New StreamWriter(caminhoArquivo, False, Encoding.UTF8)
                serializer.Serialize(writer, leiaute)
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show("Erro ao exportar leiaute para XML: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Callers must check for Nothing, which is returned after any read or format error. This
    ''' includes a root element other than LaudoLeiaute.
    ''' </summary>
    Public Function ImportaLeiauteDoXML(caminhoArquivo As String) As Leiaute
        Try
            Dim serializer As New XmlSerializer(GetType(Leiaute))
            Using reader As New StreamReader(caminhoArquivo, Encoding.UTF8)
                Return CType(serializer.Deserialize(reader), Leiaute)
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro ao importar leiaute do XML: " & ex.Message)
            Return Nothing
        End Try
    End Function

End Module

''' <summary>
''' XmlSerializer needs a public parameterless constructor and public read/write properties. Each
''' property is written as an element of the same name under the root LaudoLeiaute.
''' </summary>
<XmlRoot("LaudoLeiaute")>
Public Class Leiaute
    Public Property Modelo As String
    Public Property Descricao As String
    Public Property TipoLeiaute As String
    Public Property NotaRodape As String
    Public Property ObservacaoColeta As String
    Public Property Agrupar As Boolean
    Public Property Ativo As Boolean
    Public Property VolumeLaboratorial As String
    Public Property Armazenamento As String
    Public Property Interferentes As String
    Public Property Metodologia As String
    Public Property Equipamento As String
    Public Property Material As String
    Public Property Vet As Boolean
    ''' <summary>
    ''' Each Propriedade in the list is serialized as a child element inside Propriedades.
    ''' </summary>
    Public Property Propriedades As List(Of Propriedade)
End Class
