''' <summary>
''' Repeats a bill month after month: each copy gets the next instalment number and a due date one
''' month after the one before. lblIdcc holds the bill, lbltipo "P" (payable) or "R" (receivable).
''' </summary>
Public Class frmRepetirConta

    Private Sub frmRepetirConta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        Dim vConta As New clnContacorrente
        vConta.Buscar("idcc", CInt(lblIdcc.Text), lbltipo.Text)
        dtpvencimento.Value = IIf(vConta.vencimento.Year > 1, vConta.vencimento, Date.Today).AddMonths(1)
        mskquantidade.Text = "1"
    End Sub

    Private Sub cmdGerar_Click(sender As Object, e As EventArgs) Handles cmdGerar.Click
        If Val(mskquantidade.Text) < 1 Then
            MsgBox("Informe quantas vezes a conta deve ser repetida", MsgBoxStyle.Information, Me.Text)
            mskquantidade.Focus()
            Exit Sub
        End If

        Dim vConta As New clnContacorrente
        vConta.Buscar("idcc", CInt(lblIdcc.Text), lbltipo.Text)
        Try
            For i As Integer = 0 To Val(mskquantidade.Text) - 1
                vConta.clonarConta(dtpvencimento.Value.Date.AddMonths(i), vConta.parcela + 1 + i, CInt(lblIdcc.Text))
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "REPETIÇÃO DA CONTA " & lblIdcc.Text, vConta.BuscarCod, Nothing, Nothing, "tbcontacorrente", varCodUsuario)
            Next
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        MsgBox("Conta repetida " & Val(mskquantidade.Text) & " vez(es)", MsgBoxStyle.Information, Me.Text)
        Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Close()
    End Sub

End Class
