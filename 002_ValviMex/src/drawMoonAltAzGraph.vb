' Predicts the Moon's altitude and azimuth for each of 24 hours of a date. Each pass takes a day
' number and the mean orbital angles of the Moon and Sun, and places the Moon in its orbit plane.
' It rotates that position into ecliptic coordinates, adds the main periodic perturbations, and
' rotates into right ascension and declination. RADecToAltaz then receives those, with the hour as
' local time. The helpers reduce angles to 0 to 2π, fix the quadrant of an arctangent and count
' days from the formula's epoch.
Option Explicit On

Imports System.Math
Imports EvroRio

Namespace ValviMex
Public Module drawMoonAltAzGraph
    Public Function DrawMoonAltAz(Pdate As Date, pDs As Integer, pTZ As Double, pLatitude As Double, pLongitude As Double) As Array


        Dim lYear As Double
        Dim lMonth As Double
        Dim lDay As Double
        Dim pi, tpi, radeg, degrad, D, N, Mp, E, Ms, cosE,
            ye2, ye21, la, lo, LsMp, N_Mp, moonEcLong,
            moonEcLat, r, rGeo, rGeoEcLat, xGeo, zGeo, rGeoEqLong,
            rGeoEqLat, predictDate As Double
        Dim lLatInRadians As Double
        ' The table is created before Try so the catch can return the rows already filled; rows
        ' not reached stay 0.
        Dim lReturnDoubleArray As Array = Array.CreateInstance(GetType(Single), 24, 3)

        Try

            Dim lLongInDecs As Double = 0.0#

            Dim lLatInDecs As Double = pLatitude
            lLongInDecs = pLongitude

            Dim uindex As Short = 0

            pi = 4 * Atan(1)
            tpi = 2 * pi
            radeg = 180.0 / pi
            degrad = pi / 180.0

            ' Latitude is converted to radians once, as RADecToAltaz expects; longitude stays in
            ' degrees.
            lLatInRadians = lLatInDecs * (Math.PI / 180.0)

            lYear = Pdate.Year
            lMonth = Pdate.Month
            lDay = Pdate.Day
            Dim arrayIdx As Integer = 0
            predictDate = 0.0

            Do

                ' predictDate serves both as the hour that FNday adds as a day fraction and as the
                ' local time passed to RADecToAltaz.
                D = FNday(lYear, lMonth, lDay, predictDate)
                ' Each angle grows linearly with D in degrees per day and is reduced to 0 to 2π
                ' radians; i is the fixed tilt of the orbit.
                N = FNrange((125.1228 - 0.0529538083 * D) * degrad, tpi)
                Mp = FNrange((318.0634 + 0.1643573223 * D) * degrad, tpi)
                Dim i As Double = 5.1454 * degrad
                E = FNrange((115.3654 + 13.0649929509 * D) * degrad, tpi)
                Ms = FNrange((282.9404 + 0.0000470935 * D) * degrad, tpi)
                Dim a As Double = 60.2666          ' a  (radius of orbit, in "Earth radii")
                Dim ecc As Double = 0.0549          '   e  (eccentricity)
                Dim Ls As Double = FNrange((356.047 + 0.9856002585 * D) * degrad, tpi)
                ' One-step series solution of Kepler's equation taking E as the mean anomaly; xv
                ' and yv then place the Moon in its orbit plane with Earth at the focus.
                Dim M As Double = E + ecc * Sin(E) * (1 + ecc * Cos(E))
                Dim xv As Double = a * (Cos(M) - ecc)           ' x, y are ...
                Dim yv As Double = a * (Sqrt(1 - ecc * ecc) * Sin(M))      ' ... coordinates in the plane ...
                Dim V As Double = FNatn2(yv, xv, tpi, pi)
                Dim r1 As Double = Sqrt(xv * xv + yv * yv)       ' Distance of the moon (in Earth radii)
                ' Rotating by node N, orbit angle V + Mp and inclination i gives ecliptic x, y and
                ' z.
                Dim xh As Double = r1 * (Cos(N) * Cos(V + Mp) _
                        - Sin(N) * Sin(V + Mp) * Cos(i))
                Dim yh As Double = r1 * (Sin(N) * Cos(V + Mp) _
                        + Cos(N) * Sin(V + Mp) * Cos(i))
                Dim zh As Double = r1 * (Sin(V + Mp) * Sin(i))
                moonEcLong = FNatn2(yh, xh, tpi, pi)
                moonEcLat = FNatn2(zh, Sqrt(xh * xh + yh * yh), tpi, pi)

                '*
                '* Perturbation in longitude and latitude
                '* 
                la = Ms + Ls
                ' la and lo are sums of solar and lunar angles; their difference LsMp and N_Mp
                ' serve, with E and Ls, as arguments of the series below, whose degree
                ' coefficients are scaled by degrad.
                lo = E + Mp + N
                LsMp = lo - la
                N_Mp = lo - N
                moonEcLong = (-1.274 * Sin(E - 2 * LsMp) _
                    + 0.658 * Sin(2 * LsMp) _
                    - 0.186 * Sin(Ls) _
                    - 0.0590 * Sin(2 * E - 2 * LsMp) _
                    - 0.0570 * Sin(E - 2 * LsMp + Ls) _
                    + 0.053 * Sin(E + 2 * LsMp) _
                    + 0.046 * Sin(2 * LsMp - Ls) _
                    + 0.041 * Sin(E - Ls) _
                    - 0.035 * Sin(LsMp) _
                    - 0.031 * Sin(E + Ls) _
                    - 0.015 * Sin(2 * N_Mp - 2 * LsMp) _
                    + 0.011 * Sin(E - 4 * LsMp)) * degrad _
                    + moonEcLong

                moonEcLat = (-0.173 * Sin(N_Mp - 2 * LsMp) _
                    - 0.055 * Sin(E - N_Mp - 2 * LsMp) _
                    - 0.046 * Sin(E + N_Mp - 2 * LsMp) _
                    + 0.033 * Sin(N_Mp + 2 * LsMp) _
                    + 0.017 * Sin(2 * E + N_Mp)) * degrad _
                    + moonEcLat

                '*
                '* Distance (in earth radii)
                '* 

                r = r1 - 0.58 * Cos(E - 2 * LsMp) _
                 - 0.46 * Cos(2 * LsMp)

                ' From the corrected longitude, latitude and distance these are ecliptic
                ' rectangular x, y (rGeoEcLat) and z.
                rGeo = r * Cos(moonEcLong) * Cos(moonEcLat)
                rGeoEcLat = r * Sin(moonEcLong) * Cos(moonEcLat)
                zGeo = r * Sin(moonEcLat)

                'GeoCentric Longitude and Latitude of the moon
                '* 
                ' Obliquity of the ecliptic, in radians

                cosE = (23.4393 - 0.0000003563 * D) * degrad

                ' cosE holds the obliquity angle itself in radians; rotating about the x axis by
                ' it turns ecliptic y and z into equatorial ye2 and ye21.
                xGeo = rGeo
                ye2 = rGeoEcLat * Cos(cosE) - zGeo * Sin(cosE)
                ye21 = rGeoEcLat * Sin(cosE) + zGeo * Cos(cosE)

                rGeoEqLong = FNatn2(ye2, xGeo, tpi, pi)
                ' Atan of z over the projected radius already lies in −π/2 to π/2, so no quadrant
                ' fix is needed for declination.
                rGeoEqLat = Atan(ye21 / Sqrt(xGeo * xGeo + ye2 * ye2))

                Dim lTUDecimal As Double
                Dim lAlt As Double
                Dim lAz As Double
                Dim lSg As Double
                Dim lLst As Double

                ' RA goes in hours (radians to degrees, then /15) and declination in degrees.
                RADecToAltAz.RADecToAltaz(pDs, pTZ, lLongInDecs, lLatInRadians, Pdate, predictDate, lTUDecimal, lSg, lLst, rGeoEqLong * radeg / 15.0, rGeoEqLat * radeg, lAlt, lAz)

                lReturnDoubleArray.SetValue(arrayIdx, arrayIdx, 0)
                lReturnDoubleArray.SetValue(Convert.ToSingle(lAz), arrayIdx, 1)
                lReturnDoubleArray.SetValue(Convert.ToSingle(lAlt), arrayIdx, 2)

                uindex = uindex + 1
                arrayIdx = arrayIdx + 1

                ' The loop runs for predictDate 0 through 23, filling exactly 24 rows.
                predictDate = predictDate + 1

            Loop Until predictDate > 23.0#

            DrawMoonAltAz = lReturnDoubleArray

        Catch ex As Exception

            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            DrawMoonAltAz = lReturnDoubleArray
        End Try

    End Function
    '********************* Function ATN2 **********************************

    Private Function FNatn2(Y As Double, X As Double, tpi As Double, pi As Double) As Double

        Dim lT2 As Double

        ' For X < 0, π is added; for X > 0 and Y < 0, 2π, so a nonzero X gives a result in 0 to
        ' 2π.
        lT2 = Atan(Y / X)
        If X < 0.0# Then lT2 = lT2 + pi
        If Y < 0.0# And X > 0.0# Then lT2 = lT2 + tpi
        Return lT2

    End Function

    '******************* Function FNDAY *********************************

    Private Function FNday(Y As Double, M As Double, D As Double, H As Double) As Double

        Dim lT2 As Double

        ' The operands are whole numbers, so \ truncates; 2000-01-01 with H = 0 gives 734000 −
        ' 3500 + 30 + 1 − 730530 = 1.
        lT2 = 367.0 * Y - 7 * (Y + (M + 9) \ 12) \ 4 + 275 * M \ 9 + D - 730530 + H / 24.0

        Return lT2

    End Function
    '******************** Function RANGE ********************************

    Private Function FNrange(X As Double, tpi As Double) As Double

        Dim lT2 As Double, Y As Double

        ' Whole turns are removed with the truncated quotient and negatives are lifted: X = −1
        ' gives Y ≈ −0.159, part 0, result 2π − 1 ≈ 5.283.
        Y = X / tpi
        lT2 = tpi * (Y - FNipart(Y))
        If lT2 < 0.0 Then lT2 = tpi + lT2
        Return lT2

    End Function

    '****************** Function IPART **********************************

    Private Function FNipart(X As Double) As Double

        Dim lt2 As Double
        ' Truncates toward zero, so −2.7 becomes −2, not −3.
        lt2 = Sign(X) * Int(Abs(X))
        Return lt2

    End Function

End Module
End Namespace
