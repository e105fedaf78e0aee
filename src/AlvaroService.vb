' Turns order rows from a DataSet into XML request bodies for a laboratory web service, sends them
' over HTTP, and reads the replies for criticisms and printable EPL labels. ConverterDsParaPedidos
' builds PedidoSolicitacaoLote → AmostraSolicitacao → ExameSolicitacao trees. One of the batch
' builders then serializes those trees, stamping each document with the agent, password, operator,
' version and entity code held in this instance. SendXml posts the text, and its reply goes to
' ExtrairCriticas or to the EPL extraction and printing methods. Both HTTP methods catch every
' exception and return a string instead of throwing.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text


''' <summary>
''' Holds the connection and credential settings that every XML builder and HTTP method reads, so
''' set them before generating or sending anything.
''' </summary>
Public Class AlvaroService

    Public Property IdAgente As String
    Public Property Senha As String
    Public Property CodigoEntidade As String
    ''' <summary>
    ''' Used as the default only when the constructor receives a blank or whitespace-only url.
    ''' </summary>
    Public Property UrlBase As String = "https://ws-alvaro.dasa.com.br"
    ''' <summary>
    ''' Filled from vUsuario once, in the constructor; later changes to vUsuario are not reflected
    ''' unless this property is reassigned.
    ''' </summary>
    Public Property Operador As String
    Public Property Versao As String

    ''' <summary>
    ''' The optional url replaces UrlBase only when it is not blank, so passing "" keeps the default
    ''' base.
    ''' </summary>
    Public Sub New(idAgente As String, senha As String, entidade As String, versao As String, Optional url As String = "")
        Me.IdAgente = idAgente
        Me.Senha = senha
        Me.CodigoEntidade = entidade
        Me.Operador = vUsuario
        Me.Versao = versao
        If Not String.IsNullOrWhiteSpace(url) Then Me.UrlBase = url
    End Sub

#Region "Classes de Conversão de Dados"
    ''' <summary>
    ''' One order. Its patient, doctor and date fields come from the first DataRow of the order's
    ''' group, so differing values on later rows of the same order are ignored.
    ''' </summary>
    Public Class PedidoSolicitacaoLote
        Public Property IdPedido As Integer
        Public Property PacienteCodigo As String
        Public Property PacienteNome As String
        Public Property PacienteNascimento As DateTime
        Public Property PacienteSexo As String
        Public Property CRM As String
        Public Property MedicoNome As String
        Public Property DataPedido As DateTime
        Public Property DataColeta As DateTime
        ''' <summary>
        ''' Initialized inline, so it is never Nothing and the converter can Add to it directly.
        ''' </summary>
        Public Property Amostras As New List(Of AmostraSolicitacao)
    End Class

    Public Class AmostraSolicitacao
        Public Property Material As String
        Public Property MaterialDescricao As String
        Public Property CodigoBarras As String
        Public Property Identificacao As String
        Public Property Exames As New List(Of ExameSolicitacao)
    End Class

    Public Class ExameSolicitacao
        Public Property CodigoExame As String
        Public Property IdLis As String
        Public Property Identificacao As String
        Public Property Urgente As String
        Public Property DadosAdicionais As String
        ''' <summary>
        ''' Nullable, unlike the order-level DataColeta, which falls back to today. A DBNull here
        ''' yields an empty dataColeta attribute in GerarXmlDeUmPedido.
        ''' </summary>
        Public Property DataColeta As DateTime?
    End Class
#End Region

#Region "Conversão de DataSet para Lista de Pedidos"
    ''' <summary>
    ''' Expects one row per exam in Tables(0). Example: rows (7,SANGUE,A), (7,SANGUE,B), (7,URINA,C)
    ''' and (8,SANGUE,D) give two orders. Order 7 has a SANGUE sample with exams A and B and a URINA
    ''' sample with C; order 8 has one sample with D.
    ''' </summary>
    Public Function ConverterDsParaPedidos(ds As DataSet) As List(Of PedidoSolicitacaoLote)
        Dim pedidos As New List(Of PedidoSolicitacaoLote)

        ' Verificar se o DataSet é válido
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            ' Nothing, no tables or no rows all produce an empty list rather than Nothing, so
            ' callers can iterate without a null check.
            Return pedidos
        End If

        Dim dt As DataTable = ds.Tables(0)
        Dim linhas As IEnumerable(Of DataRow) = dt.AsEnumerable()

        ' Agrupar as linhas por pedido
        Dim ultimoPedido = linhas.GroupBy(Function(r) Convert.ToInt32(r("idpedido")))

        ' GroupBy keeps groups in the order their keys first appear, so orders come out in table
        ' order. A DBNull idpedido fails in the key conversion before the IsDBNull check below is
        ' reached.
        For Each pedidoGroup As IGrouping(Of Integer, DataRow) In ultimoPedido
            ' Every group has at least one row, so First never throws here.
            Dim row As DataRow = pedidoGroup.First()


            Dim pedido As New PedidoSolicitacaoLote With {
                .IdPedido = If(IsDBNull(row("idpedido")), 0, Convert.ToInt32(row("idpedido"))),
                .PacienteCodigo = If(IsDBNull(row("PacienteCodigo")), "", Convert.ToString(row("PacienteCodigo"))),
                .PacienteNome = If(IsDBNull(row("PacienteNome")), "", Convert.ToString(row("PacienteNome"))),
                .PacienteNascimento = If(IsDBNull(row("PacienteNascimento")), DateTime.MinValue, Convert.ToDateTime(row("PacienteNascimento"))),
                .PacienteSexo = If(IsDBNull(row("PacienteSexo")), "", Convert.ToString(row("PacienteSexo"))),
                .CRM = If(IsDBNull(row("CRM")), "", Convert.ToString(row("CRM"))),
                .MedicoNome = If(IsDBNull(row("Medico")), "", Convert.ToString(row("Medico"))),
                .DataPedido = If(IsDBNull(row("DataPedido")), DateTime.Today, Convert.ToDateTime(row("DataPedido"))),
                .DataColeta = If(IsDBNull(row("DataColeta")), DateTime.Today, Convert.ToDateTime(row("DataColeta")))
            }

            ' Agrupar por Material para criar amostras
            Dim ultimoMaterial = pedidoGroup.GroupBy(Function(r) r.Field(Of String)("Material"))

            ' Field(Of String) maps DBNull to Nothing, so rows without a material form one group
            ' with a Nothing key. The Material, Descricao, CodigoBarras and Identificacao columns
            ' must be string-typed or Field throws.
            For Each materialGroup As IGrouping(Of String, DataRow) In ultimoMaterial
                Dim amostraRow As DataRow = materialGroup.First()


                ' The sample attributes come from the group's first row only; every row in the
                ' group still contributes an exam below.
                Dim amostra As New AmostraSolicitacao With {
                    .Material = amostraRow.Field(Of String)("Material"),
                    .MaterialDescricao = amostraRow.Field(Of String)("Descricao"),
                    .CodigoBarras = amostraRow.Field(Of String)("CodigoBarras"),
                    .Identificacao = amostraRow.Field(Of String)("Identificacao")
                }
                ' Adicionar exames para o grupo de materiais
                For Each exameRow As DataRow In materialGroup
                    ' Defaults for DBNull are "0" for IdLis and "false" for Urgente, so later
                    ' serialization never sees Nothing in those two fields.
                    Dim solicitacao As New ExameSolicitacao With {
                        .CodigoExame = If(IsDBNull(exameRow("CodigoExame")), "", Convert.ToString(exameRow("CodigoExame"))),
                        .IdLis = If(IsDBNull(exameRow("IdLis")), "0", Convert.ToString(exameRow("IdLis")).ToString()),
                        .DadosAdicionais = If(IsDBNull(exameRow("DadosAdicionais")), "", Convert.ToString(exameRow("DadosAdicionais")).ToString()),
                        .Urgente = If(IsDBNull(exameRow("Urgente")), "false", Convert.ToString(exameRow("Urgente")).ToString()),
                        .Identificacao = If(IsDBNull(exameRow("identificacao")), "", Convert.ToString(exameRow("identificacao"))),
                        .DataColeta = If(Not IsDBNull(exameRow("DataColeta")), CType(Convert.ToDateTime(exameRow("DataColeta")), DateTime?), CType(Nothing, DateTime?))
                    }
                    amostra.Exames.Add(solicitacao)

                Next
                ' Adicionar a amostra à lista de amostras do pedido
                pedido.Amostras.Add(amostra)
            Next
            ' Adicionar o pedido à lista de pedidos
            pedidos.Add(pedido)

        Next
        Return pedidos
    End Function
#End Region

#Region "Testes de Conexão"
    ''' <summary>
    ''' Appends "/teste" to the base with exactly one slash. Returns the response body on success,
    ''' or an &lt;erro&gt; document built by GerarXmlErro on any failure.
    ''' </summary>
    Public Function TestarWebService() As String
        Dim url As String = UrlBase.TrimEnd("/"c) & "/teste"

        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing

        Try
            request = DirectCast(WebRequest.Create(url), HttpWebRequest)
            request.Method = "GET"
            ' Ten seconds, in milliseconds, which is shorter than the sixty seconds used by
            ' SendXml.
            request.Timeout = 10000
            request.ContentType = "text/plain"

            response = DirectCast(request.GetResponse(), HttpWebResponse)

            Using responseStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(responseStream, Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using

        Catch ex As WebException
            ' An HTTP error status still carries a response, so the server's own error text is
            ' read and wrapped as the detalhes of the <erro> document.
            If ex.Response IsNot Nothing Then
                Using errorStream As Stream = ex.Response.GetResponseStream()
                    Using reader As New StreamReader(errorStream, Encoding.UTF8)
                        Dim erroMsg As String = reader.ReadToEnd()
                        Return GerarXmlErro("Falha retornada pelo servidor.", erroMsg)
                    End Using
                End Using
            End If
            ' No response at all, for example on a DNS failure or a timeout, so the full exception
            ' text becomes the details.
            Return GerarXmlErro("Falha ao conectar ao servidor.", ex.ToString())

        Catch ex As Exception
            Return GerarXmlErro("Erro inesperado.", ex.ToString())
        End Try

    End Function
#End Region

#Region "Solicitação | ES"
    ''' <summary>
    ''' Produces only a &lt;solicitacao&gt; fragment with no declaration or root, indented to sit
    ''' inside &lt;entidade&gt;. Unlike GerarXmlSolicitacoesLote, it writes no codigolis,
    ''' codigoBarras, urgente or dadosadicionais attributes.
    ''' </summary>
    Public Function GerarXmlDeUmPedido(p As PedidoSolicitacaoLote) As String
        Dim xml As New StringBuilder()

        xml.AppendLine("    <solicitacao codigopaciente='" & XmlEscape(p.PacienteCodigo) & "' crm='" & XmlEscape(p.CRM) & "' data='" & p.DataPedido.ToString("yyyy-MM-dd") & "'>")

        For Each am As AmostraSolicitacao In p.Amostras
            xml.Append("      <amostra material='" & XmlEscape(am.Material) & "'")

            ' The descricao attribute is left out entirely when blank, instead of being written as
            ' empty.
            If Not String.IsNullOrWhiteSpace(am.MaterialDescricao) Then
                xml.Append(" descricao='" & XmlEscape(am.MaterialDescricao) & "'")
            End If

            xml.AppendLine(">")

            For Each e As ExameSolicitacao In am.Exames
                ' A missing exam collection date becomes dataColeta='' rather than omitting the
                ' attribute.
                xml.AppendLine("        <exame codigo='" & XmlEscape(e.CodigoExame) & "' idlis='" & XmlEscape(e.IdLis) & "' identificacao='" & XmlEscape(e.Identificacao) & "' dataColeta='" & If(e.DataColeta.HasValue, e.DataColeta.Value.ToString("yyyy-MM-dd"), "") & "' />")
            Next

            xml.AppendLine("      </amostra>")
        Next

        xml.AppendLine("    </solicitacao>")
        Return xml.ToString()
    End Function
    ' # obsoleto
    Public Function GerarXmlSolicitacao(p As PedidoSolicitacaoLote) As String
        ' Kept as a pass-through, so callers get output identical to GerarXmlDeUmPedido.
        Return GerarXmlDeUmPedido(p)
    End Function

    ' modelo 1
    Public Function GerarXmlSolicitacoesLote(pedidos As List(Of PedidoSolicitacaoLote)) As String


        ' Builds a full document with an XML declaration. Patients, then doctors, then orders must
        ' appear in that order inside <entidade>.
        Dim xml As New StringBuilder()
        ' Local time with milliseconds and offset, e.g. 2024-05-01T14:03:09.120-03:00. The T is
        ' copied through literally by the formatter.
        Dim agora As String = Now.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz")

        xml.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        ' The password travels inside the XML body as an attribute, and lis is always JALNENEX.
        xml.AppendLine("<solicitacoes datahora='" & agora & "' idagente='" & XmlEscape(IdAgente) & String.Format("' lis='JALNENEX' operador='{0}' senha='{1}' ", XmlEscape(Operador), XmlEscape(Senha)) & $" versao='{XmlEscape(Versao)}'>")
        xml.AppendLine("  <entidade codigo='" & XmlEscape(CodigoEntidade) & "'>")

        ' Bloco de pacientes
        xml.AppendLine("    <pacientes>")
        For Each p As PedidoSolicitacaoLote In pedidos
            ' One paciente and one medico are written per order with no de-duplication, so two
            ' orders for the same patient produce two identical paciente elements. nomeSocial
            ' repeats the name.
            xml.AppendLine("      <paciente codigolis=""" & XmlEscape(p.PacienteCodigo) & """ datanasc=""" & p.PacienteNascimento.ToString("yyyy-MM-dd-03:00") &
                       """ nome=""" & XmlEscape(p.PacienteNome) & """ nomeSocial=""" & XmlEscape(p.PacienteNome) & """ sexo=""" & XmlEscape(p.PacienteSexo) & """ />")
        Next
        xml.AppendLine("    </pacientes>")

        ' Bloco de médicos
        xml.AppendLine("    <medicos>")
        For Each p As PedidoSolicitacaoLote In pedidos
            xml.AppendLine("      <medico crm=""" & XmlEscape(p.CRM) & """ nome=""" & XmlEscape(p.MedicoNome) & """ />")
        Next
        xml.AppendLine("    </medicos>")

        ' Bloco de solicitações
        For Each p As PedidoSolicitacaoLote In pedidos
            ' IdPedido is an Integer, so it is concatenated without escaping. The data and
            ' dataColeta formats differ: one has a fixed suffix, the other the machine's real
            ' offset.
            xml.AppendLine("    <solicitacao codigolis=""" & p.IdPedido & """ codigopaciente=""" & XmlEscape(p.PacienteCodigo) &
                       """ crm=""" & XmlEscape(p.CRM) & """ data=""" & p.DataPedido.ToString("yyyy-MM-dd-02:00") &
                       """ dataColeta=""" & p.DataColeta.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz") &
                       """ postoDeColeta=""GERAL"">")

            For Each a As AmostraSolicitacao In p.Amostras
                xml.AppendLine("      <amostra descricao=""" & XmlEscape(a.MaterialDescricao) &
                           """ material=""" & XmlEscape(a.Material) &
                           """ codigoBarras=""" & XmlEscape(a.CodigoBarras) &
                           """ identificacao=""" & XmlEscape(a.Identificacao) & """>")


                For Each e As ExameSolicitacao In a.Exames
                    ' Urgente holds the text from the row, e.g. "True" from a boolean column,
                    ' which is lowercased to "true". The converter's default "false" passes
                    ' through unchanged.
                    xml.AppendLine("        <exame codigo=""" & XmlEscape(e.CodigoExame) &
                               """ dadosadicionais=""" & XmlEscape(e.DadosAdicionais) &
                               """ idlis=""" & XmlEscape(e.IdLis) &
                               """ urgente=""" & XmlEscape(e.Urgente.ToString().ToLower()) & """ />")

                Next
                xml.AppendLine("      </amostra>")
            Next

            xml.AppendLine("    </solicitacao>")
        Next

        xml.AppendLine("  </entidade>")
        xml.AppendLine("</solicitacoes>")

        Return xml.ToString()
    End Function

    ' Função auxiliar para escapar caracteres especiais no XML
    Private Function XmlEscape(value As String) As String
        ' Null and empty both become "", which SecurityElement.Escape would not guarantee for
        ' Nothing.
        If String.IsNullOrEmpty(value) Then
            Return ""
        End If
        ' Escapes &, <, >, " and ', so the result is valid inside both the single-quoted and
        ' double-quoted attributes used here.
        Return SecurityElement.Escape(value)
    End Function

    ' modelo 2
    Public Function GerarXmlSolicitacoesLote2(pedidos As List(Of PedidoSolicitacaoLote)) As String
        ' Same header as modelo 1 but without the XML declaration. Patients use single quotes and
        ' a plain date. Orders are delegated to GerarXmlDeUmPedido, so they lack the extra
        ' attributes modelo 1 writes.
        Dim dt As String = Now.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz")
        Dim xml As New StringBuilder()

        xml.AppendLine("<solicitacoes datahora='" & dt & "' idagente='" & XmlEscape(IdAgente) & String.Format("' lis='JALNENEX' operador='{0}' senha='{1}' ", XmlEscape(Operador), XmlEscape(Senha)) & $" versao='{XmlEscape(Versao)}'>")
        xml.AppendLine("  <entidade codigo='" & XmlEscape(CodigoEntidade) & "'>")

        xml.AppendLine("    <pacientes>")
        For Each p As PedidoSolicitacaoLote In pedidos

            xml.AppendLine("      <paciente codigolis='" & XmlEscape(p.PacienteCodigo) & "' datanasc='" & p.PacienteNascimento.ToString("yyyy-MM-dd") &
                           "' nome='" & XmlEscape(p.PacienteNome) & "' sexo='" & XmlEscape(p.PacienteSexo) & "' />")
        Next

        xml.AppendLine("    </pacientes>")

        xml.AppendLine("    <medicos>")
        For Each p As PedidoSolicitacaoLote In pedidos

            xml.AppendLine("      <medico crm='" & XmlEscape(p.CRM) & "' nome='" & XmlEscape(p.MedicoNome) & "' />")
        Next

        xml.AppendLine("    </medicos>")

        For Each p As PedidoSolicitacaoLote In pedidos
            ' The fragment already ends with a newline, so AppendLine leaves a blank line between
            ' orders.
            xml.AppendLine(GerarXmlDeUmPedido(p))
        Next


        xml.AppendLine("  </entidade>")
        xml.AppendLine("</solicitacoes>")

        Return xml.ToString()
    End Function
    ' # obsoleto
    Public Function GerarXmlLoteSolicitacoes(pedidos As List(Of PedidoSolicitacaoLote)) As String
        ' Delegates to modelo 1, not modelo 2, so output includes the XML declaration and the
        ' double-quoted attributes.
        Return GerarXmlSolicitacoesLote(pedidos)
    End Function


#End Region

#Region "Envios de Dados | EO | EP"
    ''' <summary>
    ''' Returns the response body, the server's raw error body, or a local &lt;erro&gt; document. A
    ''' caller can tell only the last case apart by its root element.
    ''' </summary>
    Public Function SendXml(path As String, method As String, xml As String) As String


        Dim url As String = Me.UrlBase.TrimEnd("/"c)
        ' Trimming both sides joins with a single slash: a base ending in "/" plus path "/envio"
        ' gives base + "/envio". A blank path posts to the base itself.
        If Not String.IsNullOrWhiteSpace(path) Then url &= "/" & path.TrimStart("/"c)

        Dim request As HttpWebRequest = Nothing
        Dim requestStream As Stream = Nothing

        Try
            ' Configurar requisição HTTP
            request = DirectCast(WebRequest.Create(url), HttpWebRequest)
            ' The body is always written, so the method must be one that allows a body. With GET,
            ' GetRequestStream throws, and the generic catch returns an <erro> document.
            request.Method = method
            request.ContentType = "application/xml"
            request.Timeout = 60000

            ' Converter XML para bytes
            Dim postData As Byte() = Encoding.UTF8.GetBytes(xml)
            ' The byte count of the UTF-8 encoding, not the string length, so accented characters
            ' that take two bytes are counted correctly.
            request.ContentLength = postData.Length

            ' Escrever dados na requisição
            requestStream = request.GetRequestStream()
            requestStream.Write(postData, 0, postData.Length)
            requestStream.Flush()
            requestStream.Close()
            ' Cleared after closing so the Finally block does not close it a second time. It stays
            ' set only if writing failed midway.
            requestStream = Nothing


            ' Enviar requisição e obter resposta
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

            ' Ler resposta
            Using responseStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(responseStream, Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using

        Catch ex As WebException
            ' Tratar erro web (geralmente erro HTTP ou de conexão)
            If ex.Response IsNot Nothing Then
                ' An HTTP error status lands here with the server's body available.
                Try
                    Dim errorResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                    Using errorStream As Stream = errorResponse.GetResponseStream()
                        Using reader As New StreamReader(errorStream, Encoding.UTF8)
                            Dim errorText As String = reader.ReadToEnd()
                            ' Returned unwrapped, unlike TestarWebService, which wraps the same
                            ' text in <erro>.
                            Return errorText
                        End Using
                    End Using
                Catch
                    Return GerarXmlErro("Erro ao ler resposta de erro do servidor.", ex.ToString())
                End Try
            Else
                ' No response, as on a timeout or connection failure, so the exception text is
                ' wrapped.
                Return GerarXmlErro("Falha ao conectar ao servidor.", ex.ToString())
            End If

        Catch ex As Exception
            Return GerarXmlErro("Erro inesperado.", ex.ToString())

        Finally
            ' Closes the request stream only when an exception interrupted the write. Errors on
            ' close are swallowed so they cannot replace the value already being returned.
            If requestStream IsNot Nothing Then
                Try : requestStream.Close() : Catch : End Try
            End If
        End Try

    End Function

    ''' <summary>
    ''' Builds the &lt;erro&gt; shape that ExtrairCriticas also searches for, so local failures show
    ''' up there as criticisms.
    ''' </summary>
    Private Function GerarXmlErro(mensagem As String, detalhes As String) As String
        Dim xml As New StringBuilder()
        xml.AppendLine("<erro>")
        xml.AppendLine("  <mensagem>" & SecurityElement.Escape(mensagem) & "</mensagem>")
        xml.AppendLine("  <detalhes>" & SecurityElement.Escape(detalhes) & "</detalhes>")
        xml.AppendLine("</erro>")
        Return xml.ToString()
    End Function

#End Region

#Region "Impressão automática de etiquetas (EPL) com LINQ"

    ''' <summary>
    ''' Extrai todo o conteúdo EPL das tags &lt;etiqueta&gt; no XML retornado pelo Dasa.
    ''' </summary>
    Public Function ExtrairEplDoRetorno(xmlRetorno As String) As List(Of String)
        ' Returns an empty list, never Nothing, for blank input, unparsable text or a reply
        ' without labels.
        Dim listaEpl As New List(Of String)

        If String.IsNullOrWhiteSpace(xmlRetorno) Then
            Return listaEpl
        End If

        ' Tenta carregar como XDocument
        Dim doc As XDocument = Nothing
        Try
            ' Any parse failure is treated as "no labels" rather than reported.
            doc = XDocument.Parse(xmlRetorno)
        Catch
            ' Se der erro, retorna lista vazia
            Return listaEpl
        End Try

        ' Procura todos os elementos <etiqueta> em qualquer nível
        For Each el As XElement In doc.Descendants("etiqueta")
            ' Value concatenates all text beneath the element, including CDATA. The name lookup
            ' has no namespace, so elements under a default namespace are not matched.
            Dim epl As String = el.Value
            If Not String.IsNullOrWhiteSpace(epl) Then
                listaEpl.Add(epl.Trim())
            End If
        Next

        Return listaEpl
    End Function


    ''' <summary>
    ''' Envia etiquetas EPL para a impressora padrão ou a especificada.
    ''' </summary>
    Public Sub ImprimirEtiquetasAutomatico(xmlRetorno As String, nomeImpressora As String)

        ' Each label is sent as its own call, in document order, and nothing is sent when
        ' extraction finds none.
        Dim eplList = ExtrairEplDoRetorno(xmlRetorno)


        ' The printer name is passed as given, with no default-printer lookup as in ImprimirEPL.
        ' CRLF is appended to every label regardless of its ending.
        For Each epl As String In eplList
            ' Adiciona CRLF por segurança, se o conteúdo não tiver
            RawPrinterHelper.SendStringToPrinter(nomeImpressora, epl & ControlChars.CrLf)
        Next

    End Sub

    ''' <summary>
    ''' Envia conteúdo EPL para a impressora padrão do Windows (ou outra).
    ''' </summary>
    Public Sub ImprimirEPL(epl As String, Optional nomeImpressora As String = "")
        If String.IsNullOrWhiteSpace(epl) Then Exit Sub

        ' Se não informou impressora, usa a padrão
        If nomeImpressora = "" Then
            ' In VB, Nothing = "" is True, so a Nothing name also resolves to the default printer
            ' from PrinterSettings.
            nomeImpressora = New System.Drawing.Printing.PrinterSettings().PrinterName
        End If

        RawPrinterHelper.SendStringToPrinter(nomeImpressora, epl)
    End Sub

    ''' <summary>
    ''' Extrai as críticas de uma resposta XML de planejamento/envio de solicitações.
    ''' Retorna uma coleção com todas as críticas encontradas.
    ''' </summary>
    Public Function ExtrairCriticas(xml As String) As List(Of String)
        ' Always returns at least one entry for non-blank input: either the matched messages or
        ' the whole trimmed text.
        Dim criticas As New List(Of String)
        If String.IsNullOrWhiteSpace(xml) Then Return criticas
        Dim doc As XDocument = Nothing
        Dim parseOk As Boolean = True
        Try
            doc = XDocument.Parse(xml)
        Catch
            parseOk = False
        End Try
        If Not parseOk Then
            ' Não é XML, retorna o próprio retorno como "critica" única
            criticas.Add(xml.Trim())
            Return criticas
        Else
            ' Procura por tags comuns de erro/critica
            For Each el As XElement In doc.Descendants("critica")
                Dim msg As String = el.Value.Trim()
                If msg <> "" Then
                    criticas.Add(msg)
                End If
            Next
            ' Also matches the <erro> root from GerarXmlErro. Its Value joins the mensagem and
            ' detalhes text, keeping the whitespace between them.
            For Each el As XElement In doc.Descendants("erro")
                Dim msg As String = el.Value.Trim()
                If msg <> "" Then
                    criticas.Add(msg)
                End If
            Next
            ' Se não achou nada, retorna o XML inteiro como crítica
            If criticas.Count = 0 Then criticas.Add(xml.Trim())
            ' When no tagged messages are found, including a successful reply, the whole trimmed
            ' XML is returned as the single entry.
            Return criticas
        End If
    End Function

#End Region

End Class
