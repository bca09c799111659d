''' <summary>
''' The entered birth moment in Beijing time and the birth place. It is a class with Shared members
''' rather than a Module, so that Hour(Now) and Minute(Now) elsewhere keep meaning the VB functions.
''' </summary>
Friend Class BirthData
    ''' <summary>
    ''' Gregorian date of birth: copied from the entry for a solar date, or worked out by
    ''' LunarCalendarCalculator.AdvanceLunarMonth for a lunar one.
    ''' </summary>
    Public Shared SolarYear, SolarMonth, SolarDay As Short
    ''' <summary>
    ''' Clock time of birth in Beijing time, hour 0 to 23 and minute 0 to 59.
    ''' </summary>
    Public Shared BirthHour, BirthMinute As Short
    Public Shared IsPlaceUnknown As Boolean
    ''' <summary>
    ''' Degrees east and north of the chosen province, as printed in the header.
    ''' </summary>
    Public Shared Longitude, Latitude As String

    ''' <summary>
    ''' One entry per province in frmMain's region list: name, longitude and latitude of its seat of
    ''' government (the provincial capital; the city itself for 北京, 上海, 天津, 重庆, 香港 and 澳门).
    ''' </summary>
    Private Shared ReadOnly PlaceTable() As String = {
        "北京,116.41,39.90", "上海,121.47,31.23", "天津,117.20,39.13", "重庆,106.55,29.56",
        "河北,114.51,38.04", "山西,112.55,37.87", "河南,113.63,34.75", "辽宁,123.43,41.80",
        "吉林,125.32,43.82", "黑龙江,126.53,45.80", "内蒙古,111.75,40.84", "江苏,118.80,32.06",
        "山东,117.12,36.65", "安徽,117.23,31.82", "浙江,120.16,30.27", "福建,119.30,26.08",
        "湖北,114.31,30.59", "湖南,112.94,28.23", "广东,113.26,23.13", "广西,108.37,22.82",
        "江西,115.89,28.68", "四川,104.07,30.57", "海南,110.35,20.02", "贵州,106.63,26.65",
        "云南,102.83,24.88", "西藏,91.13,29.65", "陕西,108.94,34.34", "甘肃,103.83,36.06",
        "青海,101.78,36.62", "宁夏,106.23,38.49", "新疆,87.62,43.83", "台湾,121.56,25.04",
        "香港,114.17,22.32", "澳门,113.54,22.20"}

    ''' <summary>
    ''' Turns the Beijing birth moment into true solar time in BaziChart.TrueSolarYear, TrueSolarMonth,
    ''' TrueSolarDay, TrueSolarHour and TrueSolarMinute. For 未知地 these keep
    ''' Beijing time. Otherwise the province in frmMain's ComboBox1 gives the longitude: four minutes
    ''' for every degree from the 120° east of Beijing time, plus the equation of time for the date.
    ''' The date moves with the clock, so a shift across midnight changes the day.
    ''' </summary>
    Public Shared Sub LoadPlace()
        BaziChart.TrueSolarYear = SolarYear
        BaziChart.TrueSolarMonth = SolarMonth
        BaziChart.TrueSolarDay = SolarDay
        BaziChart.TrueSolarHour = BirthHour
        BaziChart.TrueSolarMinute = BirthMinute
        If IsPlaceUnknown Then Exit Sub
        For Each place As String In PlaceTable
            Dim fields() As String = Split(place, ",")
            If fields(0) = My.Forms.frmMain.GetComboBox1().Text Then
                Longitude = fields(1)
                Latitude = fields(2)
                Dim beijingTime As New Date(SolarYear, SolarMonth, SolarDay, BirthHour, BirthMinute, 0)
                Dim angle As Double = 2 * Math.PI * (beijingTime.DayOfYear - 81) / 364
                Dim minutes As Double = (Val(fields(1)) - 120) * 4 + 9.87 * Math.Sin(2 * angle) - 7.53 * Math.Cos(angle) - 1.5 * Math.Sin(angle)
                Dim solarTime As Date = beijingTime.AddMinutes(Math.Round(minutes))
                BaziChart.TrueSolarYear = solarTime.Year
                BaziChart.TrueSolarMonth = solarTime.Month
                BaziChart.TrueSolarDay = solarTime.Day
                BaziChart.TrueSolarHour = solarTime.Hour
                BaziChart.TrueSolarMinute = solarTime.Minute
            End If
        Next
    End Sub
End Class
