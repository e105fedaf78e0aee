' Replacement for the RichTextBoxEx control: a RichTextBox whose FormatRange draws its text, from a
' given character on, within the margins of the page it is handed, and returns the first character
' that did not fit (drawing nothing when asked only to measure). The text is drawn in the control's
' font. Written from the caller in frmImpLaudos (members called only).
Imports System.Drawing.Printing

Namespace Global.RichTextBoxEx

    Public Class RichTextBoxEx
        Inherits RichTextBox

        Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer) As Integer
            If charFrom >= charTo Then Return charFrom
            Dim texto As String = Text.Substring(charFrom, charTo - charFrom)
            Dim area As RectangleF = e.MarginBounds
            Dim formato As New StringFormat(StringFormatFlags.LineLimit)
            Dim cabem As Integer, linhas As Integer
            e.Graphics.MeasureString(texto, Font, area.Size, formato, cabem, linhas)
            If Not measureOnly Then e.Graphics.DrawString(texto.Substring(0, cabem), Font, Brushes.Black, area, formato)
            Return charFrom + cabem
        End Function

        ' Ends a run of FormatRange calls; this replacement keeps nothing between them.
        Public Sub FormatRangeDone()
        End Sub

    End Class

End Namespace
