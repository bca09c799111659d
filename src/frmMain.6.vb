Option Strict Off
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.Logging


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub PaintDashedBorder(ByVal sender As Object, ByVal e As System.EventArgs)
        BaziChart.IsPrinting = False
        Me.Cursor = Cursors.WaitCursor

        '绘制边框
        Dim ch As Graphics = GetFourthButton().CreateGraphics()
        Dim ExamplePen As New Pen(Color.Firebrick, 2)
        ExamplePen.DashStyle = Drawing2D.DashStyle.DashDot
        Dim rect As Rectangle
        rect = GetFourthButton().ClientRectangle
        ' Shrinking by 2 on each side keeps the 2-pixel pen inside the client area.
        rect.Inflate(-2, -2)
        ch.DrawRectangle(ExamplePen, rect)
        ' Graphics and Pen hold GDI handles, so both are released here.
        ch.Dispose()
        ExamplePen.Dispose()

        _isActive = False
        Call cmdRefreshPaibazi_Click()
        ' When this is skipped, the combo boxes keep their values.
        If Not BaziChart.UseAltRule126 AndAlso Not _configShort0 = 1 Then
            Call SaveHighlightedReport()
            BaziChart.ShowLunarDate = False

            '判断是不是阴立春
            If BaziChart.TopPaddingText = "阴" And Not BaziChart.DayStemIndex = 23 Then
                GetComboBox6().Text = BaziChart.BaseYear2
                GetComboBox5().Text = BaziChart.BaseMonth
                GetComboBox4().Text = BaziChart.BaseDay
            End If

            If BaziChart.TopPaddingText = "阴" And BaziChart.DayStemIndex = 23 And BaziChart.BaseDay >= 2 And BaziChart.BaseDay <= 30 Then
                GetComboBox6().Text = BaziChart.BaseYear2
                GetComboBox5().Text = BaziChart.BaseMonth
                If BaziChart.IsLeapMonth Then
                    GetComboBox4().Text = BaziChart.BaseDay
                Else
                    ' With the "阴" marker, DayStemIndex 23 and BaseDay from 2 to 30, a non-leap
                    ' month shows the previous day, so 15 becomes 14; leap months keep BaseDay.
                    GetComboBox4().Text = BaziChart.BaseDay - 1
                End If
            End If


            If BaziChart.UseAltRule109 And CalendarOptions.IsEnabled Then
                Call BaziChart.cmdZhell()
            End If


        End If
        Me.Cursor = Cursors.Default
    End Sub


End Class
