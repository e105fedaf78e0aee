' Gets the line count for one exam report by delegating to a clnExameslaudospropriedades instance,
' for use by the form.
Imports BarCode.QR
Imports MessagingToolkit.QRCode.Codec.QRCodeEncoder
Imports Npgsql

Partial Public Class frmImpLaudos
    Inherits Form

    Private Function contaLinhasExame(pidexamelaudo As Integer) As Integer
        Dim nLinhas As New clnExameslaudospropriedades
        Dim qtdLinhas As Integer = 134
        ' The result is whatever RetornaQtdLinhas returns for pidexamelaudo, passed through
        ' unchanged.
        qtdLinhas = nLinhas.RetornaQtdLinhas(pidexamelaudo)
        nLinhas = Nothing

        Return qtdLinhas

    End Function

End Class
