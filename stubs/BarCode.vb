' Replacement for the BarCode library's Code39: hands the code on to ZXing.Net, which draws a real
' Code 39 barcode into a Bitmap. Written from the caller in frmImpClientes (members called only).
Namespace Global.BarCode

    Public Class Code39

        Private ReadOnly codigo As String

        Public Sub New(ByVal code As String)
            codigo = code
        End Sub

        Public Function Paint() As Bitmap
            Dim escritor As New ZXing.BarcodeWriter With {
                .Format = ZXing.BarcodeFormat.CODE_39,
                .Options = New ZXing.Common.EncodingOptions With {.Width = 300, .Height = 50, .Margin = 10, .PureBarcode = True}
            }
            Return escritor.Write(codigo)
        End Function

    End Class

End Namespace
