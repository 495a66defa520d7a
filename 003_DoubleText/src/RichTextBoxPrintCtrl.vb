Namespace ExtendedRichTextBox

    ''' <summary>
    ''' A RichTextBox that prints a range of its text onto a page. Mono has no EM_FORMATRANGE, so
    ''' the text is measured and drawn with the page's Graphics in the control's font.
    ''' </summary>
    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox

        ''' <summary>
        ''' Draws the whole lines of charFrom..charTo that fit within the margins and returns the
        ''' index of the first character not drawn.
        ''' </summary>
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
            Dim lsText As String = Me.Text.Substring(charFrom, charTo - charFrom)
            Dim loFormat As New StringFormat(StringFormatFlags.LineLimit)
            Dim liChars As Integer
            Dim liLines As Integer

            e.Graphics.MeasureString(lsText, Me.Font, e.MarginBounds.Size, loFormat, liChars, liLines)
            e.Graphics.DrawString(lsText.Substring(0, liChars), Me.Font, Brushes.Black, e.MarginBounds, loFormat)
            Return charFrom + liChars
        End Function

    End Class

End Namespace
