' Computes the nutation in obliquity and the nutation in longitude, both in degrees, for a Julian
' Ephemeris Day. Both functions build the same five fundamental arguments as cubic polynomials in
' Julian centuries from J2000.0. They then sum a fixed periodic series, cosines for obliquity and
' sines for longitude. Coefficients are in units of 0.0001 arcsecond, some with a part linear in
' t. obliquityOfEcliptic adds calcNutation to get the apparent obliquity, and calcSiderialTime
' uses nutationInLongitude for apparent sidereal time.
Imports System.Math

Namespace ValviMex
Public Module nutation
    ' Calculating the Nutation in Obliquity For Some Requested Date

    Public Function calcNutation(pJulianDate As Double) As Double

        Dim t As Double
        Dim t2 As Double
        Dim t3 As Double
        Dim l As Double
        Dim m As Double
        Dim ms As Double
        Dim f As Double
        Dim omega As Double

        Try

            ' t = 0 at JDE 2451545.0 and grows by 1 per 36525 days, about 0.24 by 2024.
            t = (pJulianDate - 2451545) / 36525.0
            t2 = t * t
            t3 = t * t * t

            ' Mean elongation of the Moon (D) (in degrees)
            ' Mean anomaly of the Sun (M) (in degrees)
            ' Mean anomaly of the Moon (M') (in degrees)
            ' Argument of the latitude of the Moon (F) (in degrees)
            ' Longitude of the ascending node of the Moon (Ω) (in degrees)

            l = 297.85036 + 445267.11148 * t - 0.0019142 * t2 + t3 / 189474.0
            l = l * (PI / 180.0)

            ' Following the list above, l holds D, ms holds M, m holds M', f holds F and omega
            ' holds Ω; each is turned to radians without reduction to 0 to 360, which Cos and Sin
            ' tolerate.
            ms = 357.52772 + 35999.05034 * t - 0.0001603 * t2 - t3 / 300000.0
            ms = ms * (PI / 180.0)

            m = 134.96298 + 477198.867398 * t + 0.0086972 * t2 + t3 / 56250.0
            m = m * (PI / 180.0)

            f = 93.27191 + 483202.017538 * t - 0.0036825 * t2 + t3 / 327270.0
            f = f * (PI / 180.0)

            omega = 125.04452 - 1934.136261 * t + 0.0020708 * t2 + t3 / 450000.0
            omega = omega * (PI / 180.0)


            ' Terms such as Cos(2(f − l + omega)) are 2F − 2D + 2Ω; dividing by 36000000 = 10000 ×
            ' 3600 turns 0.0001″ into degrees, so 92025 cos Ω alone reaches 0.002556°, about 9.2″.
            calcNutation = (Cos(omega) * (92025.0 + 8.9 * t) + Cos(2.0 * (f - l + omega)) * (5736.0 - 3.1 * t) + Cos(2.0 * (f + omega)) * (977.0 - 0.5 * t) +
                     Cos(2.0 * omega) * (0.5 * t - 895.0) + Cos(ms) * (54.0 - 0.1 * t) - 7.0 * Cos(m) + Cos(ms + 2.0 * (f - l + omega)) * (224.0 - 0.6 * t) +
                     200.0 * Cos(2.0 * f + omega) + Cos(m + 2.0 * (f + omega)) * (129.0 - 0.1 * t) + Cos(2.0 * (f - l + omega) - ms) * (0.3 * t - 95.0) - 70.0 * Cos(2.0 * (f - l) + omega) -
                     53.0 * Cos(2.0 * (f + omega) - m) - 33.0 * Cos(m + omega) + 26.0 * Cos(2.0 * (l + f + omega) - m) + 32.0 * Cos(omega - m) + 27.0 * Cos(m + 2.0 * f + omega) -
                     24.0 * Cos(2.0 * (f - m) + omega) + 16.0 * Cos(2.0 * (l + f + omega)) + 13.0 * Cos(2.0 * (m + f + omega)) - 12.0 * Cos(m + 2.0 * (f - l + omega)) -
                     10.0 * Cos(2.0 * f + omega - m) - 8.0 * Cos(2.0 * l - m + omega) + 7.0 * Cos(2.0 * (ms - l + f + omega)) + 9.0 * Cos(ms + omega) + 7.0 * Cos(m + omega - 2.0 * l) +
                     6.0 * Cos(omega - ms) + 5.0 * Cos(2.0 * (l + f) - m + omega) + 3.0 * Cos(m + 2.0 * (f + l + omega)) - 3.0 * Cos(ms + 2.0 * (f + omega)) + 3.0 * Cos(2.0 * (f + omega) - ms) +
                     3.0 * Cos(2.0 * (l + f) + omega) - 3.0 * Cos(2.0 * (m + f + omega - l)) - 3.0 * Cos(m + 2.0 * (f - l) + omega) + 3.0 * Cos(2.0 * (l - m) + omega) +
                     3.0 * Cos(2.0 * l + omega) + 3.0 * Cos(2.0 * (f - l) + omega - ms) + 3.0 * Cos(omega - 2.0 * l) + 3.0 * Cos(2.0 * (m + f) + omega)) / 36000000.0

            Return calcNutation


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Errors give 0, that is, no correction.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' pJDE is ByRef but only read; t and the five arguments are built exactly as in calcNutation.
    ''' </summary>
    Public Function nutationInLongitude(ByRef pJDE As Double) As Double
        Dim t As Double
        Dim t2 As Double
        Dim t3 As Double
        Dim l As Double
        Dim m As Double
        Dim ms As Double
        Dim f As Double
        Dim omega As Double

        Try

            t = (pJDE - 2451545.0) / 36525
            t2 = t * t
            t3 = t * t * t

            l = 297.85036 + 445267.11148 * t - 0.0019142 * t2 + t3 / 189474
            l = l * (PI / 180.0)

            ms = 357.52772 + 35999.05034 * t - 0.0001603 * t2 - t3 / 300000
            ms = ms * (PI / 180.0)

            m = 134.96298 + 477198.867398 * t + 0.0086972 * t2 + t3 / 56250
            m = m * (PI / 180.0)

            f = 93.27191 + 483202.017538 * t - 0.0036825 * t2 + t3 / 327270
            f = f * (PI / 180.0)

            omega = 125.04452 - 1934.136261 * t + 0.0020708 * t2 + t3 / 450000
            omega = omega * (PI / 180.0)


            ' Same units and divisor as the obliquity series; the leading term −171996 sin Ω
            ' reaches at most 0.004778°, about 17.2″.
            nutationInLongitude = (Sin(omega) * (-171996.0 - 174.2 * t) + Sin(2.0 * (f + omega - l)) * (-13187.0 - 1.6 * t) + Sin(2.0 * (f + omega)) * (-2274.0 - 0.2 * t) +
                    Sin(2.0 * omega) * (2062.0 + 0.2 * t) + Sin(ms) * (1426.0 - 3.4 * t) + Sin(m) * (712.0 + 0.1 * t) + Sin(ms + 2.0 * (f + omega - l)) * (-517.0 + 1.2 * t) +
                    Sin(2.0 * f + omega) * (-386.0 - 0.4 * t) - 301.0 * Sin(m + 2.0 * (f + omega)) + Sin(2.0 * (f + omega - l) - ms) * (217.0 - 0.5 * t) - 158.0 * Sin(m - 2.0 * l) +
                    Sin(2.0 * (f - l) + omega) * (129.0 + 0.1 * t) + 123.0 * Sin(2.0 * (f + omega) - m) + 63.0 * Sin(2.0 * l) + Sin(m + omega) * (63.0 + 0.1 * t) - 59.0 * Sin(2.0 * (l + f + omega) - m) +
                    Sin(omega - m) * (-58.0 - 0.1 * t) - 51.0 * Sin(m + 2.0 * f + omega) + 48.0 * Sin(2.0 * (m - l)) + 46.0 * Sin(2.0 * (f - m) + omega) -
                    38.0 * Sin(2.0 * (l + f + omega)) - 31.0 * Sin(2.0 * (m + f + omega)) + 29.0 * Sin(2.0 * m) + 29.0 * Sin(m + 2.0 * (f + omega - l)) + 26.0 * Sin(2.0 * f) -
                    22.0 * Sin(2.0 * (f - l)) + 21.0 * Sin(2.0 * f + omega - m) + Sin(2.0 * ms) * (17.0 - 0.1 * t) + 16.0 * Sin(2.0 * l - m + omega) + Sin(2.0 * (ms + f + omega - l)) * (-16.0 + 0.1 * t) -
                    15.0 * Sin(ms + omega) - 13.0 * Sin(m + omega - 2.0 * l) - 12.0 * Sin(omega - ms) + 11.0 * Sin(2.0 * (m - f)) - 10.0 * Sin(2.0 * (f + l) + omega - m) - 8.0 * Sin(m + 2.0 * (f + l + omega)) +
                    7.0 * Sin(ms + 2.0 * (f + omega)) - 7.0 * Sin(ms + m - 2.0 * l) - 7.0 * Sin(2.0 * (f + omega) - ms) - 7.0 * Sin(2.0 * l + 2.0 * f + omega) + 6.0 * Sin(2.0 * l + m) +
                    6.0 * Sin(2.0 * (m + f + omega - l)) + 6.0 * Sin(m + 2.0 * (f - l) + omega) - 6.0 * Sin(2.0 * (l - m) + omega) - 6.0 * Sin(2.0 * l + omega) + 5.0 * Sin(m - ms) -
                    5.0 * Sin(2.0 * (f - l) + omega - ms) - 5.0 * Sin(omega - 2.0 * l) - 5.0 * Sin(2.0 * (m + f) + omega) + 4.0 * Sin(2.0 * (m - l) + omega) + 4.0 * Sin(ms + 2.0 * (f - l) + omega) +
                    4.0 * Sin(m - 2.0 * f) - 4.0 * Sin(m - l) - 4.0 * Sin(ms - 2.0 * l) - 4.0 * Sin(l) + 3.0 * Sin(m + 2.0 * f) - 3.0 * Sin(2.0 * (f + omega - m)) - 3.0 * Sin(m - l - ms) -
                    3.0 * Sin(ms + m) - 3.0 * Sin(m + 2.0 * (f + omega) - ms) - 3.0 * Sin(2.0 * (l + f + omega) - ms - m) - 3.0 * Sin(3.0 * m + 2.0 * (f + omega)) - 3.0 * Sin(2.0 * (l + f + omega) - ms)) / 36000000.0

            Return nutationInLongitude

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' On error the function's current value is returned, which is 0 unless the sum had
            ' already been assigned.
            Return nutationInLongitude
        End Try
    End Function
End Module
End Namespace
