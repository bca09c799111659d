Option Strict Off
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.Logging


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub PaintDashedBorder(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthButton.Click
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
        If Not BaziChart.IsBuildAborted AndAlso Not _inputError = 1 Then
            Call SaveHighlightedReport()
            BaziChart.HasChosenFavouredGods = False

            '判断是不是阴立春
            If BaziChart.CalendarTypeText = "阴" And Not BaziChart.TrueSolarHour = 23 Then
                GetComboBox6().Text = BaziChart.LunarBirthYear
                GetComboBox5().Text = BaziChart.LunarBirthMonth
                GetComboBox4().Text = BaziChart.LunarBirthDay
            End If

            If BaziChart.CalendarTypeText = "阴" And BaziChart.TrueSolarHour = 23 And BaziChart.LunarBirthDay >= 2 And BaziChart.LunarBirthDay <= 30 Then
                GetComboBox6().Text = BaziChart.LunarBirthYear
                GetComboBox5().Text = BaziChart.LunarBirthMonth
                If BaziChart.UseLateRatHour Then
                    GetComboBox4().Text = BaziChart.LunarBirthDay
                Else
                    ' With the "阴" marker, TrueSolarHour 23 and LunarBirthDay from 2 to 30, and 夜子时 off, the box
                    ' shows the previous day, so 15 becomes 14; with UseLateRatHour set it keeps LunarBirthDay.
                    GetComboBox4().Text = BaziChart.LunarBirthDay - 1
                End If
            End If


            If BaziChart.AddToClientData And CalendarOptions.IsEnabled Then
                Call BaziChart.cmdZhell()
            End If


        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the input panel into the fields the presets set, then builds the chart; BuildChart
    ''' itself reads the name, the place and the flowing year. A year outside the list or a date
    ''' or time that does not exist stops with frmPaiBazi's message and sets _inputError, so the
    ''' caller skips the report save.
    ''' </summary>
    Private Sub cmdRefreshPaibazi_Click()
        _inputError = 0
        If GetSecondRadioButton.Checked Then BaziChart.Gender2 = "男" Else BaziChart.Gender2 = "女"
        If GetThirdRadioButton.Checked Then BaziChart.CalendarTypeText = "阳" Else BaziChart.CalendarTypeText = "阴"
        If GetOptionCheckBox.Checked Then BaziChart.LeapMonthText = "是" Else BaziChart.LeapMonthText = "否"
        If Not Short.TryParse(GetComboBox6.Text, BaziChart.EnteredYear) OrElse BaziChart.EnteredYear < 1882 OrElse BaziChart.EnteredYear > 2060 Then
            MsgBox("年必须是1882至2060之间", 0, "年不对")
            _inputError = 1
            Exit Sub
        End If
        Try
            BaziChart.EnteredMonth = CShort(GetComboBox5.Text)
            BaziChart.EnteredDay = CShort(GetComboBox4.Text)
            BirthData.BirthHour = CShort(GetComboBox2.Text)
            BirthData.BirthMinute = CShort(GetComboBox3.Text)
            Dim checkDate As New DateTime(BaziChart.EnteredYear, BaziChart.EnteredMonth, 1, BirthData.BirthHour, BirthData.BirthMinute, 0)
            ' A lunar day is checked against a 31-day month, as frmPaiBazi does: a lunar 2nd month
            ' can have a 30th.
            checkDate = New DateTime(BaziChart.EnteredYear, If(BaziChart.CalendarTypeText = "阴", 1, BaziChart.EnteredMonth), BaziChart.EnteredDay)
        Catch
            MessageBox.Show("日期不对，请重新输入。")
            _inputError = 1
            Exit Sub
        End Try
        Call BuildChart()
    End Sub


End Class
