' Stand-in for the third-party RTBPrintCtrl control (a RichTextBox that can print), which no
' package registry serves. It holds only the member the program adds to RichTextBox: Print lays the
' text from charFrom to charTo out on the page inside the margins and returns the first character
' that did not fit, so the caller can print the rest on the next page. SelectionFont of an empty box
' gives the box's font, as the Windows control does (Mono's gives Nothing). Text keeps each line
' break as one LF, as the Windows control does (Mono's keeps CRLF as two characters), so positions
' found in Text are SelectionStart positions and no selection starts or ends inside a line break.
' Setting Text first empties the selection, as the Windows control leaves none: Mono's repaints the
' emptied box with the old selection still marked, which fails while the box has the focus.
Imports System.Drawing.Printing

Namespace Global.RTBPrintCtrl.RTBPrintCtrl
    Public Class RTBPrintCtrl
        Inherits RichTextBox

        Public Shadows Property SelectionFont As Font
            Get
                If TextLength = 0 Then Return Font
                Return MyBase.SelectionFont
            End Get
            Set(value As Font)
                MyBase.SelectionFont = value
            End Set
        End Property

        Public Function Print(charFrom As Integer, charTo As Integer, e As PrintPageEventArgs) As Integer
            If charFrom >= charTo Then Return charTo
            Dim fitted, lines As Integer
            Dim rest As String = Me.Text.Substring(charFrom, charTo - charFrom)
            Dim area As New SizeF(e.MarginBounds.Width, e.MarginBounds.Height)
            Using layout As New StringFormat(StringFormatFlags.LineLimit)
                e.Graphics.MeasureString(rest, Me.Font, area, layout, fitted, lines)
                If fitted = 0 Then fitted = 1
                e.Graphics.DrawString(rest.Substring(0, fitted), Me.Font, Brushes.Black, e.MarginBounds, layout)
            End Using
            Return charFrom + fitted
        End Function

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                [Select](0, 0)
                MyBase.Text = Replace(value, vbCrLf, vbLf)
            End Set
        End Property
    End Class
End Namespace
