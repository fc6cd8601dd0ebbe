' Stands in for RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl (a RichTextBox that prints itself page by page); written here from the callers in src.
Imports System.Drawing.Printing

Namespace Global.RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl

    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox

        ''' <summary>
        ''' Draws the text from charFrom up to charTo inside e.MarginBounds, paragraph by paragraph,
        ''' each in the font of its first character, and returns the index of the first character
        ''' that did not fit on the page (charTo when all of it was printed).
        ''' </summary>
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            ' Mono draws a printer's text in points whatever the page unit: points scaled to hundredths of an inch.
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.PageUnit = GraphicsUnit.Point
            g.ScaleTransform(0.72F, 0.72F)
            Dim txt As String = Text
            If charTo > txt.Length Then charTo = txt.Length
            Dim selStart As Integer = SelectionStart, selLength As Integer = SelectionLength
            Dim fmt As New StringFormat(StringFormat.GenericDefault)
            fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.LineLimit
            Dim y As Single = area.Top
            Dim pos As Integer = charFrom
            Using brush As New SolidBrush(ForeColor)
                While pos < charTo
                    Dim lineEnd As Integer = txt.IndexOf(ControlChars.Lf, pos)
                    If lineEnd < 0 Or lineEnd > charTo Then lineEnd = charTo
                    Dim para As String = txt.Substring(pos, lineEnd - pos).TrimEnd(ControlChars.Cr)
                    [Select](pos, 1)
                    Dim f As Font = If(SelectionFont, Font)
                    Dim room As New SizeF(area.Width, area.Bottom - y)
                    If para.Length = 0 Then
                        Dim h As Single = f.GetHeight(g)
                        If y + h > area.Bottom And y > area.Top Then Exit While
                        y += h
                    Else
                        Dim fitted, lines As Integer
                        Dim used As SizeF = g.MeasureString(para, f, room, fmt, fitted, lines)
                        If fitted = 0 Then
                            If y > area.Top Then Exit While
                            fitted = para.Length
                        End If
                        g.DrawString(para.Substring(0, fitted), f, brush, New RectangleF(area.Left, y, area.Width, area.Bottom - y), fmt)
                        y += used.Height
                        If fitted < para.Length Then
                            pos += fitted
                            Exit While
                        End If
                    End If
                    pos = Math.Min(lineEnd + 1, charTo)
                End While
            End Using
            [Select](selStart, selLength)
            g.Restore(state)
            Return pos
        End Function
    End Class

End Namespace
