''' <summary>
''' Day numbers are counted from 1900 January 0.5 (JD 2415020), so a day number is the Julian date
''' less 2415020.
''' </summary>
Public Class Calendar

    Private Const JulianEpoch1900 As Double = 2415020.0

    ''' <summary>
    ''' pDay may carry a fraction of a day; dates from 1582 October 15 on are Gregorian.
    ''' </summary>
    Public Function JulianIAUDate(ByVal pDay As Double, ByVal pMonth As Integer, ByVal pYear As Integer) As Double
        Dim y As Integer = pYear
        Dim m As Integer = pMonth
        Dim b As Double = 0

        If m < 3 Then
            y = y - 1
            m = m + 12
        End If
        If pYear * 10000.0 + pMonth * 100.0 + pDay >= 15821015 Then
            b = 2 - Int(y / 100) + Int(Int(y / 100) / 4)
        End If

        Return Int(365.25 * (y + 4716)) + Int(30.6001 * (m + 1)) + pDay + b - 1524.5 - JulianEpoch1900
    End Function

    ''' <summary>
    ''' The inverse of JulianIAUDate: pDay keeps the fraction of the day.
    ''' </summary>
    Public Sub JulianToCalendarDate(ByVal pDayNumber As Double, ByRef pYear As Integer, ByRef pMonth As Integer, ByRef pDay As Double)
        Dim jd As Double = pDayNumber + JulianEpoch1900 + 0.5
        Dim z As Double = Int(jd)
        Dim f As Double = jd - z
        Dim a As Double = z
        Dim alpha, b, c, d, e As Double

        If z >= 2299161 Then
            alpha = Int((z - 1867216.25) / 36524.25)
            a = z + 1 + alpha - Int(alpha / 4)
        End If
        b = a + 1524
        c = Int((b - 122.1) / 365.25)
        d = Int(365.25 * c)
        e = Int((b - d) / 30.6001)

        pDay = b - d - Int(30.6001 * e) + f
        pMonth = CInt(If(e < 14, e - 1, e - 13))
        pYear = CInt(If(pMonth > 2, c - 4716, c - 4715))
    End Sub

    ''' <summary>
    ''' Local hours from UT hours, the zone's hours and the daylight-saving hour, wrapped into 0..24.
    ''' </summary>
    Public Function UtToLocal(ByVal pUT As Double, ByVal pTZ As Double, ByVal pDS As Integer) As Double
        Dim lLocal As Double = pUT + pTZ + pDS
        Return lLocal - 24 * Int(lLocal / 24)
    End Function

End Class
