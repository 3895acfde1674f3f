''' <summary>
''' Each routine takes its date as integer day, month and year and returns its results through ByRef
''' arguments.
''' </summary>
Public Class Moon

    Private ReadOnly calc As New Calculations
    Private ReadOnly cal As New Calendar

#Region "MOON RELATED ROUTINES"
    ''' <summary>
    ''' Entries are filled from index 0 in date order, and new and full alternate. Only dates that
    ''' fall in Pyr are kept, so the first entry may be of either type. The caller must size both
    ''' arrays; the loop makes 29 candidates, so 29 elements is always enough.
    ''' </summary>
    Sub MoonNewFullDates(ByVal Pyr As Integer, ByRef pNewFull() As Date, ByRef pNewFullType() As Integer, ByRef pTotal As Integer)
        ' this routine calculates the dates of New and Full moon for the specified year
        ' returns the dates in a "Date" datatype so that they can be displayed on a calendar
        ' pNewFull array to store the new/full moon dates
        ' pNewFullType array to record whether a date is new moon (pNewFullType = 0) or full moon (pNewFullType = 1)
        ' pTotal returns the number of new/full moons found in the specified year

        ' Step 1. Read the year of the required new and/or full moons
        Dim pYear As Integer
        Dim incr As Double
        Dim lunation As Integer
        Const RadiansPerDegree As Double = 0.017453292519943295

        Dim K0, T, T2, T3, J0, JF, F0, M0, M1, B1, OS, OM, OB As Double
        Dim I As Integer
        Dim JD, Day, Month, Yr As Integer

        Dim actualDay As Double

        Dim month_day As String

        pTotal = 0      'set to 0 as total number of new/full moons year by year
        lunation = 0
        pYear = Pyr

        ' Step 2. Calculate the approximate number of lunations since 1900 January
        ' (fraction of the year divided by the length of the synodic month to give the number of the lunation)
        K0 = Int((pYear - 1900) * 12.3685)

        ' Step 3: Find time as a decimal fraction of a Julian century from 1900 January 0
        T = (pYear - 1899.5) / 100.0
        ' Example: 2024 gives T = 1.245 centuries.
        T2 = T * T
        T3 = T * T * T

        ' Step 4: Find time of Mean New Moon in JD for the lunation
        ' J0 holds the whole days, JF the fraction of a day
        J0 = 2415020.0 + 29 * K0
        JF = 0.0001178 * T2 - 0.000000155 * T3
        JF = JF + 0.75933 + 0.53058868 * K0
        JF = JF - 0.000837 * T - 0.000335 * T2

        JD = JD + Int(incr)
        incr = incr - Int(incr)

        ' find the sun and moon mean anomalies and the moon's argument of latitude

        F0 = 0.08084821133 * K0     ' sun's mean anomaly
        F0 = (360.0 * (F0 - Int(F0))) + 359.2242
        F0 = F0 - (0.0000333 * T2) - (0.00000347 * T3)
        M0 = 0.07171366128 * K0     ' moon's mean anomaly
        M0 = (360.0 * (M0 - Int(M0))) + 306.0253
        M0 = M0 + (0.0107306 * T2) + (0.00001236 * T3)
        B1 = 0.08519585128 * K0     ' moon's argument of latitude
        B1 = (360.0 * (B1 - Int(B1))) + 21.2964
        B1 = B1 - (0.0016528 * T2) - (0.00000239 * T3)
        ' find the time of New and Full moons for the year
        ' each step of I is half a lunation
        For I = 0 To 28
            ' Add number of days since new moon to the 1st JD to give the jd of the new/full moon
            JD = J0 + 14 * I
            incr = JF + 0.765294 * I
            M1 = I / 2
            ' Each constant is that angle's advance in degrees per lunation.
            OS = (F0 + M1 * 29.10535608) * RadiansPerDegree       ' sun mean anomaly (radians)
            OM = (M0 + M1 * 385.81691806) * RadiansPerDegree      ' moon mean anomaly (radians)
            OB = (B1 + M1 * 390.67050646) * RadiansPerDegree      ' moon argument of latitude (radians)

            ' now add the solar and lunar effects
            ' (see Jean Meeus, Astronomical Algorithms)
            incr = incr - 0.4068 * Math.Sin(OM)
            incr = incr + (0.1734 - 0.000393 * T) * Math.Sin(OS)
            incr = incr + 0.0161 * Math.Sin(2 * OM)
            incr = incr + 0.0104 * Math.Sin(2 * OB)
            incr = incr - 0.0074 * Math.Sin(OS - OM)
            incr = incr - 0.0051 * Math.Sin(OS + OM)
            incr = incr + 0.0021 * Math.Sin(2 * OS)
            incr = incr + 0.001 * Math.Sin(2 * OB - OM)

            JD = JD + Int(incr)
            incr = incr - Int(incr)     ' fraction of day before or after the 00:00 on the JD day 

            ' new moon when lunation = 0, full moon when lunation = 1
            If lunation = 0 Then
                ' The argument counts days from JD 2415020, the same base J0 starts from.
                cal.JulianToCalendarDate((JD + incr - 2415020.0), Yr, Month, actualDay)
                ' Fix drops the time of day, so only the calendar date is stored.
                Day = CInt(Fix(actualDay))

                If Yr = Pyr Then
                    month_day = Day.ToString("00", System.Globalization.CultureInfo.InvariantCulture) & "/" + Month.ToString("00", System.Globalization.CultureInfo.InvariantCulture) & "/" & Yr.ToString("0000", System.Globalization.CultureInfo.InvariantCulture)
                    pNewFull(pTotal) = Date.ParseExact(month_day, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    pNewFullType(pTotal) = 0
                    pTotal += 1
                End If
            End If

            If lunation = 1 Then
                cal.JulianToCalendarDate((JD + incr - 2415020.0), Yr, Month, actualDay)
                Day = CInt(Fix(actualDay))

                If Yr = Pyr Then
                    month_day = Day.ToString("00", System.Globalization.CultureInfo.InvariantCulture) & "/" + Month.ToString("00", System.Globalization.CultureInfo.InvariantCulture) & "/" & Yr.ToString("0000", System.Globalization.CultureInfo.InvariantCulture)
                    pNewFull(pTotal) = Date.ParseExact(month_day, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    pNewFullType(pTotal) = 1
                    pTotal += 1
                End If
            End If

            lunation = lunation + 1         ' toggle between 0 and 1
            If lunation = 2 Then
                lunation = 0
            End If
        Next I

    End Sub

    Sub MoonInfo(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByRef pAge As Double, ByRef pDistance As Double, ByRef pEclipLat As Double,
         ByRef pEclipLong As Double)
        'pAge Age of the moon (days)
        'pDistance geocentric distance (earth radii)
        'pEclipLat ecliptic latitude (degrees)
        'pEclipLong ecliptic longitude  (degrees)
        Dim jm, jd, ip, ij, dp, np, rp, DG, K1, K2, K3 As Double

        Const pi2 As Double = 6.283185307179586
        Dim jy1 As Double

        ' January and February count as months 10 and 11 of the previous year, and March as month
        ' 0. (12 - 1) / 10 = 1.1 truncates to 1, while (12 - 3) / 10 = 0.9 truncates to 0.
        jy1 = Pyr - Fix((12 - pMn) / 10)
        jm = pMn + 9

        If (jm >= 12) Then
            jm = jm - 12
        End If

        jd = pDy

        ip = Fix(365.25 * (jy1 + 4712))
        ' This counts days from 1 March to the start of month jm; April (jm 1) gives Fix(31.1) =
        ' 31.
        ij = Fix(30.6 * jm + 0.5)
        ' Gregorian correction. Example: 2024 gives Fix(Int(69.24) * 0.75) - 38 = 51 - 38 = 13
        ' days.
        DG = Fix(Int(jy1 / 100.0 + 49) * 0.75) - 38
        jd = ip + ij + jd + 59
        ' The correction applies only above JD 2299160. Example: 1 January 2000 gives 2451558 - 13
        ' = 2451545, the day number at noon.
        If jd > 2299160 Then
            jd = jd - DG
        End If

        ' Age is zero when jd is 2451550.1 plus a whole number of 29.530588853-day months. pAge
        ' runs from 0 to under 29.53 days.
        K1 = (jd - 2451550.1) / 29.530588853
        Normalise0to1(K1)
        ip = K1
        pAge = ip * 29.53
        ip = ip * pi2

        K2 = (jd - 2451562.2) / 27.55454988
        Normalise0to1(K2)
        dp = K2
        dp = dp * pi2
        ' The result is in Earth radii, between about 56.0 and 64.8.
        pDistance = 60.4 - 3.3 * Math.Cos(dp) - 0.6 * Math.Cos(2 * ip - dp) _
            - 0.5 * Math.Cos(2 * ip)

        K3 = (jd - 2451565.2) / 27.212220817
        Normalise0to1(K3)
        np = K3
        np = np * pi2
        pEclipLat = 5.1 * Math.Sin(np)

        K3 = (jd - 2451555.8) / 27.321582241
        Normalise0to1(K3)
        rp = K3
        ' The longitude is not wrapped. With rp in 0..1 and up to 8.3 degrees of periodic terms,
        ' it can fall slightly below 0 or above 360.
        pEclipLong = 360 * rp + 6.3 * Math.Sin(dp) +
              1.3 * Math.Sin(2 * ip - dp) + 0.7 * Math.Sin(2 * ip)

    End Sub

    ''' <summary>
    ''' pDistance ends in km because MoonInfo writes Earth radii first and CalcMoonParams then
    ''' overwrites it, so this call order decides the unit. The azimuths are converted with CStr in
    ''' the current culture.
    ''' </summary>
    Sub CalcMoonData(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pTZ As Integer, ByVal pDS As Integer, ByVal pLatitude As Double, ByVal pLongitude As Double, ByVal pUTime As Double,
                     ByRef pPhase As Double, ByRef pAge As Double, ByRef pDistance As Double, ByRef pRiseTimeUT As String, ByRef pSetTimeUT As String, ByRef pRiseTimeLocal As String, ByRef pSetTimeLocal As String,
                     ByRef pRiseAz As String, ByRef pSetAz As String, ByRef pMoonMsg As Integer)
        ' collects the rise/set times, age, distance and phase of the moon for the given date and place
        Dim eclipLat, eclipLong As Double
        Dim ms, md, mm, bm, mmm As Double
        Dim riseAz, setAz As Single

        MoonRiseSet(pDy, pMn, Pyr, pTZ, pDS, pLatitude, pLongitude, pRiseTimeUT, pSetTimeUT, pRiseTimeLocal, pSetTimeLocal, riseAz, setAz, pMoonMsg)
        pSetAz = CStr(setAz)
        pRiseAz = CStr(riseAz)
        MoonInfo(pDy, pMn, Pyr, pAge, pDistance, eclipLat, eclipLong)
        CalcMoonParams(pDy, pMn, Pyr, pUTime, ms, md, mm, bm, mmm, pDistance, pPhase)
    End Sub

    ''' <summary>
    ''' The codes are the pMoonMsg values that MoonRiseSet returns.
    ''' </summary>
    Public Enum MoonEventCalcResult
        RiseAndSet = 0
        NoRise = 1
        NoSet = 2
        DownAllDay = 3
        UpAllDay = 4
    End Enum

    Public Structure MoonRiseSetEvents
        Dim pMoonRiseSetMsg As String
        Dim pMoonRiseSetAzMsg As String
        Dim pMoonCalcResult As MoonEventCalcResult
    End Structure

    Public Structure MoonData
        Dim phasePcnt As Double
        Dim ageDays As Double
        Dim riseSetEvents As MoonRiseSetEvents
    End Structure

    ''' <summary>
    ''' The same calculation as the Sub above, with the local rise and set times and azimuths put
    ''' into text. A missing event shows as "none".
    ''' </summary>
    Function CalcMoonData(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pTZ As Integer, ByVal pDS As Integer, ByVal pLatitude As Double, ByVal pLongitude As Double, ByVal pUTime As Double) As MoonData
        Dim lData As New MoonData
        Dim lDistance As Double
        Dim lRiseUT As String = "", lSetUT As String = "", lRiseLocal As String = "", lSetLocal As String = ""
        Dim lRiseAz As String = "", lSetAz As String = ""
        Dim lMoonMsg As Integer

        CalcMoonData(pDy, pMn, Pyr, pTZ, pDS, pLatitude, pLongitude, pUTime, lData.phasePcnt, lData.ageDays, lDistance, lRiseUT, lSetUT, lRiseLocal, lSetLocal, lRiseAz, lSetAz, lMoonMsg)
        If lRiseLocal = "" Then lRiseLocal = "none" : lRiseAz = "none" Else lRiseAz = Format(CSng(lRiseAz), "0") & "°"
        If lSetLocal = "" Then lSetLocal = "none" : lSetAz = "none" Else lSetAz = Format(CSng(lSetAz), "0") & "°"
        lData.riseSetEvents.pMoonRiseSetMsg = "Rise " & lRiseLocal & ", set " & lSetLocal
        lData.riseSetEvents.pMoonRiseSetAzMsg = "Rise " & lRiseAz & ", set " & lSetAz
        lData.riseSetEvents.pMoonCalcResult = CType(lMoonMsg, MoonEventCalcResult)
        Return lData
    End Function

    Private Sub CalcMoonParams(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pUTime As Double, ByRef pMS As Double, ByRef pMD As Double,
                               ByRef pMM As Double, ByRef pBM As Double, ByRef pMMM As Double, ByRef pDistance As Double, ByRef pPhase As Double)
        '-----------------------------------------------------------------------
        'calculate moon phase for selected date and time, all times GMT
        'input   int pDy, pMn, Pyr as required date (January 1 to December 31)
        '        double pUTime time of day (hours)
        'output  double pMS     mean anomaly of sun (radians)
        '        double pMD     mean anomaly of moon (radians)
        '        double pMM     moon's equatorial horizontal parallax (radians)
        '        double pBM     moon's ecliptic latitude (radians)
        '        double pMMM    true longitude of moon (radians)
        '        double pDistance     distance between earth and moon (km)
        '        double pPhase  illuminated fraction of moon's disk (percent)
        '-----------------------------------------------------------------------
        Const pi As Double = 3.141592653589793
        Const pi2 As Double = 2.0 * pi
        Dim jdat, dt, t, t2, s, ml, mm, nm, f, fm, ss, s3 As Double
        Dim a1, a, at, am, al, sine As Object
        Dim day, gm, delray, rpa, rpb, rpc As Double
        Dim crpa, crpb, dd, ds1, ds2, ds3, ccc, df As Double
        Dim ddy, ddp, sr, rr, sm, st As Double
        Dim hr As Double = pUTime
        Dim be As Double = 0

        'julian date epoch 1900
        jdat = cal.JulianIAUDate(pDy, pMn, Pyr)
        ' compute time in centuries since 1900.0
        t = jdat / 36525.0 + pUTime / 876600
        t2 = t * t

        'CALC PARAMETERS AS PER JULES DUFFETT-SMITH
        day = 27.32158213
        gm = 365.2596407
        delray = 27.55455094
        rpa = 29.53058868
        rpb = 27.21222039
        rpc = 6798.363307

        ' hr is the hour of day, so the mean values below are those of the given time.
        dt = jdat + hr / 24
        day = dt / day
        gm = dt / gm
        delray = dt / delray
        rpa = dt / rpa
        rpb = dt / rpb
        rpc = dt / rpc
        ' Only the fractional number of revolutions is kept, as degrees in 0..360, before the
        ' epoch constants are added.
        day = 360.0 * (day - Int(day))
        gm = 360.0 * (gm - Int(gm))
        delray = 360.0 * (delray - Int(delray))
        rpa = 360.0 * (rpa - Int(rpa))
        rpb = 360.0 * (rpb - Int(rpb))
        rpc = 360.0 * (rpc - Int(rpc))

        'calc mean values at epoch
        ml = 270.434164 + day - (0.001133 - 0.0000019 * t) * t2
        pMS = 358.475833 + gm - (0.00015 + 0.0000033 * t) * t2
        pMD = 296.104608 + delray + (0.009192 + 0.0000144 * t) * t2
        mm = 350.737486 + rpa - (0.001436 - 0.0000019 * t) * t2
        nm = 11.250889 + rpb - (0.003211 + 0.0000003 * t) * t2
        f = 259.183275 - rpc + (0.002078 + 0.0000022 * t) * t2

        a1 = Math.Sin(calc.DegreesToRads(51.2 + 20.2 * t))
        a = Math.Sin(calc.DegreesToRads(f))
        ss = 346.56 + (132.87 - 0.0091731 * t) * t
        s = 0.003964 * Math.Sin(calc.DegreesToRads(ss))
        at = calc.DegreesToRads(f + 275.05 - 2.3 * t)
        am = Math.Sin(at)
        ml = ml + 0.000233 * a1 + s + 0.001964 * a
        pMS = pMS - 0.001778 * a1
        pMD = pMD + 0.000817 * a1 + s + 0.002541 * a
        nm = nm + s - 0.024691 * a - 0.004328 * am
        mm = mm + 0.002011 * a1 + s + 0.001964 * a

        ' fm scales terms that contain the sun's anomaly once; al = fm squared scales terms that
        ' contain it twice.
        fm = 1 - (0.002495 + 0.00000752 * t) * t
        al = fm * fm

        'now convert angles into radians
        ml = calc.DegreesToRads(ml)
        pMS = calc.DegreesToRads(pMS)
        f = calc.DegreesToRads(f)
        mm = calc.DegreesToRads(mm)
        nm = calc.DegreesToRads(nm)
        pMD = calc.DegreesToRads(pMD)

        ' calc true longitude periodic terms in degrees

        ss = 6.28875 * Math.Sin(pMD) + 1.274018 * Math.Sin(2.0 * mm - pMD)
        ss = ss + 0.658309 * Math.Sin(2.0 * mm) + 0.213616 * Math.Sin(2.0 * pMD)
        ss = ss - fm * 0.185596 * Math.Sin(pMS) - 0.114336 * Math.Sin(2.0 * nm)
        ss = ss + 0.058793 * Math.Sin(2.0 * (mm - pMD))
        ss = ss + 0.057212 * fm * Math.Sin(2.0 * mm - pMS - pMD) + 0.05332 * Math.Sin(2.0 * mm + pMD)
        ss = ss + 0.045874 * fm * Math.Sin(2.0 * mm - pMS) + 0.041024 * fm * Math.Sin(pMD - pMS)
        ss = ss - 0.034718 * Math.Sin(mm) - fm * 0.030465 * Math.Sin(pMS + pMD)
        ss = ss + 0.015326 * Math.Sin(2.0 * (mm - nm)) - 0.012528 * Math.Sin(2.0 * nm + pMD)
        ss = ss - 0.01098 * Math.Sin(2.0 * nm - pMD) + 0.010674 * Math.Sin(4.0 * mm - pMD)
        ss = ss + 0.010034 * Math.Sin(3.0 * pMD) + 0.008548 * Math.Sin(4.0 * mm - 2.0 * pMD)
        ss = ss - fm * 0.00791 * Math.Sin(pMS - pMD + 2.0 * mm) - fm * 0.006783 * Math.Sin(2.0 * mm + pMS)
        ss = ss + 0.005162 * Math.Sin(pMD - mm) + fm * 0.005 * Math.Sin(pMS + mm)
        ss = ss + 0.003862 * Math.Sin(4.0 * mm) + fm * 0.004049 * Math.Sin(pMD - pMS + 2.0 * mm)
        ss = ss + 0.003996 * Math.Sin(2.0 * (pMD + mm)) + 0.003665 * Math.Sin(2.0 * mm - 3.0 * pMD)
        ss = ss + fm * 0.002695 * Math.Sin(2.0 * pMD - pMS) + 0.002602 * Math.Sin(pMD - 2.0 * (nm + mm))
        ss = ss + fm * 0.002396 * Math.Sin(2.0 * (mm - pMD) - pMS) - 0.002349 * Math.Sin(pMD + mm)
        ss = ss + al * 0.002249 * Math.Sin(2.0 * (mm - pMS)) - fm * 0.002125 * Math.Sin(2.0 * pMD + pMS)
        ss = ss - al * 0.002079 * Math.Sin(2.0 * pMS) + al * 0.002059 * Math.Sin(2.0 * (mm - pMS) - pMD)
        ss = ss - 0.001773 * Math.Sin(pMD + 2.0 * (mm - nm)) - 0.001595 * Math.Sin(2.0 * (nm + mm))
        ss = ss + fm * 0.00122 * Math.Sin(4.0 * mm - pMS - pMD) - 0.00111 * Math.Sin(2.0 * (pMD + nm))
        ss = ss + 0.000892 * Math.Sin(pMD - 3.0 * mm) - fm * 0.000811 * Math.Sin(pMS + pMD + 2.0 * mm)
        ss = ss + fm * 0.000761 * Math.Sin(4.0 * mm - pMS - 2.0 * pMD)
        ss = ss + al * 0.000704 * Math.Sin(pMD - 2.0 * (pMS + mm))
        ss = ss + fm * 0.000693 * Math.Sin(pMS - 2.0 * (pMD - mm))
        ss = ss + fm * 0.000598 * Math.Sin(2.0 * (mm - nm) - pMS)
        ss = ss + 0.00055 * Math.Sin(pMD + 4.0 * mm) + 0.000538 * Math.Sin(4.0 * pMD)
        ss = ss + fm * 0.000521 * Math.Sin(4.0 * mm - pMS) + 0.000486 * Math.Sin(2.0 * pMD - mm)
        ss = ss + al * 0.000717 * Math.Sin(pMD - 2.0 * pMS)
        pMMM = ml + calc.DegreesToRads(ss)

        ' This reduces pMMM into 0..2 pi; a value of exactly 2 pi is left unchanged.
        While pMMM < 0
            pMMM = pMMM + pi2
        End While

        While pMMM > pi2
            pMMM = pMMM - pi2
        End While

        ' calc moon's ecliptic latitude
        ss = 5.128189 * Math.Sin(nm) + 0.280606 * Math.Sin(pMD + nm)
        ss = ss + 0.277693 * Math.Sin(pMD - nm) + 0.173238 * Math.Sin(2.0 * mm - nm)
        ss = ss + 0.055413 * Math.Sin(2.0 * mm + nm - pMD) + 0.046272 * Math.Sin(2.0 * mm - nm - pMD)
        ss = ss + 0.032573 * Math.Sin(2.0 * mm + nm) + 0.017198 * Math.Sin(2.0 * pMD + nm)
        ss = ss + 0.009267 * Math.Sin(2.0 * mm + pMD - nm) + 0.008823 * Math.Sin(2.0 * pMD - nm)
        ss = ss + fm * 0.008247 * Math.Sin(2.0 * mm - pMS - nm) + 0.004323 * Math.Sin(2.0 * (mm - pMD) - nm)
        ss = ss + 0.0042 * Math.Sin(2.0 * mm + nm + pMD) + fm * 0.003372 * Math.Sin(nm - pMS - 2.0 * mm)
        ss = ss + fm * 0.002472 * Math.Sin(2.0 * mm + nm - pMS - pMD)
        ss = ss + fm * 0.002222 * Math.Sin(2.0 * mm + nm - pMS)
        ss = ss + fm * 0.002072 * Math.Sin(2.0 * mm - nm - pMS - pMD)
        ss = ss + fm * 0.001877 * Math.Sin(nm - pMS + pMD) + 0.001828 * Math.Sin(4.0 * mm - nm - pMD)
        ss = ss - fm * 0.001803 * Math.Sin(nm + pMS) - 0.00175 * Math.Sin(3.0 * nm)
        ss = ss + fm * 0.00157 * Math.Sin(pMD - pMS - nm) - 0.001487 * Math.Sin(nm + mm)
        ss = ss - fm * 0.001481 * Math.Sin(nm + pMS + pMD) + fm * 0.001417 * Math.Sin(nm - pMS - pMD)
        ss = ss + fm * 0.00135 * Math.Sin(nm - pMS) + 0.00133 * Math.Sin(nm - mm)
        ss = ss + 0.001106 * Math.Sin(nm + 3.0 * pMD) + 0.00102 * Math.Sin(4.0 * mm - nm)
        ss = ss + 0.000833 * Math.Sin(nm + 4.0 * mm - pMD) + 0.000781 * Math.Sin(pMD - 3.0 * nm)
        ss = ss + 0.00067 * Math.Sin(nm + 4.0 * mm - 2.0 * pMD) + 0.000606 * Math.Sin(2.0 * mm - 3.0 * nm)
        ss = ss + 0.000597 * Math.Sin(2.0 * (mm + pMD) - nm)
        ss = ss + fm * 0.000492 * Math.Sin(2.0 * mm + pMD - pMS - nm) + 0.00045 * Math.Sin(2.0 * (pMD - mm) - nm)
        ss = ss + 0.000439 * Math.Sin(3.0 * pMD - nm) + 0.000423 * Math.Sin(nm + 2.0 * (mm + pMD))
        ss = ss + 0.000422 * Math.Sin(2.0 * mm - nm - 3.0 * pMD) - fm * 0.000367 * Math.Sin(pMS + nm + 2.0 * mm - pMD)
        ss = ss - fm * 0.000353 * Math.Sin(pMS + nm + 2.0 * mm) + 0.000331 * Math.Sin(nm + 4.0 * mm)
        ss = ss + fm * 0.000317 * Math.Sin(2.0 * mm + nm - pMS + pMD)
        ss = ss + al * 0.000306 * Math.Sin(2.0 * (mm - pMS) - nm) - 0.000283 * Math.Sin(pMD + 3.0 * nm)
        s = 0.0004664 * Math.Cos(f)
        sine = 0.0000754 * Math.Cos(at)
        pBM = calc.DegreesToRads(ss) * (1 - s - sine)

        ' calc moon's horizontal parallax
        pMM = 0.950724 + 0.051818 * Math.Cos(pMD) + 0.009531 * Math.Cos(2.0 * mm - pMD)
        pMM = pMM + 0.007843 * Math.Cos(2.0 * mm) + 0.002824 * Math.Cos(2.0 * pMD)
        pMM = pMM + 0.000857 * Math.Cos(2.0 * mm + pMD) + fm * 0.000533 * Math.Cos(2.0 * mm - pMS)
        pMM = pMM + fm * 0.000401 * Math.Cos(2.0 * mm - pMD - pMS)
        pMM = pMM + fm * 0.00032 * Math.Cos(pMD - pMS) - 0.000271 * Math.Cos(mm)
        pMM = pMM - fm * 0.000264 * Math.Cos(pMS + pMD) - 0.000198 * Math.Cos(2.0 * nm - pMD)
        pMM = pMM + 0.000173 * Math.Cos(3.0 * pMD) + 0.000167 * Math.Cos(4.0 * mm - pMD)
        pMM = pMM - fm * 0.000111 * Math.Cos(pMS) + 0.000103 * Math.Cos(4.0 * mm - 2.0 * pMD)
        pMM = pMM - 0.000084 * Math.Cos(2.0 * pMD - 2.0 * mm) - fm * 0.000083 * Math.Cos(2.0 * mm + pMS)
        pMM = pMM + 0.000079 * Math.Cos(2.0 * mm + 2.0 * pMD) + 0.000072 * Math.Cos(4.0 * mm)
        pMM = pMM + fm * 0.000064 * Math.Cos(2.0 * mm - pMS + pMD) - fm * 0.000063 * Math.Cos(2.0 * mm + pMS - pMD)
        pMM = pMM + fm * 0.000041 * Math.Cos(pMS + mm) + fm * 0.000035 * Math.Cos(2.0 * pMD - pMS)
        pMM = pMM - 0.000033 * Math.Cos(3.0 * pMD - 2.0 * mm) - 0.00003 * Math.Cos(pMD + mm)
        pMM = pMM - 0.000029 * Math.Cos(2.0 * (nm - mm)) - fm * 0.000029 * Math.Cos(2.0 * pMD + pMS)
        pMM = pMM + al * 0.000026 * Math.Cos(2.0 * (mm - pMS)) - 0.000023 * Math.Cos(2.0 * (nm - mm) + pMD)
        pMM = pMM + fm * 0.000019 * Math.Cos(4.0 * mm - pMS - pMD)
        ' The parallax is formed in degrees. Its mean of 0.950724 degrees gives a sine of about
        ' 0.016593, and 6378.14 / 0.016593 is about 384,400 km.
        pMM = calc.DegreesToRads(pMM)

        Nutat(pDy, pMn, Pyr, ddy, ddp)
        crpa = (6378.14 / (Math.Sin(pMM)))
        crpb = crpa / 384401
        s3 = 0.5181 / crpb
        ' Int(x + 0.5) rounds the distance to whole km.
        pDistance = Int(crpa + 0.5)

        ' call SUB to calculate Suns true longitude
        SunCalc(pDy, pMn, Pyr, pUTime, sr, rr, sm, st)
        'sr Sun's true longitude (rad)
        'rr Sun's radius vector (in AU)
        'sm Sun's mean anomaly (rad)
        'st Julian centuries since 1900 January 0.5

        dd = (Math.Cos(pMMM - sr)) * Math.Cos(be)
        ' Pi/2 minus the arcsine equals the arccosine, so ds1 is the elongation in 0..pi.
        ds1 = 1.570796327 - Math.Asin(dd)
        ds2 = Math.Sin(ds1)
        ds3 = 0.1468 * ds2 * (1 - 0.0549 * Math.Sin(pMD))
        ds3 = ds3 / (1 - 0.0167 * Math.Sin(pMS))
        ds3 = pi - ds1 - calc.DegreesToRads(ds3)
        ' (1 + cos of the phase angle) / 2 is the illuminated fraction. The * 1000 + 0.5 and the
        ' Int below round it to 3 decimals.
        ccc = (1 + Math.Cos(ds3)) / 2 * 1000 + 0.5
        df = (Int(ccc)) / 1000
        ' The percent is rounded to a whole number: df = 0.503 gives 50, so pPhase runs from 0 to 100.
        pPhase = Int(df * 100 + 0.5)

    End Sub
    ''' <summary>
    ''' Solves Kepler's equation E - e sin E = M by Newton's method. The square root and the divisor
    ''' need 0 &lt;= e &lt; 1.
    ''' </summary>
    Private Sub Anomaly(ByVal p_am As Double, ByVal p_ec As Double, ByRef p_at As Double, ByRef p_ae As Double)
        ' function to calc ea from am and ec using Newton's method
        '
        '  input:      p_am  mean anomaly (rad)
        '              p_ec  ecc. of orbit (eg 0.01673 for Earth)
        '
        '  output:     p_at  true anomaly (rad)
        '              p_ae  eccentric anomaly (rad)
        Dim F As Double    ' error of Kepler's equation

        Const pi As Double = 3.141592653589793
        Const pi2 As Double = 2 * pi

        Dim nm As Double
        Dim Denom As Double

        ' Reduces the mean anomaly into 0..2 pi; Int floors, so a negative input is handled too.
        nm = p_am - pi2 * Int(p_am / pi2)
        p_ae = nm       ' needed so that Loop Until can be initialised
        Do
            F = p_ae - p_ec * Math.Sin(p_ae) - nm
            If Math.Abs(F) < 0.000001 Then    ' approx 3.6 arcsec
                ' calculate true anomaly when e0 precise
                Denom = Math.Sqrt((1 + p_ec) / (1 - p_ec)) * Math.Tan(p_ae / 2)
                p_at = 2 * Math.Atan(Denom)
            Else
                ' improved value of ea
                p_ae = p_ae - F / (1 - p_ec * Math.Cos(p_ae))
            End If

        Loop Until Math.Abs(F) < 0.000001    ' approx 3.6 arcsec

    End Sub

    Private Sub SunCalc(ByVal p_dy As Integer, ByVal p_mn As Integer, ByVal p_yr As Integer, ByVal p_ut As Double,
                        ByRef p_sr As Double, ByRef p_rr As Double, ByRef p_am As Double, ByRef p_t As Double)
        'INPUTS: p_dy, p_mn, p_yr = day, month and year of date to calculate
        '        p_ut double time of day (hours)
        'OUTPUTS: p_sr = Suns true longitude (rad)
        '         p_rr = Suns radius vector i.e. dist from Earth (AU)
        '         p_am = Suns mean anomaly (rad)
        '         p_t  = julian centuries since J1900
        Dim pi As Double = 3.141592653589793
        Dim PI2 As Double = 2 * pi
        Dim jdat, t2, DG, GM1, sc, ce, om As Double
        Dim a, a1, a2, sn As Double
        Dim ma, mb, wb, [me], ml, mm, ma1, det As Double

        'jdat = julian date at epoch
        jdat = cal.JulianIAUDate(p_dy, p_mn, p_yr)
        'compute time in centuries since 1900
        p_t = jdat / 36525.0 + p_ut / 876600
        t2 = p_t * p_t

        'calculate suns mean longitude
        DG = 100.0021359 * p_t
        GM1 = 360.0 * (DG - Int(DG))
        sc = 279.69668 + 0.0003025 * t2 + GM1

        'calculate suns mean anomaly
        ce = 99.99736042 * p_t
        om = 360.0 * (ce - Int(ce))
        a = 358.47583 - (0.00015 + 0.0000033 * p_t) * t2 + om
        'calculate suns eccentricity
        a1 = 0.01675104 - 0.0000418 * p_t - 0.000000126 * t2
        p_am = calc.DegreesToRads(a)

        ' a2 = true anomaly (rad), sn = eccentric anomaly (rad)
        Anomaly(p_am, a1, a2, sn)

        ' periodic terms
        ce = 62.55209472 * p_t
        om = 360.0 * (ce - Int(ce))
        mb = 153.23 + om
        mb = calc.DegreesToRads(mb)

        ce = 125.1041894 * p_t
        om = 360.0 * (ce - Int(ce))
        [me] = 216.57 + om
        [me] = calc.DegreesToRads([me])

        ce = 91.56766028 * p_t
        om = 360.0 * (ce - Int(ce))
        ma = 312.69 + om
        ma = calc.DegreesToRads(ma)

        ce = 1236.853095 * p_t
        om = 360.0 * (ce - Int(ce))
        ml = 350.74 - 0.00144 * t2 + om
        ml = calc.DegreesToRads(ml)
        wb = 231.19 + 20.2 * p_t
        wb = calc.DegreesToRads(wb)

        ce = 183.1353208 * p_t
        om = 360.0 * (ce - Int(ce))
        mm = 353.4 + om
        mm = calc.DegreesToRads(mm)

        ' corrections to longitude (degrees)
        ma1 = 0.00134 * Math.Cos(mb) + 0.00154 * Math.Cos([me]) + 0.002 * Math.Cos(ma)
        ma1 = ma1 + 0.00179 * Math.Sin(ml) + 0.00178 * Math.Sin(wb)

        ' corrections to radius vector (AU)
        det = 0.00000543 * Math.Sin(mb) + 0.00001575 * Math.Sin([me])
        det = det + 0.00001627 * Math.Sin(ma) + 0.00003076 * Math.Cos(ml)
        det = det + 0.00000927 * Math.Sin(mm)

        ' True longitude is the true anomaly plus mean longitude minus mean anomaly plus the
        ' corrections, wrapped to 0..2 pi below.
        p_sr = a2 + calc.DegreesToRads(sc - a + ma1)
        ' The radius vector is a(1 - e cos E) with a = 1.0000002 AU, plus the perturbations in
        ' det.
        p_rr = 1.0000002 * (1 - a1 * Math.Cos(sn)) + det

        While p_sr < 0
            p_sr = p_sr + PI2
        End While

        While p_sr > PI2
            p_sr = p_sr - PI2
        End While

    End Sub

    Sub MoonRiseSet(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pTZ As Integer, ByVal pDS As Integer, ByVal pLatitude As Double, ByVal pLongitude As Double,
                ByRef pRiseTimeUT As String, ByRef pSetTimeUT As String, ByRef pRiseTimeLocal As String, ByRef pSetTimeLocal As String, ByRef pRiseAz As Single, ByRef pSetAz As Single, ByRef pMoonMsg As Integer)

        'calculates a table of moon positions for the day before, the day and the day after,
        'then the moon altitude is interpolated at hour intervals and the
        'hours obtained when the moon rises and sets by quadratic interpolation
        ' The arguments:
        '           pDy    : day of month
        '           pMn    : month
        '           pYr    : year
        '           pTZ    : offset of timezone from UTC in hours (e.g. -4 for EDT)
        '           pDS    : daylight savings time (0=no, 1=yes)
        '           pLatitude   : Latitude (-ve for Southern hemisphere)
        '           pLongitude  : Longitude (-ve for West)
        ' These arguments are returned by reference
        '           pRiseTimeUT  : rise time on requested day (UTC) as hrs:min
        '           pSetTimeUT   : same for Set
        '           pRiseTimeLocal   : rise time on requested day (local time adjusted for timezone and daylight savings)
        '           pSetTimeLocal    : same for Set
        '           pRiseAz      : azimuth (degrees, e.g. 270 = due West) at rising
        '           pSetAz       : azimuth at Setting
        '           pMoonMsg     : 1 = no rising, 2 = no setting, 3 = down all day, 4 = up all day
        Dim Msg(3, 3) ' as Variant

        Dim pPi, pFpi, pDr, pKd As Double
        Dim Lat, Lng, gmtAdj, gmt1 As Double
        Dim YR, MN, DY, GR As Double
        Dim U1, U4, FD, Za, Zb As Double
        Dim U3 As Double = 0
        Dim DayNum, T1, ST, K3 As Double
        Dim L As Integer
        Dim L1, g, t, FA, FB, FC, CosU, INN, V, U, Sv, W As Double
        Dim Hp, SinLat, CosLat, Zs, X1, X2, RaPrev, DecPrev, HourNo As Double
        Dim Nz, RA, Dec, Sid, Sid2, Ha0, Ha1, Ha2, Dec1, Yo, QA, QB, Disc, KR, UT As Double
        Dim H, min, inTime, dcTime, TA, AA, BB, AZ As Double
        Dim Ym As Double = 0
        Dim Yp As Double = 0
        Dim inttimeH, intTimeM As Long
        Dim intTimeS As Double

        'initialise output values to null string
        pRiseTimeUT = ""
        pSetTimeUT = ""
        pRiseTimeLocal = ""
        pSetTimeLocal = ""
        pRiseAz = 0
        pSetAz = 0

        pPi = 3.141592653589793  ' define value of pi
        pFpi = 2 * pPi      ' twice pi
        pDr = pPi / 180       ' number of radians per degree 
        ' This is 15 degrees per hour times the sidereal to solar rate ratio, so sidereal time
        ' advances by pKd for each UT hour.
        pKd = 15 * pDr * 1.0027379     ' angular speed of Earth's rotation (rad/hr)

        pMoonMsg = 0        ' initialise to no moon message

        Lat = pLatitude    'latitude
        Lng = pLongitude   'longitude

        ' gmtAdj stays 0, so every time in the tables is UT; local time is derived only when the
        ' output is formatted.
        gmtAdj = 0.0      'because time is calculated in GMT
        Lng = Lng / 360   'adjustment for longitude
        gmt1 = gmtAdj / 24

        'define variables for calculating the Julian date
        YR = Pyr
        MN = pMn
        DY = pDy
        GR = 1
        ' Before 1582 the Gregorian terms (U3 and 2 * GR) are left out, which gives a Julian
        ' calendar day number.
        If YR < 1582 Then GR = 0

        U1 = Int(DY)
        ' FD is -0.5 for a whole day, so the block below moves back half a day and DayNum refers
        ' to 0h UT.
        FD = DY - U1 - 0.5
        U4 = -Int(7.0 * (Int((MN + 9.0) / 12.0) + YR) / 4.0)
        If GR <> 0 Then
            Za = Math.Sign(MN - 9.0)
            Zb = Math.Abs(MN - 9.0)
            U3 = Int(YR + Za * Int(Zb / 7.0))
            U3 = -Int((Int(U3 / 100.0) + 1.0) * 3.0 / 4.0)
        End If
        U4 = U4 + Int(275 * MN / 9.0) + U1 + GR * U3
        U4 = U4 + 1721027.0 + 2 * GR + 367.0 * YR
        If FD < 0 Then
            FD = FD + 1
            U4 = U4 - 1
        End If
        ' Example: for 1 January 2000, U4 is 2451544 after the adjustment, so DayNum is -0.5.
        DayNum = U4 - 2451545.0 + FD
        T1 = DayNum / 36525
        ' This is sidereal time at 0h UT in seconds. 86400 * Lng adds the site longitude, so 90
        ' degrees east adds 21600 s (6 h). Only the fraction of the day is kept before conversion
        ' to radians.
        ST = 24110.5 + 8640184.813 * T1
        ST = ST + 86636.6 * gmt1 + 86400 * Lng
        ST = ST / 86400
        ST = ST - Int(ST)
        K3 = ST * 360.0 * pDr  ' sidereal time at 0h, converted to radians

        DayNum = DayNum + gmt1
        ' The three samples are taken at DayNum, DayNum + 0.5 and DayNum + 1, that is 0h, 12h and
        ' 24h UT of the requested day. Interp treats them as p = 0, 0.5 and 1.
        For L = 1 To 3
            ' calculate parameters for the day before, the target day and the day after
            L1 = 0.606434 + 0.03660110129 * DayNum
            g = 0.374897 + 0.03629164709 * DayNum
            t = 0.259091 + 0.0367481952 * DayNum
            FA = 0.827362 + 0.03386319198 * DayNum
            FB = 0.347343 - 0.00014709391 * DayNum
            FC = 0.993126 + 0.0027377785 * DayNum

            L1 = L1 - Int(L1)
            g = g - Int(g)
            t = t - Int(t)
            FA = FA - Int(FA)
            FB = FB - Int(FB)
            FC = FC - Int(FC)

            L1 = L1 * pFpi
            g = g * pFpi
            t = t * pFpi
            FA = FA * pFpi
            FB = FB * pFpi
            FC = FC * pFpi

            CosU = 0.39558 * Math.Sin(t + FB)
            CosU = CosU + 0.082 * Math.Sin(t)
            CosU = CosU + 0.03257 * Math.Sin(g - t - FB)
            CosU = CosU + 0.01092 * Math.Sin(g + t + FB)
            CosU = CosU + 0.00666 * Math.Sin(g - t)
            CosU = CosU - 0.00644 * Math.Sin(g + t - 2 * FA + FB)
            CosU = CosU - 0.00331 * Math.Sin(t - 2 * FA + FB)
            CosU = CosU - 0.00304 * Math.Sin(t - 2 * FA)
            CosU = CosU - 0.0024 * Math.Sin(g - t - 2 * FA - FB)
            CosU = CosU + 0.00226 * Math.Sin(g + t)
            CosU = CosU - 0.00108 * Math.Sin(g + t - 2 * FA)
            CosU = CosU - 0.00079 * Math.Sin(t - FB)
            CosU = CosU + 0.00078 * Math.Sin(t + 2 * FA + FB)

            INN = 1 - 0.10828 * Math.Cos(g)
            INN = INN - 0.0188 * Math.Cos(g - 2 * FA)
            INN = INN - 0.01479 * Math.Cos(2 * FA)
            INN = INN + 0.00181 * Math.Cos(2 * g - 2 * FA)
            INN = INN - 0.00147 * Math.Cos(2 * g)
            INN = INN - 0.00105 * Math.Cos(2 * FA - FC)
            INN = INN - 0.00075 * Math.Cos(g - 2 * FA + FC)

            V = 0.10478 * Math.Sin(g)
            V = V - 0.04105 * Math.Sin(2 * t + 2 * FB)
            V = V - 0.0213 * Math.Sin(g - 2 * FA)
            V = V - 0.01779 * Math.Sin(2 * t + FB)
            V = V + 0.01774 * Math.Sin(FB)
            V = V + 0.00987 * Math.Sin(2 * FA)
            V = V - 0.00338 * Math.Sin(g - 2 * t - 2 * FB)
            V = V - 0.00309 * Math.Sin(FC)
            V = V - 0.0019 * Math.Sin(2 * t)
            V = V - 0.00144 * Math.Sin(g + FB)
            V = V - 0.00144 * Math.Sin(g - 2 * t - FB)
            V = V - 0.00113 * Math.Sin(g + 2 * t + 2 * FB)
            V = V - 0.00094 * Math.Sin(g - 2 * FA + FC)
            V = V - 0.00092 * Math.Sin(2 * g - 2 * FA)
            V = V / Math.Sqrt(INN - CosU * CosU)

            ' right ascension
            U = L1 + Math.Atan(V / Math.Sqrt(1 - V * V))

            ' declination
            V = CosU / Math.Sqrt(INN)
            Sv = Math.Atan(V / Math.Sqrt(1 - V * V))

            ' distance (Earth radii)
            W = 60.40974 * Math.Sqrt(INN)
            ' the msg array holds values of the three variables
            Msg(L, 1) = U
            Msg(L, 2) = Sv
            Msg(L, 3) = W

            DayNum = DayNum + 0.5
        Next L

        ' Ensure right ascension increases monotonically
        If Msg(2, 1) <= Msg(1, 1) Then Msg(2, 1) = Msg(2, 1) + pFpi
        If Msg(3, 1) <= Msg(2, 1) Then Msg(3, 1) = Msg(3, 1) + pFpi

        ' altitude correction for parallax and refraction
        Hp = pDr * (90.567 - 41.685 / Msg(2, 3))

        ' site latitude, converted to radians
        SinLat = Math.Sin(Lat * pDr)
        CosLat = Math.Cos(Lat * pDr)
        Zs = Math.Cos(Hp)
        X1 = 0 : X2 = 0   ' set when a rising / setting is found
        RaPrev = Msg(1, 1)
        DecPrev = Msg(1, 2)
        For HourNo = 0 To 23
            ' Nz runs from 1/24 to 1 and marks the end of this hour as a fraction of the day.
            Nz = (HourNo + 1) / 24.0
            RA = Interp(Msg(1, 1), Msg(2, 1), Msg(3, 1), Nz)
            Dec = Interp(Msg(1, 2), Msg(2, 2), Msg(3, 2), Nz)
            ' local sidereal time at the start and end of the hour
            Sid = K3 + HourNo * pKd
            Sid2 = Sid + pKd

            If RA < RaPrev Then RA = RA + 2 * pPi

            ' Hour angle is local sidereal time minus right ascension. Ha0 uses the right
            ' ascension at the start of the hour and Ha2 the one at the end, so each end uses its
            ' own position.
            Ha0 = Sid - RaPrev
            Ha2 = Sid2 - RA
            Ha1 = (Ha2 + Ha0) / 2     ' hour angle at mid hour
            Dec1 = (Dec + DecPrev) / 2      ' declination at mid hour

            ' This is the altitude sine minus Zs at the start of hour 0; later hours reuse the
            ' previous Yp.
            If HourNo <= 0 Then Ym = SinLat * Math.Sin(DecPrev) + CosLat * Math.Cos(DecPrev) * Math.Cos(Ha0) - Zs

            Yp = SinLat * Math.Sin(Dec) + CosLat * Math.Cos(Dec) * Math.Cos(Ha2) - Zs

            ' A change of sign between the hour's two ends means a rising or setting falls inside
            ' this hour. An exact zero also counts as a change, but it then matches neither the
            ' rise test nor the set test below, so no time or azimuth is stored for it.
            If Math.Sign(Ym) <> Math.Sign(Yp) Then

                Yo = SinLat * Math.Sin(Dec1) + CosLat * Math.Cos(Dec1) * Math.Cos(Ha1) - Zs
                ' QA, QB and Ym are the coefficients of the parabola through Ym at x = 0, Yo at x
                ' = 0.5 and Yp at x = 1. Its root in 0..1 is the fraction of the hour at which the
                ' crossing happens.
                QA = 2 * Yp - 4 * Yo + 2 * Ym
                QB = 4 * Yo - 3 * Ym - Yp
                Disc = QB * QB - 4 * QA * Ym

                If Disc >= 0 Then
                    Disc = Math.Sqrt(Disc)
                    If Ym < 0 And Yp > 0 Then ' moon rises
                        X1 = 1
                    End If
                    If Ym > 0 And Yp < 0 Then ' moon sets
                        X2 = 1
                    End If

                    ' Take whichever root lies in 0..1; the other root belongs outside this hour.
                    KR = (-QB + Disc) / (2 * QA)
                    If KR > 1 Or KR < 0 Then
                        KR = (-QB - Disc) / (2 * QA)
                    End If
                    ' Adding 1/120 hour (30 seconds) makes the truncation below round to the
                    ' nearest minute, so 5.495 h (5:29.7) gives 5:30. An event in the last half
                    ' minute of hour 23 gives H = 24.
                    UT = HourNo + KR + 1 / 120 ' round to the nearest minute
                    H = Int(UT) : min = Int((UT - H) * 60)

                    If Ym < 0 And Yp > 0 Then
                        pRiseTimeUT = (Format(H, "00") + ":" + Format(min, "00"))
                        inTime = calc.HmsToDecimal(CInt(H), CInt(min), 0)
                        dcTime = cal.UtToLocal(inTime, pTZ, pDS)
                        calc.DecimalToHMS(dcTime, inttimeH, intTimeM, intTimeS)
                        pRiseTimeLocal = Format(inttimeH, "00") + ":" + Format(intTimeM, "00")
                    End If
                    If Ym > 0 And Yp < 0 Then
                        pSetTimeUT = (Format(H, "00") + ":" + Format(min, "00"))
                        inTime = calc.HmsToDecimal(CInt(H), CInt(min), 0)
                        dcTime = cal.UtToLocal(inTime, pTZ, pDS)
                        calc.DecimalToHMS(dcTime, inttimeH, intTimeM, intTimeS)
                        pSetTimeLocal = Format(inttimeH, "00") + ":" + Format(intTimeM, "00")
                    End If
                    ' Hour angle at the crossing, interpolated linearly between the hour's ends
                    ' using the root KR.
                    TA = Ha0 + KR * (Ha2 - Ha0)

                    AA = -Math.Cos(Dec1) * Math.Sin(TA)
                    BB = CosLat * Math.Sin(Dec1) - SinLat * Math.Cos(Dec1) * Math.Cos(TA)
                    ' Azimuth is measured from north through east. BB < 0 moves the angle into the
                    ' other half circle, and it is then wrapped into 0..360.
                    AZ = Math.Atan(AA / BB) / pDr
                    If BB < 0 Then AZ = AZ + 180
                    If AZ < 0 Then AZ = AZ + 360
                    If AZ > 360 Then AZ = AZ - 360

                    If Ym < 0 And Yp > 0 Then
                        pRiseAz = CSng(AZ)
                    End If
                    If Ym > 0 And Yp < 0 Then
                        pSetAz = CSng(AZ)
                    End If
                End If
            End If

            ' The end of this hour becomes the start of the next, so only hour 0 computes Ym
            ' directly. These three assignments must stay at the end of the loop.
            RaPrev = RA
            DecPrev = Dec
            Ym = Yp

        Next HourNo


        ' The message comes from the flags and from Yp at 24h. With no crossing, the sign of Yp
        ' tells down or up all day, and an exact 0 leaves the message at 0. If both a rise and a
        ' set are found, pMoonMsg stays 0.
        If X1 = 0 And X2 = 0 Then
            If Yp < 0 Then pMoonMsg = 3  ' down all day
            If Yp > 0 Then pMoonMsg = 4  ' up all day

        Else
            If X1 = 0 Then
                pMoonMsg = 1                       ' no rising
            End If
            If X2 = 0 Then
                pMoonMsg = 2                       ' no setting
            End If
        End If
    End Sub

#End Region

#Region "Moon RELATED SUBS"

    ''' <summary>
    ''' pD0 (obliquity) comes before pDp (longitude), so callers must pass them in that order.
    ''' </summary>
    Private Sub Nutat(ByVal pDy As Integer, ByVal pMn As Integer, ByVal pYr As Integer, ByRef pD0 As Double, ByRef pDp As Double)
        ' function calculates the nutation in longitude and obliquity
        '
        '   input       pDy     day of the month
        '               pMn     month
        '               pYr     year
        '
        '   output      pDp     delta psi (degrees)
        '               pD0     delta eps (degrees)
        Dim t0, t2, DG, cr, GT, t, mA As Double
        Dim tA, tB, tC As Double

        'calculate time in centuries since 1900 January 0.5
        t0 = cal.JulianIAUDate(pDy, pMn, pYr)
        t0 = t0 / 36525.0
        t2 = t0 * t0

        'calculate suns mean longitude
        DG = 100.0021358 * t0
        cr = 360.0 * (DG - Int(DG))
        GT = 279.6967 + 0.000303 * t2 + cr
        tA = 2 * calc.DegreesToRads(GT)

        'calculate moons mean longitude
        t = 1336.855231 * t0
        cr = 360.0 * (t - Int(t))
        t = 270.4342 - 0.001133 * t2 + cr
        tB = 2 * calc.DegreesToRads(t)

        ' calculate Suns mean anomaly (rad)
        DG = 99.99736056 * t0
        cr = 360.0 * (DG - Int(DG))
        GT = 358.4758 - 0.00015 * t2 + cr
        GT = calc.DegreesToRads(GT)

        ' calculate Moon's mean anomaly (rad)
        t = 1325.552359 * t0
        cr = 360.0 * (t - Int(t))
        mA = 296.1046 + 0.009192 * t2 + cr
        mA = calc.DegreesToRads(mA)

        ' calculate longitude of the moon's ascending node (rad)
        t = 5.372616667 * t0
        cr = 360.0 * (t - Int(t))
        t = 259.1833 + 0.002078 * t2 - cr
        t = calc.DegreesToRads(t)
        tC = 2 * t

        ' nutation p_dp in longitude (in arc seconds)
        pDp = (-17.2327 - 0.01737 * t0) * Math.Sin(t)
        pDp = pDp + (-1.2729 - 0.00013 * t0) * Math.Sin(tA) + 0.2088 * Math.Sin(tC)
        pDp = pDp - 0.2037 * Math.Sin(tB) + (0.1261 - 0.00031 * t0) * Math.Sin(GT)
        pDp = pDp + 0.0675 * Math.Sin(mA) - (0.0497 - 0.00012 * t0) * Math.Sin(tA + GT)
        pDp = pDp - 0.0342 * Math.Sin(tB - t) - 0.0261 * Math.Sin(tB + mA)
        pDp = pDp + 0.0214 * Math.Sin(tA - GT) - 0.0149 * Math.Sin(tA - tB + mA)
        pDp = pDp + 0.0124 * Math.Sin(tA - t) + 0.0114 * Math.Sin(tB - mA)

        ' nutation p_d0 in obliquity (in arc secs)
        pD0 = (9.21 + 0.00091 * t0) * Math.Cos(t)
        pD0 = pD0 + (0.5522 - 0.00029 * t0) * Math.Cos(tA) - 0.0904 * Math.Cos(tC)
        pD0 = pD0 + 0.0884 * Math.Cos(tB) + 0.0216 * Math.Cos(tA + GT)
        pD0 = pD0 + 0.0183 * Math.Cos(tB - t) + 0.0113 * Math.Cos(tB + mA)
        pD0 = pD0 - 0.0093 * Math.Cos(tA - GT) - 0.0066 * Math.Cos(tA - t)

        ' The terms above are in arc seconds; dividing by 3600 gives degrees.
        pDp = pDp / 3600
        pD0 = pD0 / 3600

    End Sub

    ''' <summary>
    ''' Leaves pv in 0 to less than 1. Fix truncates toward zero, so a negative input keeps a
    ''' negative fraction and needs 1 added: -2.3 becomes -0.3 and then 0.7.
    ''' </summary>
    Private Sub Normalise0to1(ByRef pv As Double)
        pv = pv - Fix(pv)
        If pv < 0 Then
            pv = pv + 1
        End If
    End Sub

    ''' <summary>
    ''' The three values are taken as equally spaced with pF1 midway. A pP outside 0..1
    ''' extrapolates.
    ''' </summary>
    Private Function Interp(ByVal pF0 As Double, ByVal pF1 As Double, ByVal pF2 As Double, ByVal pP As Double) As Double
        ' function to interpolate from within a list of 3 numbers
        '  input:      pF0  tabular value for 1 day before interpolating day
        '              pF1  tabular value for interpolating day
        '              pF2  tabular value for 1 day after interpolating day
        '              pP   required interpolated day (0 <= pP <= 1)
        '
        '  output:      interpolated value for the fraction pP
        Dim Fa, Fb As Double

        ' Quadratic 3 point interpolation to find value for decimal fraction of a day
        Fa = pF1 - pF0   ' first difference
        Fb = pF2 - pF1 - Fa ' second difference

        ' This is the quadratic through pF0 at pP = 0, pF1 at 0.5 and pF2 at 1. For inputs 0, 1
        ' and 4, Fa = 1 and Fb = 2, and pP = 0.25 gives 0.25.
        Interp = pF0 + pP * (2 * Fa + Fb * (2 * pP - 1))
    End Function
#End Region


End Class
