''' <summary>
''' Computes the Moon's right ascension and declination, in radians, from a calendar date, a day, an
''' hour and a minute. The public entry point passes its arguments straight to the private routine,
''' and the outputs are returned through ByRef parameters. That routine turns the date into a day
''' count, builds the Moon's orbit from linear angle formulas, and solves for its position in that
''' orbit. It then adds perturbation corrections in longitude, latitude and distance, and rotates
''' the result from ecliptic to equatorial coordinates. The helper functions range-reduce angles,
''' take the integer part of a value, give a full-circle arctangent, and count days. Each helper
''' reports an exception through ValrilinMsg.UtlErr instead of throwing it.
''' </summary>
Public Class MoonPosition

    Public Sub CalcMoonRADec(ByVal Pdate As Date, ByVal pDy As Short, ByVal pHr As Short, ByVal pMin As Short, ByVal pLatitude As Double, ByRef pRA As Double, ByRef pDec As Double)
        'Calculates the RADec Position of The Moon [RA=MRA, DEC=MDEC] 
        'module derived from Ch 27 of Astronomical Algorithms book by Jean Meeus

        'with Universal Date Calculated form other timezones
        ' In  > Pdate, pDy, pHr, pMin, pLatitude
        '     > pDy = day integer 
        '     > pHr and pMin = Short  
        '     > pLatitude = Double   
        ' Out > pRA [Double] and pDec  [Double]

        CalculateMoonRaDec(Pdate, pDy, pHr, pMin, pLatitude, pRA, pDec)
    End Sub

    Private Sub CalculateMoonRaDec(Pdate As Date, ByVal pDy As Short, ByVal pHr As Short, ByVal pMin As Short, ByVal pLatitude As Double, ByRef pRA As Double, ByRef pDec As Double)

        Try
            Dim pi As Double = 4 * Math.Atan(1)
            Dim tpi As Double = 2 * pi
            Dim degs As Double = pi / 180
            Dim Y As Double, M As Double, D As Double, h As Double
            Dim day As Double, N As Double, i As Double, xe As Double, ye As Double, ze As Double, Rd As Double
            Dim Ec As Double, LPEG As Double, MP As Double, a As Double, emys As Double, lmoon As Double, bmoon As Double, Msun As Double, E1 As Double, E2 As Double
            Dim RA_MOON As Double, Dec_MOON As Double

            ' The year and month come from Pdate, but the day comes from pDy and the hour is pHr
            ' plus pMin as a fraction: 14 h 30 min gives h = 14.5.
            Y = Pdate.Year : M = Pdate.Month : D = pDy : h = pHr + pMin / 60
            day = FNday(Y, M, D, h)           'get the days to J2000
            'h is UT in decimal hours
            'FNday only works between 1901 to 2099 - see Meeus chapter 7
            N = FNrange((125.1228 - 0.0529538083 * day) * degs, tpi)
            i = (5.1454) * degs
            Ec = FNrange((318.0634 + 0.1643573223 * day) * degs, tpi)
            a = 60.2666  'radius
            emys = 0.0549
            LPEG = FNrange((115.3654 + 13.0649929509 * day) * degs, tpi)
            MP = FNrange((282.9404 + 4.70935E-05 * day) * degs, tpi)
            Msun = FNrange((356.047 + 0.9856002585 * day) * degs, tpi)

            ' One step of Kepler's equation, with LPEG used as the mean anomaly. xe and ye are
            ' then the position within the orbital plane, with a in Earth radii. E2 is the true
            ' anomaly and Rd the distance.
            E1 = LPEG + emys * (Math.Sin(LPEG)) * (1 + emys * Math.Cos(LPEG))
            xe = a * (Math.Cos(E1) - emys)
            ye = a * (Math.Sqrt(1 - emys * emys) * Math.Sin(E1))
            E2 = FNatn2(ye, xe, tpi, pi)
            Rd = Math.Sqrt(xe * xe + ye * ye)
            ' Rotates the in-orbit position by the node N, the angle E2 + Ec and the inclination
            ' i, giving ecliptic x, y and z.
            xe = Rd * (Math.Cos(N) * Math.Cos(E2 + Ec) - Math.Sin(N) * Math.Sin(E2 + Ec) * Math.Cos(i))
            ye = Rd * (Math.Sin(N) * Math.Cos(E2 + Ec) + Math.Cos(N) * Math.Sin(E2 + Ec) * Math.Cos(i))
            ze = Rd * (Math.Sin(E2 + Ec) * Math.Sin(i))
            lmoon = FNatn2(ye, xe, tpi, pi)
            bmoon = FNatn2(ze, Math.Sqrt(xe * xe + ye * ye), tpi, pi)

            Dim Mm As Double, F As Double, DD As Double

            ' Builds the combined angles used by the periodic terms: Mm from Msun + MP, F from
            ' LPEG + Ec + N, DD as F − Mm, and then F reduced by N.
            Mm = Msun + MP
            F = LPEG + Ec + N
            DD = F - Mm
            F = F - N
            ' The correction terms are in degrees, so the sum is converted with degs and added to
            ' the unperturbed longitude. The result is not range-reduced again.
            lmoon = (-1.274 * Math.Sin((LPEG) - 2 * DD) +
                  0.658 * Math.Sin((2 * DD)) -
                  0.186 * Math.Sin((Msun)) -
                   0.059 * Math.Sin((2 * LPEG) - 2 * DD) -
                   0.057 * Math.Sin((LPEG - 2 * DD + Msun)) +
                   0.053 * Math.Sin((LPEG + 2 * DD)) +
                   0.046 * Math.Sin((2 * DD - Msun)) +
                   0.041 * Math.Sin((LPEG - Msun)) -
                   0.035 * Math.Sin((DD)) -
                   0.031 * Math.Sin((LPEG + Msun)) -
                   0.015 * Math.Sin((2 * F - 2 * DD)) +
                   0.011 * Math.Sin((LPEG - 4 * DD))) * degs + lmoon

            bmoon = (-0.173 * Math.Sin(F - 2 * DD) -
                    0.055 * Math.Sin(LPEG - F - 2 * DD) -
                    0.046 * Math.Sin(LPEG + F - 2 * DD) +
                    0.033 * Math.Sin(F + 2 * DD) +
                    0.017 * Math.Sin(2 * LPEG + F)) * degs + bmoon

            Dim R As Double
            ' The distance R, in Earth radii, sets the length of the vector. The direction fixed
            ' by lmoon and bmoon does not depend on it.
            R = Rd - 0.58 * Math.Cos((LPEG - 2 * DD)) - 0.46 * Math.Cos((2 * DD)) 'distance to moon
            Dim io As Double, jo As Double, ko As Double, Xm As Double, Ym As Double, Zm As Double
            io = R * Math.Cos(lmoon) * Math.Cos(bmoon)
            jo = R * Math.Sin(lmoon) * Math.Cos(bmoon)
            ko = R * Math.Sin(bmoon)
            Dim obliqe As Double

            ' Rotates the ecliptic vector about the x axis by the obliquity, which changes slowly
            ' with the day count.
            obliqe = ((23.4393 - 3.563E-07 * day) * degs) 'ecliptic 
            Xm = io
            Ym = jo * Math.Cos((obliqe)) - ko * Math.Sin(obliqe)
            Zm = jo * Math.Sin(obliqe) + ko * Math.Cos(obliqe)

            ' RA comes from FNatn2, so it lies in 0 to 2π. Dec uses plain Atan and lies between
            ' −π/2 and π/2.
            RA_MOON = FNatn2(Ym, Xm, tpi, pi)
            Dec_MOON = Math.Atan(Zm / Math.Sqrt(Xm * Xm + Ym * Ym))

            pRA = RA_MOON
            pDec = Dec_MOON
        Catch ex As Exception
            ' When an exception occurs, control reaches this handler before the outputs are
            ' assigned, so pRA and pDec keep whatever values the caller passed in.
            ValrilinMsg.UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Function FNrange(ByVal X As Double, ByVal tpi As Double) As Double

        Try
            ' Returns an angle in the range 0 to 2.pi
            Dim Y As Double
            Dim z As Double

            Y = X / tpi
            ' Example: X = −1 gives Y ≈ −0.159 and an integer part of 0, so z = −1. Adding 2π then
            ' gives about 5.283.
            z = tpi * (Y - FNipart(Y))

            If z < 0 Then z = tpi + z

            FNrange = z
        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    Private Function FNipart(ByVal X As Double) As Double

        Try
            ' Return the integer part of X
            FNipart = Math.Sign(X) * Int(Math.Abs(X))

        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function
    Private Function FNatn2(ByVal Y As Double, ByVal X As Double, ByVal tpi As Double, ByVal pi As Double) As Double

        Try
            ' Returns the angle between 0 and 2.pi with a given tangent(sign of Y, sign of X)
            Dim a As Double

            ' Example: Y = −1 and X = 1 give −π/4, which the later step moves up by 2π to 7π/4. Y
            ' = 1 and X = −1 give −π/4 + π = 3π/4.
            a = Math.Atan(Y / X)

            If X < 0 Then a = a + pi

            If Y < 0 And X > 0 Then a = a + tpi

            FNatn2 = a

        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    Private Function FNday(ByVal Y As Double, ByVal M As Double, ByVal D As Double, ByVal H As Double) As Double
        Try
            ' Returns the no. of days (and fraction) to a given day and UT since
            ' 2000 Jan 1.5.  Valid only for 1901 - 2099.
            FNday = (367 * Y - 7 * (Y + (M + 9) \ 12) \ 4 + 275 * M \ 9 + D - 730530) + H / 24
        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Function
End Class
