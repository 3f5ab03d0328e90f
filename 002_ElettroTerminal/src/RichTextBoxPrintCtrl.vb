Imports System.Drawing.Printing

''' <summary>
''' The log control: a RichTextBox that can print its own text, page by page.
''' </summary>
Public Class RichTextBoxPrintCtrl
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom up to charTo inside the page's margins, and returns the index
    ''' of the first character that did not fit.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim fitted, lines As Integer
        Dim format As New StringFormat(StringFormatFlags.LineLimit)
        Dim page As String = Text.Substring(charFrom, charTo - charFrom)

        e.Graphics.MeasureString(page, Font, e.MarginBounds.Size, format, fitted, lines)
        Using brush As New SolidBrush(ForeColor)
            e.Graphics.DrawString(page.Substring(0, fitted), Font, brush, e.MarginBounds, format)
        End Using
        Return charFrom + fitted
    End Function
End Class
