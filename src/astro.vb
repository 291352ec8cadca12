''' <summary>
''' Calendar dates as Julian days.
''' </summary>
Module astro
    ''' <summary>
    ''' The Julian day of a Gregorian date and time, so that the difference of two calls is the
    ''' number of days between them.
    ''' </summary>
    Public Function cal_to_jd(day As Integer, month As Integer, year As Integer, hour As Integer, minute As Integer, second As Integer, millisecond As Integer) As Double
        If month <= 2 Then
            year -= 1
            month += 12
        End If
        Dim a As Integer = year \ 100
        Dim b As Integer = 2 - a + a \ 4
        Return Math.Floor(365.25 * (year + 4716)) + Math.Floor(30.6001 * (month + 1)) + day + b - 1524.5 +
            (hour + (minute + (second + millisecond / 1000.0) / 60.0) / 60.0) / 24.0
    End Function
End Module
