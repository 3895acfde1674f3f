''' <summary>
''' Example: Program yyyy-MM-dd latitude longitude tzHours spectralType magnitude sizeArcmin
''' (latitude north and longitude east positive), for instance 2024-01-25 51.5 -0.13 0 K5 9.5 10
''' </summary>
Module Program

    Sub Main(args As String())
        Dim day As Date = Date.ParseExact(args(0), "yyyy-MM-dd", CultureInfo.InvariantCulture)
        Dim lat As Double = Double.Parse(args(1), CultureInfo.InvariantCulture)
        Dim lng As Double = Double.Parse(args(2), CultureInfo.InvariantCulture)
        Dim tz As Integer = Integer.Parse(args(3), CultureInfo.InvariantCulture)
        Dim moon As New Moon

        Dim data = moon.CalcMoonData(day.Day, day.Month, day.Year, tz, 0, lat, lng, 0)
        Console.WriteLine("Moon: phase {0:0.0}%, age {1:0.0} days, {2}; {3} (result {4})", data.phasePcnt, data.ageDays,
                          data.riseSetEvents.pMoonRiseSetMsg, data.riseSetEvents.pMoonRiseSetAzMsg, data.riseSetEvents.pMoonCalcResult)

        Dim age, distance, eclipLat, eclipLong As Double
        moon.MoonInfo(day.Day, day.Month, day.Year, age, distance, eclipLat, eclipLong)
        Console.WriteLine("Moon: distance {0:0.0} Earth radii, ecliptic longitude {1:0.0}, latitude {2:0.0}", distance, eclipLong, eclipLat)

        Dim ra, dec As Double
        Call New MoonPosition().CalcMoonRADec(day, CShort(day.Day), 0, 0, lat, ra, dec)
        Console.WriteLine("Moon at 0h UT: RA {0:0.000} h, Dec {1:0.00} deg", ra * 12 / Math.PI, dec * 180 / Math.PI)

        Dim dates(28) As Date
        Dim types(28) As Integer
        Dim total As Integer
        moon.MoonNewFullDates(day.Year, dates, types, total)
        For i = 0 To total - 1
            Console.WriteLine("{0} {1:yyyy-MM-dd}", If(types(i) = 0, "New moon ", "Full moon"), dates(i))
        Next

        ChartObjectsDataSets.LoadSpectralColours()
        Console.WriteLine("Spectral type {0}: {1}", args(4), ChartObjectsDataSets.GetSpectralColour(args(4)))

        Dim mag As Single = Single.Parse(args(5), CultureInfo.InvariantCulture)
        Dim size As Single = Single.Parse(args(6), CultureInfo.InvariantCulture)
        Dim ngc As New NGC2021
        Console.WriteLine("NGC filter (brighter than 12, larger than 5 arcmin): {0}",
                          ngc.ChkNGC2021Filter(mag, size, 0, 1, "", "Y", True, 12, True, 5, True, True, True, True, True, True, True))
        ChartObjectsDataSets.NGC2021Types = {New ChartObjectsDataSets.NGC2021Type With {.code = "1", .Description = "Galaxy"}}
        Dim table As New DataTable
        For Each col In {"Xsize", "Ysize", "Status", "TYPE", "VMAG", "DistMPC"}
            table.Columns.Add(col)
        Next
        Console.WriteLine("NGC description: {0}", ngc.getNGC2021Description(table.Rows.Add(args(6), DBNull.Value, "1", "Sb", args(5), DBNull.Value)))
    End Sub

End Module
