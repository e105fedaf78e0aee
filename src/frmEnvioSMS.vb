''' <summary>
''' Sends an SMS to the clients whose results were released in the period, through the SMS
''' service chosen in the parameters.
''' </summary>
Public Class frmEnvioSMS

    ''' <summary>
    ''' Service code from parameter record 1. The values 1, 2 and 3 each pick a sender.
    ''' </summary>
    Dim vmetodoenviosms As Integer
    ''' <summary>
    ''' Filled only when the method is 1. For any other method it stays "", so the check in Enviar
    ''' stops every method except 2 and 3, and also stops method 1 when its key is empty.
    ''' </summary>
    Dim pChave As String = ""

    Private Sub frmEnvioSMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        dtpdata1.Value = Date.Today
        dtpdata2.Value = Date.Today
        Dim objParam As New clnParametros
        objParam.Buscar("idparametro", 1)
        vmetodoenviosms = objParam.metodoenviosms
        If vmetodoenviosms = 1 Then pChave = objParam.chavesms1
        txtmensagem.Text = "Seus resultados de exames estao prontos. " & vNomeRazao
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim cDados As New clsDados
        ' The end date plus one day, compared with <, takes in the whole last day. For example, 01
        ' to 01 covers 01 00:00 up to just before 02 00:00. Distinct still lists a client once for
        ' each order.
        Dim ds As DataSet = cDados.RetornarDataSet(
            "select distinct p.idpedido, c.idcliente, c.nome, c.telefonecelular " &
            "from jalnenex.tbpedidosexameslaudos l " &
            "inner join jalnenex.tbpedidosexames pe on pe.idpedidoexame = l.idpedidoexame " &
            "inner join jalnenex.tbpedidos p on p.idpedido = pe.idpedido " &
            "inner join jalnenex.tbclientes c on c.idcliente = p.idcliente " &
            "where l.dataliberacao >= @data1 and l.dataliberacao < @data2 order by c.nome",
            New MySql.Data.MySqlClient.MySqlParameter("@data1", dtpdata1.Value.Date),
            New MySql.Data.MySqlClient.MySqlParameter("@data2", dtpdata2.Value.Date.AddDays(1)))
        Dgv1.Columns.Clear()
        Dim marcar As New DataGridViewCheckBoxColumn
        marcar.Name = "enviar"
        marcar.HeaderText = "Enviar"
        Dgv1.Columns.Add(marcar)
        Dgv1.DataSource = ds.Tables(0)
        For Each r As DataGridViewRow In Dgv1.Rows
            ' Rows are pre-marked only when a phone exists. A null phone gives "" and stays
            ' unmarked.
            r.Cells("enviar").Value = r.Cells("telefonecelular").Value.ToString.Trim <> ""
        Next
        lblstatus.Text = ds.Tables(0).Rows.Count & " cliente(s)"
    End Sub

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        Dgv1.EndEdit()
        If pChave = "" And Not vmetodoenviosms = 2 And Not vmetodoenviosms = 3 Then
            MsgBox("Não existe chave definida para envio de SMS. Acerte isso na tela de parâmetros conforme o serviço de SMS que você assinou!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Exit Sub
        End If
        ' The text is cut to its first 160 characters before accents are removed.
        Dim vmensagem As String = TirarAcento(Mid(txtmensagem.Text, 1, 160))
        Dim vEnviados As Integer = 0
        For Each r As DataGridViewRow In Dgv1.Rows
            If r.Cells("enviar").Value <> True Then Continue For
            ' "(11) 98765-4321" becomes "11987654321". Characters other than parentheses, hyphen
            ' and space are kept.
            Dim vtelefone As String = Replace(Replace(Replace(Replace(r.Cells("telefonecelular").Value.ToString, "(", ""), ")", ""), "-", ""), " ", "")
            If vtelefone = "" Then Continue For
            ' Each row has its own Try, so a failed send is logged and the loop goes on. vEnviados
            ' counts only the calls that returned without an exception.
            Try
                If vmetodoenviosms = 1 Then
                    enviarSMSVia_SMSbarato(vtelefone, vmensagem, pChave)
                ElseIf vmetodoenviosms = 2 Then
                    enviarSMSVia_SMSLegal(vtelefone, vmensagem)
                ElseIf vmetodoenviosms = 3 Then
                    enviarSMSVia_LocaSMS(vtelefone, vmensagem, "msg")
                End If
                vEnviados += 1
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Envio SMS - Resultados. Para: " & vtelefone, r.Cells("idcliente").Value, Nothing, Nothing, "", varCodUsuario)
            Catch ex As Exception
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Envio SMS - Erro no envio para o telefone " & vtelefone & ".", r.Cells("idcliente").Value, Nothing, Nothing, "", varCodUsuario)
            End Try
        Next
        lblstatus.Text = vEnviados & " SMS enviado(s)"
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
