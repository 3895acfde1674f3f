Public Class AstronomyTests

    <Fact>
    Public Sub SiderialTimeMatchesMeeusExample()
        ' Meeus, Astronomical Algorithms, example 12.b: 1987 April 10, 19:21:00 UT, GMST 128.73787 degrees.
        Dim gmst, lmst, apparentGmst, apparentLmst As Double
        siderialtime.calcSiderialTime(New Date(1987, 4, 10), "19:21:00", -10.5, gmst, lmst, apparentGmst, apparentLmst)

        Assert.Equal(128.73787, gmst, 3)
        Assert.Equal(118.23787, lmst, 3)
        ' The nutation term moves the apparent time by well under a second of arc per second.
        Assert.InRange(apparentGmst - gmst, -0.01, 0.01)
    End Sub

    <Fact>
    Public Sub TimeWithASingleDigitHourIsAFractionOfTheDay()
        Assert.Equal(0.25, TimeToFractionOfDay("6:00"))
    End Sub

    <Fact>
    Public Sub AltAzTableShowsTheStarOnTheMeridianAtMidnight()
        ' On 2024 March 20 at 0h UT the Greenwich sidereal time is 11.863 h, so a star of that RA
        ' and Dec 0 crosses the meridian of Greenwich (51.5 N) at 38.5 degrees, due south.
        Dim table As Array = RADecToAltAz.getAltAzData(New Date(2024, 3, 20), 11.863, 0, 0, 0, 51.5, 0)

        Assert.Equal(0.0F, table.GetValue(0, 0))
        Assert.Equal(180.0, CDbl(table.GetValue(0, 1)), 0)
        Assert.Equal(38.5, CDbl(table.GetValue(0, 2)), 0)
        ' Six hours later it sets in the west.
        Assert.InRange(CDbl(table.GetValue(6, 1)), 265, 275)
        Assert.InRange(CDbl(table.GetValue(6, 2)), -2, 2)
    End Sub

End Class
