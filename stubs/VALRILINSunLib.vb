' Stand-in for the maker's VALRILINSunLib, which can't be had: the Sun's rise and set for a day and
' place, worked out with the almanac sunrise algorithm (zenith angle, mean anomaly, true longitude).
Imports System.Math

Namespace VALRILINSunLib

    Public Class SunEvent
        Public eventTimeHrs As Integer
        Public eventTimeMins As Integer
        Public eventTimeStr As String
    End Class

    Public Class Sun
        Public HorizonSunRise As New SunEvent
        Public HorizonSunSet As New SunEvent
        Public AstroSunRise As New SunEvent
        Public AstroSunSet As New SunEvent

        Private ReadOnly rs As New RiseSet

        ''' <summary>
        ''' pLongitude and pLatitude in signed degrees, east and north positive; the times are local
        ''' clock times for pTZHours plus pDST.
        ''' </summary>
        Public Sub SunRiseSet(pDate As Date, pDST As Integer, pTZHours As Double, pLongitude As Double, pLatitude As Double)
            FillEvent(HorizonSunRise, pDate, pDST, pTZHours, pLongitude, pLatitude, gTypes.sunZenithStandard, gTypes.riseOrSet.rise)
            FillEvent(HorizonSunSet, pDate, pDST, pTZHours, pLongitude, pLatitude, gTypes.sunZenithStandard, gTypes.riseOrSet.sets)
            FillEvent(AstroSunRise, pDate, pDST, pTZHours, pLongitude, pLatitude, gTypes.sunZenithAstronomical, gTypes.riseOrSet.rise)
            FillEvent(AstroSunSet, pDate, pDST, pTZHours, pLongitude, pLatitude, gTypes.sunZenithAstronomical, gTypes.riseOrSet.sets)
        End Sub

        Private Sub FillEvent(pEvent As SunEvent, pDate As Date, pDST As Integer, pTZHours As Double, pLongitude As Double, pLatitude As Double, pZenith As Double, pRiseOrSet As gTypes.riseOrSet)
            Dim lHours As Double = rs.CalcSunEvent(pDate, pLatitude, pLongitude, pZenith, pRiseOrSet, pTZHours + pDST)
            If Double.IsNaN(lHours) Then
                pEvent.eventTimeHrs = 0
                pEvent.eventTimeMins = 0
                pEvent.eventTimeStr = If(pRiseOrSet = gTypes.riseOrSet.rise, "No rise", "No set")
            Else
                Dim lMinutes As Integer = CInt(Round(lHours * 60)) Mod 1440
                pEvent.eventTimeHrs = lMinutes \ 60
                pEvent.eventTimeMins = lMinutes Mod 60
                pEvent.eventTimeStr = pEvent.eventTimeHrs.ToString("00") & ":" & pEvent.eventTimeMins.ToString("00")
            End If
        End Sub
    End Class

    Public Class RiseSet
        ''' <summary>
        ''' The local hour (0..24) at which the Sun's centre reaches pZenith degrees on pDate, or NaN
        ''' when it does not reach it that day.
        ''' </summary>
        Public Function CalcSunEvent(pDate As Date, pLatitude As Double, pLongitude As Double, pZenith As Double, pRiseOrSet As gTypes.riseOrSet, pLocalOffsetHours As Double) As Double
            Const Rad As Double = PI / 180
            Dim lngHour As Double = pLongitude / 15
            Dim t As Double = pDate.DayOfYear + (If(pRiseOrSet = gTypes.riseOrSet.rise, 6, 18) - lngHour) / 24
            Dim m As Double = 0.9856 * t - 3.289
            Dim l As Double = Wrap(m + 1.916 * Sin(m * Rad) + 0.02 * Sin(2 * m * Rad) + 282.634, 360)
            Dim ra As Double = Wrap(Atan(0.91764 * Tan(l * Rad)) / Rad, 360)
            ra = (ra + Floor(l / 90) * 90 - Floor(ra / 90) * 90) / 15
            Dim sinDec As Double = 0.39782 * Sin(l * Rad)
            Dim cosDec As Double = Cos(Asin(sinDec))
            Dim cosH As Double = (Cos(pZenith * Rad) - sinDec * Sin(pLatitude * Rad)) / (cosDec * Cos(pLatitude * Rad))
            If cosH > 1 OrElse cosH < -1 Then Return Double.NaN
            Dim h As Double = Acos(cosH) / Rad
            If pRiseOrSet = gTypes.riseOrSet.rise Then h = 360 - h
            Dim ut As Double = h / 15 + ra - 0.06571 * t - 6.622 - lngHour
            Return Wrap(ut + pLocalOffsetHours, 24)
        End Function

        Private Shared Function Wrap(pValue As Double, pRange As Double) As Double
            Return pValue - pRange * Floor(pValue / pRange)
        End Function
    End Class

End Namespace
