Public Class MoonTests

    <Fact>
    Public Sub FullMoonDayInLondonHasItsDataAndRiseSetText()
        ' 25 January 2024 was a full moon day (17:54 UT); London, winter time.
        Dim data As Moon.MoonData = New Moon().CalcMoonData(25, 1, 2024, 0, 0, 51.5, -0.13, 0)

        Assert.InRange(data.phasePcnt, 95, 100.5)
        Assert.InRange(data.ageDays, 13.5, 15.5)
        Assert.Equal(Moon.MoonEventCalcResult.RiseAndSet, data.riseSetEvents.pMoonCalcResult)
        Assert.Matches("^Rise \d\d:\d\d, set \d\d:\d\d$", data.riseSetEvents.pMoonRiseSetMsg)
        Assert.Matches("^Rise \d+°, set \d+°$", data.riseSetEvents.pMoonRiseSetAzMsg)
    End Sub

    <Fact>
    Public Sub MoonThatDoesNotSetIsReportedWithNoneForTheSet()
        ' Far north in midwinter the full moon stays up: no rise and no set, up all day.
        Dim data As Moon.MoonData = New Moon().CalcMoonData(25, 12, 2023, 0, 0, 78.2, 15.6, 0)

        Assert.Equal(Moon.MoonEventCalcResult.UpAllDay, data.riseSetEvents.pMoonCalcResult)
        Assert.Equal("Rise none, set none", data.riseSetEvents.pMoonRiseSetMsg)
    End Sub

    <Fact>
    Public Sub NewAndFullMoonsOf2024MatchThePublishedDates()
        Dim dates(28) As Date
        Dim types(28) As Integer
        Dim total As Integer
        Call New Moon().MoonNewFullDates(2024, dates, types, total)

        Dim newMoons = Enumerable.Range(0, total).Where(Function(i) types(i) = 0).Select(Function(i) dates(i).ToString("MM-dd")).ToArray()
        Dim fullMoons = Enumerable.Range(0, total).Where(Function(i) types(i) = 1).Select(Function(i) dates(i).ToString("MM-dd")).ToArray()
        Assert.Equal({"01-11", "02-09", "03-10", "04-08", "05-08", "06-06", "07-05", "08-04", "09-03", "10-02", "11-01", "12-01", "12-30"}, newMoons)
        Assert.Equal({"01-25", "02-24", "03-25", "04-23", "05-23", "06-22", "07-21", "08-19", "09-18", "10-17", "11-15", "12-15"}, fullMoons)
    End Sub

    <Fact>
    Public Sub NewAndFullMoonDatesDoNotDependOnTheCurrentCulture()
        Dim saved = Threading.Thread.CurrentThread.CurrentCulture
        Try
            For Each name In {"de-DE", "th-TH"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
                Dim dates(28) As Date
                Dim types(28) As Integer
                Dim total As Integer
                Call New Moon().MoonNewFullDates(2024, dates, types, total)

                Assert.Equal(New Date(2024, 1, 11), dates(0))
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub PhaseIsThatOfTheGivenHour()
        ' First quarter: 16 February 2024, 15:01 UT.
        Dim data As Moon.MoonData = New Moon().CalcMoonData(16, 2, 2024, 0, 0, 51.5, -0.13, 15)

        Assert.InRange(data.phasePcnt, 48, 52)
    End Sub

    <Fact>
    Public Sub MoonInfoGivesAgeDistanceAndEclipticPlace()
        Dim age, distance, lat, lng As Double
        Call New Moon().MoonInfo(25, 1, 2024, age, distance, lat, lng)

        Assert.InRange(age, 13.5, 15.5)
        Assert.InRange(distance, 56, 65)
        Assert.InRange(lat, -5.2, 5.2)
        ' The full moon stands opposite the Sun (about 305 degrees then).
        Assert.InRange(lng, 120, 130)
    End Sub

    <Fact>
    Public Sub MoonPositionMatchesMeeusExample()
        ' Meeus, Astronomical Algorithms, example 47.a: 1992 April 12, 0h: RA 134.69, Dec +13.77.
        Dim ra, dec As Double
        Call New MoonPosition().CalcMoonRADec(New Date(1992, 4, 12), 12, 0, 0, 0, ra, dec)

        Assert.InRange(ra * 180 / Math.PI, 134.2, 135.2)
        Assert.InRange(dec * 180 / Math.PI, 13.3, 14.3)
    End Sub

End Class
