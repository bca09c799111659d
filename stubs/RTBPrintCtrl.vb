' Stand-in for the third-party RTBPrintCtrl control (a RichTextBox that can print), which no
' package registry serves. Print, the member the program adds to RichTextBox, lays the
' text from charFrom to charTo out on the page inside the margins and returns the first character
' that did not fit, so the caller can print the rest on the next page. The other members make Mono's
' RichTextBox do what the Windows control does. SelectionFont of an empty box gives the box's font
' (Mono's gives Nothing). SelectedRtf, SaveFile, Copy and Cut keep the characters past ASCII that
' Mono's own lose. Text keeps each line break as one LF (Mono's keeps CRLF as two characters), so
' positions found in Text are SelectionStart positions and no selection starts or ends inside a line
' break. Setting Text first empties the selection, as the Windows control leaves none: Mono's repaints
' the emptied box with the old selection still marked, which fails while the box has the focus.
' SelectionLength empties the selection before it sets the length. Mono's SelectionStart keeps the
' last length, and its SelectionLength then empties the selection instead of ending it when the new
' end is on the line where the selection already ends and at the start's column: a span from a
' line's start to the start of a later line, as long as the span before it. SelectionColor or
' SelectionFont then colours nothing and throws in Document.AlignCaret.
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

        ' Mono writes a character past ASCII into RTF as \' and its code in hex (王 as \'738B), which
        ' no reader takes back, with the backslash doubled in a stretch that also holds \, { or }.
        ' Each such \' stands for the next character past ASCII of the text, whose code tells how
        ' many hex digits follow; it becomes \uN? (N the signed UTF-16 code), as the Windows control
        ' writes it.
        Private Shared Function MendRtf(rtf As String, text As String) As String
            Dim wide As New Queue(Of Char)(text.Where(Function(c) AscW(c) > 127))
            Return System.Text.RegularExpressions.Regex.Replace(rtf, "\\\\(?!')|\\\\?'[0-9A-F]{2,4}",
                Function(m)
                    ' A \\ or a \' typed as text stays as Mono wrote it.
                    If wide.Count = 0 OrElse Not m.Value.Contains("'" & Hex(AscW(wide.Peek()))) Then Return m.Value
                    Dim code As Integer = AscW(wide.Dequeue())
                    Return "\u" & ((code Xor &H8000) - &H8000) & "?" & m.Value.Substring(m.Value.IndexOf("'") + 1 + Hex(code).Length)
                End Function)
        End Function

        Public Overrides Property SelectionLength As Integer
            Get
                Return MyBase.SelectionLength
            End Get
            Set(value As Integer)
                MyBase.SelectionLength = 0
                MyBase.SelectionLength = value
            End Set
        End Property

        Public Shadows ReadOnly Property SelectedRtf As String
            Get
                Return MendRtf(MyBase.SelectedRtf, SelectedText)
            End Get
        End Property

        ' Mono's plain-text SaveFile writes ASCII and throws on Chinese; plain text here is UTF-8,
        ' which LoadFile reads back (the Windows control writes the system code page).
        Public Shadows Sub SaveFile(path As String, fileType As RichTextBoxStreamType)
            IO.File.WriteAllText(path, If(fileType = RichTextBoxStreamType.RichText, MendRtf(Rtf, Text), Text))
        End Sub

        ' Mono's Copy and Cut put its own RTF on the clipboard, which Paste then reads.
        Public Shadows Sub Copy()
            Dim data As New DataObject(DataFormats.Rtf, SelectedRtf)
            data.SetData(DataFormats.UnicodeText, SelectedText)
            Clipboard.SetDataObject(data)
        End Sub

        Public Shadows Sub Cut()
            Copy()
            SelectedText = ""
        End Sub

        ' Mono's own Ctrl+C, Ctrl+Insert, Ctrl+X and Shift+Delete would call its Copy and Cut.
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Control Or Keys.C, Keys.Control Or Keys.Insert : Copy()
                Case Keys.Control Or Keys.X, Keys.Shift Or Keys.Delete : Cut()
                Case Else : Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
            Return True
        End Function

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
