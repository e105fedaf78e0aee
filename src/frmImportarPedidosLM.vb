''' <summary>
''' Lists pending web orders grouped by institution in a grid, and imports the ones the user ticks.
''' On load and after each import, atualizaDados points the shared strConexao at a web database
''' built from the global server settings and queries orders there. It then switches back to the
''' local connection to match each institution name against the local register. btnOk calls
''' buscarPedidosLM for each ticked row and reloads the grid, and atualizaDados restores the saved
''' connection before every early exit and in its error handler.
''' </summary>
Public Class frmImportarPedidosLM
    Private Sub frmImportarPedidosLM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        atualizaDados()
    End Sub
    Private Sub atualizaDados()
        Cursor = Cursors.WaitCursor
        dgv1.Rows.Clear()
        ' When no company id is set yet, it is read from parameter record 1, so the web queries
        ' below are filtered by company.
        If vIdempresa = 0 Then
            Dim c As New clnParametros
            c.Buscar("idparametro", 1)
            vIdempresa = c.idempresa
            c = Nothing
        End If
        ' Keep the local connection so it can be restored before the local lookups and on every
        ' exit.
        Dim strConexaoOld As String = strConexao
        Dim strConexaoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb
        Try
            Dim ds As New DataSet

            Dim d As New clnPedidoswebLM
            strConexao = strConexaoWeb
            ' Returns any order with id above 0 for this company; the row count only decides
            ' whether the web side has ever received orders.
            ds = d.PesquisarLinhas("idpedidoweb", ">", "0", 1, vIdempresa)
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Como ainda não existem pedidos cadastrados, o sistema irá atualizar as tabelas de exames e materiais na internet" & vbCr & "Clique Ok para continuar...", 64, "Atualização de dados na internet")
                ' Push the exam and material tables to the web side, then restore the local
                ' connection and stop.
                sincronizarExamesJalnenexMonitor(Me, 0)
                strConexao = strConexaoOld
                Cursor = Cursors.Default
                MsgBox("Solicite que a instituição/Hospital faça seus pedidos pelo Jalnenex Monitor. Botão: Pedidos", 64, "Importação de pedidos do Jalnenex Monitor")
                Exit Sub
            Else
                ' Summary rows for orders still marked 'Aguardando', one per institution, with its
                ' exam count in qtdexames.
                ds = d.PesquisarResumo("pw.idpedidosistemaorigem", "=", "'Aguardando'", vIdempresa)
                Dim dtatual As Date = Date.Today
                If ds.Tables(0).Rows.Count = 0 Then
                    strConexao = strConexaoOld
                    Cursor = Cursors.Default
                    MsgBox("Não existem pedidos para importar!", 48, "Importação de pedidos do Jalnenex Monitor")
                    Exit Sub
                Else
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        ' Institution lookups go to the local database; the web rows are already
                        ' held in ds.
                        strConexao = strConexaoOld
                        Dim inst As New clnInstituicoes
                        Dim liberar As Integer = 0
                        Dim editar As Integer = 0
                        Dim deletar As Integer = 0
                        inst.Buscar("razaosocial", ds.Tables(0).Rows(i)("nomeinstituicao"))
                        ' Exactly one local match adds an unticked row. Zero or several matches
                        ' show a message and end the loop, so later institutions are not listed:
                        ' with three institutions where the second is missing, only the first
                        ' appears.
                        If inst.NumRegistros = 1 Then
                            Dim lg As Boolean = False
                            Dim inst2 As String = ds.Tables(0).Rows(i)("nomeinstituicao")
                            Dim q As Integer = 0
                            ' A null exam count is shown as 0.
                            If Not IsDBNull(ds.Tables(0).Rows(i)("qtdexames")) Then q = ds.Tables(0).Rows(i)("qtdexames")
                            dgv1.Rows.Add(
                            lg,
                            inst2,
                            q
                            )
                        ElseIf inst.NumRegistros = 0 Then
                            Dim msg As String = ds.Tables(0).Rows(i)("nomeinstituicao") & ": Não existe no cadastro de instituições." & vbCr & "Faça o cadastro da instituição, cadastre um usuário para ela. Esse usuário é quem deve solicitar os exames pela internet."
                            MsgBox(msg, 48, Text)
                            Exit For
                        Else
                            Dim msg As String = ds.Tables(0).Rows(i)("nomeinstituicao") & ": Está duplicado!" & vbCr & "Deixe apenas uma instituição válida cadastrada. Cadastre um usuário para ela. Esse usuário é quem deve solicitar os exames pela internet."
                            MsgBox(msg, 48, Text)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Restore the local connection before reporting the error.
            strConexao = strConexaoOld
            Cursor = Cursors.Default
            MsgBox("Ocorreu um erro durante a tentativa de leitura dos dados: " & vbCr & ex.Message, 16, Text)
            Exit Sub
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' 36 shows Yes/No buttons with a question icon.
        If MsgBox("Confirma a importação? ", 36, Text) = vbYes Then
            ' Each ticked row imports that institution's orders by its name. Afterwards the grid
            ' is reloaded from the web side.
            For i As Integer = 0 To dgv1.RowCount - 1
                If dgv1.Rows(i).Cells("selecionar").Value = True Then
                    buscarPedidosLM(Me, dgv1.Rows(i).Cells("instituicao").Value)
                End If
            Next
            atualizaDados()
        End If
    End Sub
End Class
