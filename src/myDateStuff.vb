' Returns the ISO 8601 week number of a date.
Imports System.Globalization

Module myDateStuff
    Function GetISOWeekOfYear(dt As DateTime) As Integer
        Dim cal As Calendar = CultureInfo.InvariantCulture.Calendar
        Dim day As DayOfWeek = cal.GetDayOfWeek(dt)

        ' Shifting Monday–Wednesday to Thursday–Saturday keeps the same week but moves into the
        ' year that owns it, so a late-December Monday can return week 1.
        If day >= DayOfWeek.Monday AndAlso day <= DayOfWeek.Wednesday Then
            dt = dt.AddDays(3)
        End If

        Return cal.GetWeekOfYear(dt, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
    End Function
End Module
