' Part of the main form: it declares several of its controls, opens links clicked in PrintControl
' in an outside browser, and restores the window's position and size from the current user's
' registry. The link handler shows a wait cursor and quotes the link text. It then tries each
' browser executable in turn, moving to the next only when Process.Start throws, and keeps the
' started process in BrowserProcess.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents _settingsLabel3 As System.Windows.Forms.Label
    Public WithEvents _actionButton0 As System.Windows.Forms.Button
    Public WithEvents _actionTextBox As System.Windows.Forms.TextBox
    Public WithEvents _actionButton1 As System.Windows.Forms.Button
    Public WithEvents _actionLabel As System.Windows.Forms.Label
    Public WithEvents _actionButton2 As System.Windows.Forms.Button
    Friend WithEvents _optionRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioPanel As System.Windows.Forms.Panel
    Friend WithEvents _radioOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents _menuItem298 As System.Windows.Forms.ToolStripMenuItem

    Private Sub OpenLinkInBrowser(sender As Object, e As LinkClickedEventArgs) Handles PrintControl.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        ' The link goes as one quoted argument: a quote in it becomes %22 and trailing backslashes
        ' are doubled, so no text in the link can close the quotes early and add a switch.
        Dim linkArg As String = e.LinkText.Replace("""", "%22")
        ' Example: for C:\x\ the trim removes one backslash, so one more is added, giving "C:\x\\"
        ' in quotes.
        linkArg = """" & linkArg & New String("\"c, linkArg.Length - linkArg.TrimEnd("\"c).Length) & """"
        Try
            ' If all four starts fail, the last error is swallowed and BrowserProcess keeps its
            ' earlier value.
            Me.BrowserProcess = Process.Start("iexplore.exe", linkArg)
        Catch
            Try
                Me.BrowserProcess = Process.Start("360SE.exe", linkArg)
            Catch
                Try
                    Me.BrowserProcess = Process.Start("QQBrowser.exe", linkArg)
                Catch
                    Try
                        Me.BrowserProcess = Process.Start("chrome.exe", linkArg)
                    Catch
                    End Try
                End Try
            End Try
        End Try
        ' Every Start failure is caught, so the cursor is reset whether or not a browser opened.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LoadWindowBounds()
        Dim key As String = "HKEY_CURRENT_USER\Software\renvario .net\CalveDor221"
        ' Each value is read once to test for absence and again to convert it with CInt. A missing
        ' value takes a fixed default: 40 for Left and Top.
        If My.Computer.Registry.GetValue(key, "MainLeft", Nothing) Is Nothing Then
            Me.Left = 40
        Else
            Me.Left = CInt(My.Computer.Registry.GetValue(key, "MainLeft", Nothing))
        End If
        If My.Computer.Registry.GetValue(key, "MainTop", Nothing) Is Nothing Then
            Me.Top = 40
        Else
            Me.Top = CInt(My.Computer.Registry.GetValue(key, "MainTop", Nothing))
        End If
        If My.Computer.Registry.GetValue(key, "MainWidth", Nothing) Is Nothing Then
            ' &H3E8 is 1000 pixels wide and &H2D0 is 720 high.
            Me.Width = &H3E8
        Else
            Me.Width = CInt(My.Computer.Registry.GetValue(key, "MainWidth", Nothing))
        End If
        If My.Computer.Registry.GetValue(key, "MainHeight", Nothing) Is Nothing Then
            Me.Height = &H2D0
        Else
            Me.Height = CInt(My.Computer.Registry.GetValue(key, "MainHeight", Nothing))
        End If
    End Sub

End Class
