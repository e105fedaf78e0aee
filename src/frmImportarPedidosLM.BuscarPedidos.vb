Partial Public Class frmImportarPedidosLM

    ''' <summary>
    ''' Importa para o laboratório os pedidos do Jalnenex Monitor que aguardam importação da instituição
    ''' pInstituicao: paciente e requisitante são localizados (ou incluídos) no cadastro do laboratório, o
    ''' pedido e seus exames são gravados e o pedido web recebe o número do pedido do laboratório.
    ''' </summary>
    Private Sub buscarPedidosLM(pForm As Form, pInstituicao As String)
        ' strConexao is switched back and forth below: the web connection before each
        ' clnPedidoswebLM or clnPedidoswebexamesLM call, and the saved laboratory connection
        ' before each local class. The Finally restores the saved value on every way out.
        Dim strConexaoOld As String = strConexao
        ' The web connection string is assembled from the global web server settings. It is only
        ' assigned to strConexao; nothing is opened here.
        Dim strConexaoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb
        pForm.Cursor = Cursors.WaitCursor
        Try
            strConexao = strConexaoOld
            Dim inst As New clnInstituicoes
            ' The institution must match exactly one laboratory record by razaosocial. With zero
            ' or several matches the import ends silently, and the Finally still restores
            ' connection and cursor.
            inst.Buscar("razaosocial", pInstituicao)
            If inst.NumRegistros <> 1 Then Exit Sub

            strConexao = strConexaoWeb
            Dim d As New clnPedidoswebLM
            ' The institution name is escaped with EscapaTextoSQL and quoted before it becomes a
            ' filter value in the web search.
            Dim ds As DataSet = d.Pesquisar("i.razaosocial", "=", "'" & EscapaTextoSQL(pInstituicao) & "'", vIdempresa)

            ' Each web order is handled in full (patient, requisitante, order, exams, web update)
            ' before the next. An exception stops the loop, but orders finished earlier stay
            ' saved.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Dim r As DataRow = ds.Tables(0).Rows(i)

                strConexao = strConexaoWeb
                Dim pwe As New clnPedidoswebexamesLM
                ' CInt then ToString sends the web order id as plain integer text.
                Dim dex As DataSet = pwe.Pesquisar("pwe.idpedidoweb", "=", CInt(r("idpedidoweb")).ToString)

                strConexao = strConexaoOld
                Dim cli As New clnClientes
                ' A missing birth date becomes today. That same date is used for the patient
                ' search and, if none is found, for the new patient record.
                Dim vNascimento As Date = Date.Today
                If Not IsDBNull(r("datanascimento")) Then vNascimento = r("datanascimento")
                ' The patient is matched by name plus birth date in yyyy-MM-dd form, so the same
                ' name with another birth date counts as a different patient.
                cli.BuscarNome(r("nomecliente").ToString, "datanascimento", vNascimento.ToString("yyyy-MM-dd"))
                If cli.NumRegistros = 0 Then
                    cli.nome = r("nomecliente").ToString
                    cli.datanascimento = vNascimento
                    If Not IsDBNull(r("cpf")) Then cli.cpf = r("cpf")
                    If Not IsDBNull(r("rg")) Then cli.rg = r("rg")
                    If Not IsDBNull(r("sexo")) Then cli.sexo = r("sexo")
                    If Not IsDBNull(r("email")) Then cli.email = r("email")
                    If Not IsDBNull(r("nomeresponsavel")) Then cli.nomeresponsavel = r("nomeresponsavel")
                    cli.datacadastro = Date.Today
                    cli.idconvenio = vidconveniopadrao
                    cli.Gravar()
                    ' The new patient's id is read back with BuscarCod so the order below can
                    ' point to it.
                    cli.idcliente = cli.BuscarCod
                End If

                Dim req As New clnRequisitantes
                ' The requisitante is optional: with no name on the web order, req is left as
                ' created and its idrequisitante goes to the order unchanged.
                If Not IsDBNull(r("nomerequisitante")) Then
                    ' The requisitante is matched by name and council number; with no match it is
                    ' saved and its id read back.
                    req.BuscarNone(r("nomerequisitante").ToString, "numeronoconselho", r("numeronoconselho").ToString)
                    If req.NumRegistros = 0 Then
                        req.nome = r("nomerequisitante").ToString
                        req.numeronoconselho = r("numeronoconselho").ToString
                        If Not IsDBNull(r("ufconselhodeclasse")) Then req.ufconselhodeclasse = r("ufconselhodeclasse")
                        If Not IsDBNull(r("emailrequisitante")) Then req.email = r("emailrequisitante")
                        req.Gravar()
                        req.idrequisitante = req.BuscarCod
                    End If
                End If

                Dim ped As New clnPedidos
                With ped
                    .idcliente = cli.idcliente
                    .idrequisitante = req.idrequisitante
                    .idinstituicao = inst.idinstituicao
                    .idconvenio = vidconveniopadrao
                    .idpostodecoleta = vidpostocoletapadrao
                    .idusuario = varCodUsuario
                    .data = Date.Today
                    ' Time is taken in 24-hour form, for example "14:05".
                    .horario = Now.ToString("HH:mm")
                    ' qtdexames counts every exam row returned for the web order, before any exam
                    ' is skipped below for lack of a layout.
                    .qtdexames = dex.Tables(0).Rows.Count
                    If Not IsDBNull(r("tipoatendimento")) Then .tipoatendimento = r("tipoatendimento")
                    If Not IsDBNull(r("nivelprioridade")) Then .nivelprioridade = r("nivelprioridade")
                    If Not IsDBNull(r("indicacaoclinica")) Then .indicacaoclinica = r("indicacaoclinica")
                    If Not IsDBNull(r("observacoes")) Then .observacoes = r("observacoes")
                    If Not IsDBNull(r("pacienteinternado")) Then .pacienteinternado = r("pacienteinternado")
                    If Not IsDBNull(r("numeroquarto")) Then .numeroquarto = r("numeroquarto")
                    If Not IsDBNull(r("localizacaopaciente")) Then .localizacaopaciente = r("localizacaopaciente")
                    If Not IsDBNull(r("protocolo")) Then .protocolo = r("protocolo")
                    If Not IsDBNull(r("idadestr")) Then .idadestr = r("idadestr")
                    ' IsDate rather than IsDBNull, so any value that does not read as a date is
                    ' also left out.
                    If IsDate(r("previstaentrega")) Then .previstaentrega = r("previstaentrega")
                    If Not IsDBNull(r("horarioentrega")) Then .horarioentrega = r("horarioentrega")
                    If Not IsDBNull(r("cid10")) Then .cid10 = r("cid10")
                    If IsDate(r("dum")) Then .dum = r("dum")
                    .Gravar()
                End With
                ' The laboratory order id is read back after Gravar. It links each exam below and
                ' is later sent back to the web order.
                Dim vIdPedido As Integer = ped.BuscarCod

                For k As Integer = 0 To dex.Tables(0).Rows.Count - 1
                    Dim x As DataRow = dex.Tables(0).Rows(k)
                    Dim pex As New clnPedidosexames
                    pex.idpedido = vIdPedido
                    ' O exame do pedido é o do Monitor; o do laboratório é o código de origem dele.
                    pex.idexame = x("codsistemaorigemexame")
                    pex.idmaterial = x("idmaterial")
                    pex.idpostodecoleta = vidpostocoletapadrao
                    ' A collection date is set only when the web value reads as a date. An
                    ' unreadable delivery date falls back to today.
                    If IsDate(x("datacoleta")) Then pex.datacoleta = x("datacoleta")
                    If Not IsDBNull(x("horariocoleta")) Then pex.horariocoleta = x("horariocoleta")
                    If Not IsDBNull(x("areacoleta")) Then pex.areacoleta = x("areacoleta")
                    If Not IsDBNull(x("materialpendente")) Then pex.materialpendente = x("materialpendente")
                    If IsDate(x("dataprevistaentreda")) Then pex.dataprevistaentreda = x("dataprevistaentreda") Else pex.dataprevistaentreda = Date.Today

                    Dim el As New clnExameslaudos
                    ' A layout is looked up by origin exam code and material. Without one the user
                    ' sees a message and only that exam is skipped; the order and the web update
                    ' still go ahead.
                    el.PesquisaLeiautesDisponiveis(x("codsistemaorigemexame"), x("idmaterial").ToString)
                    If el.NumRegistros = 0 Then
                        MsgBox("Não existem leiautes ativos disponíveis para o exame " & x("nomeexame").ToString & " com o material " & x("nomematerial").ToString, MsgBoxStyle.Critical, pForm.Text)
                        Continue For
                    End If
                    ' The exam is saved only once a layout exists. Its new id, read back with
                    ' BuscarCod, links it to that layout in tbpedidosexameslaudos.
                    pex.Gravar()
                    Dim pel As New clnPedidosexameslaudos
                    pel.Idexamelaudo = el.Idexamelaudo
                    pel.idpedidoexame = pex.BuscarCod
                    pel.GravarBasico()
                Next

                ' A fresh clnPedidoswebLM on the web connection records the delivery data, receipt
                ' date and the laboratory order number, stored as text, on the web order.
                strConexao = strConexaoWeb
                d = New clnPedidoswebLM
                d.idpedidoweb = r("idpedidoweb")
                If IsDate(r("previstaentrega")) Then d.previstaentrega = r("previstaentrega")
                If Not IsDBNull(r("horarioentrega")) Then d.horarioentrega = r("horarioentrega")
                d.idpedidosistemaorigem = vIdPedido.ToString
                d.datarecebimentoped = Date.Today
                d.atualizarDadosPedido()
            Next
        Catch ex As Exception
            ' Style 16 is MsgBoxStyle.Critical.
            MsgBox("Ocorreu um erro na importação dos pedidos de " & pInstituicao & vbCr & ex.Message, 16, pForm.Text)
        Finally
            strConexao = strConexaoOld
            pForm.Cursor = Cursors.Default
        End Try
    End Sub

End Class
