' Replacement for the RichTextBoxPrintCtrl control: a RichTextBox whose Print draws its text, from a
' given character on, on the page it is handed (below a given height, within the page's margins),
' and returns the first character that did not fit. The text is drawn in the control's font.
' Written from the callers in frmImpLaudos and frmLiberacao (members called only).
Imports System.Drawing.Printing

Namespace Global.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl

    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox

        Public Overloads Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs, ByVal posY As Integer) As Integer
            Dim area As New RectangleF(e.MarginBounds.Left, posY, e.MarginBounds.Width, e.MarginBounds.Bottom - posY)
            If charFrom >= charTo OrElse area.Height <= 0 Then Return charFrom
            Dim texto As String = Text.Substring(charFrom, charTo - charFrom)
            Dim formato As New StringFormat(StringFormatFlags.LineLimit)
            Dim cabem As Integer, linhas As Integer
            e.Graphics.MeasureString(texto, Font, area.Size, formato, cabem, linhas)
            e.Graphics.DrawString(texto.Substring(0, cabem), Font, Brushes.Black, area, formato)
            Return charFrom + cabem
        End Function

    End Class

End Namespace
