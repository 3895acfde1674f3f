Public Class CalendarTests

    <Fact>
    Public Sub DayNumberCountsFrom1900AndConvertsBack()
        Dim cal As New Calendar
        ' 2000 January 1.0 is JD 2451544.5.
        Assert.Equal(2451544.5 - 2415020, cal.JulianIAUDate(1, 1, 2000))
        ' Meeus 7.a: 1957 October 4.81 is JD 2436116.31.
        Assert.Equal(2436116.31 - 2415020, cal.JulianIAUDate(4.81, 10, 1957), 6)

        Dim y, m As Integer
        Dim d As Double
        cal.JulianToCalendarDate(2436116.31 - 2415020, y, m, d)
        Assert.Equal({1957, 10}, {y, m})
        Assert.Equal(4.81, d, 6)
    End Sub

    <Fact>
    Public Sub JulianCalendarIsUsedBeforeTheGregorianReform()
        Dim cal As New Calendar
        ' 1582 October 4 (Julian) is followed by October 15 (Gregorian).
        Assert.Equal(1.0, cal.JulianIAUDate(15, 10, 1582) - cal.JulianIAUDate(4, 10, 1582), 6)

        Dim y, m As Integer
        Dim d As Double
        cal.JulianToCalendarDate(cal.JulianIAUDate(4, 10, 1582), y, m, d)
        Assert.Equal({1582, 10}, {y, m})
        Assert.Equal(4.0, d, 6)
    End Sub

    <Fact>
    Public Sub UtToLocalWrapsIntoTheDay()
        Dim cal As New Calendar
        Assert.Equal(1.5, cal.UtToLocal(23.5, 1, 1), 9)
        Assert.Equal(19.0, cal.UtToLocal(2, -7, 0), 9)
    End Sub

End Class
