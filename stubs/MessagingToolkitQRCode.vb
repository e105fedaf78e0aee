' Replacement for MessagingToolkit.QRCode.Codec.QRCodeEncoder: hands the text on to the QRCoder
' package and returns the QR code as a Bitmap (4 pixels a module, error correction M).
' Written from the caller in frmImpClientes (members called only).
Imports QRCoder

Namespace Global.MessagingToolkit.QRCode.Codec

    Public Class QRCodeEncoder

        Public Function Encode(ByVal content As String) As Bitmap
            Using gerador As New QRCodeGenerator, dados As QRCodeData = gerador.CreateQrCode(content, QRCodeGenerator.ECCLevel.M)
                Using codigo As New QRCoder.QRCode(dados)
                    Return codigo.GetGraphic(4)
                End Using
            End Using
        End Function

    End Class

End Namespace
