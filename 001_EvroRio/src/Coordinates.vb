''' <summary>
''' Converts between horizontal (altitude/azimuth) and equatorial (RA/Dec) coordinates. AltAzToRaDec
''' does its conversion directly with spherical trigonometry. GetAltAzData instead passes each hour
''' of a day to EvroRio.RADecToAltAz and gathers the azimuth and altitude into a 24-row table, after
''' converting latitude to radians with EvroRio.Calculations. Both helper objects are created once
''' in the constructor and reused. CalcJulianLongDate turns a calendar date into a Julian Date,
''' using CalcITG for its integer parts.
''' </summary>
Public Class Coordinates

    Private ReadOnly calc As EvroRio.Calculations
    Private ReadOnly radec As EvroRio.RADecToAltAz

    Public Sub New()
        calc = New EvroRio.Calculations
        radec = New EvroRio.RADecToAltAz

    End Sub

    ''' <summary>
    ''' Angles come in as degrees and pLST as hours. The results come back through pDec in degrees
    ''' and pRA in hours, kept between 0 and 24. Dec comes from sin(dec) = sin(alt)sin(lat) +
    ''' cos(alt)cos(lat)cos(az), and the hour angle then comes from atan2.
    ''' </summary>
    Public Sub AltAzToRaDec(ByVal pAltitude As Single, pAzimuth As Single, ByVal pLatitude As Single, ByVal pLST As Single, ByRef pRA As Single, ByRef pDec As Single)
        Dim d1 As Single
        d1 = CSng(Math.Asin(Math.Sin((pAltitude * CSng(Math.PI / 180))) * Math.Sin((pLatitude * CSng(Math.PI / 180))) + _
                             Math.Cos((pAltitude * CSng(Math.PI / 180))) * Math.Cos((pLatitude * CSng(Math.PI / 180))) * _
                             Math.Cos((pAzimuth * CSng(Math.PI / 180)))))
        pDec = d1 * CSng(180.0 / Math.PI)

        Dim X As Single
        X = CSng(Math.Atan2(-Math.Sin((pAzimuth * CSng(Math.PI / 180))) * Math.Cos((pAltitude * CSng(Math.PI / 180))) / Math.Cos((pDec * CSng(Math.PI / 180))), _
                            (Math.Sin((pAltitude * CSng(Math.PI / 180))) - Math.Sin((pDec * CSng(Math.PI / 180))) * Math.Sin((pLatitude * CSng(Math.PI / 180)))) / _
                            (Math.Cos((pDec * CSng(Math.PI / 180))) * Math.Cos((pLatitude * CSng(Math.PI / 180))))) * (180 / Math.PI))
        ' Converts the hour angle from degrees to hours at 15 degrees per hour, then takes RA as
        ' LST minus the hour angle. For example, alt 90 gives dec equal to the latitude and an
        ' hour angle of 0, so RA equals LST.
        X = X / 15
        pRA = pLST - (X Mod 360)
        If pRA >= 24 Then pRA = pRA - 24.0
        If pRA < 0 Then pRA = pRA + 24.0

    End Sub

    Public Function GetAltAzData(ByVal pDateTime As Date, ByVal pRA As Double, ByVal pDec As Double, ByVal pTZ As Integer, ByVal pDS As Integer _
                                 , pLatitude As Double, pLongitude As Double) As Array
        Dim i As Integer
        Dim gmonth, gyear As Long
        Dim glday As Long
        Dim Dec, Alt, Az, LCT, RATF As Double
        Dim TimeZone, DS As Integer
        Dim geoLong As Double
        Dim geoLat As Double
        Dim values As Array
        ' One row per hour, 0 to 23. Column 0 holds the hour, column 1 the azimuth and column 2
        ' the altitude, all as Single.
        values = Array.CreateInstance(GetType(System.Single), 24, 3)
        DS = pDS
        TimeZone = pTZ
        geoLong = pLongitude
        geoLat = pLatitude
        glday = pDateTime.Day
        gmonth = pDateTime.Month
        gyear = pDateTime.Year
        ' Only latitude is converted to radians before the call; longitude is passed unchanged.
        ' The RATF, Dec and LCT outputs are overwritten each hour and never returned.
        geoLat = calc.DegreesToRads(geoLat)
        For i = 0 To 23
            radec.CalcRaDecToAltAz(pRA, pDec, geoLong, geoLat, glday, gmonth, gyear, i, DS, TimeZone, RATF, Dec, LCT, Alt, Az)
            values.SetValue(i, i, 0)
            values.SetValue(Convert.ToSingle(Az), i, 1)
            values.SetValue(Convert.ToSingle(Alt), i, 2)
        Next
        Return values
    End Function


    Private Function CalcJulianLongDate(pdate As Date) As Double
        Dim jdate As Double
        Try
            Dim JDA, D, M, y, A, X, W, B, C, JDB, JDC As Double
            D = pdate.Day
            M = pdate.Month
            y = pdate.Year
            A = 0
            X = M
            W = y
            B = 0
            If W < 0 Then W = W + 1
            If M < 3 Then
                X = M + 12
                W = W - 1
            End If
            ' The Gregorian correction B applies only from 15 October 1582 onward; earlier dates
            ' keep B at 0.
            If y < 1582 Or y = 1582 And M < 10 Or y = 1582 And M = 10 And D < 15 Then
            Else
                C = Int(W / 100)
                B = 2 - C + (Int(C / 4))
            End If
            If W < 0 Then
                JDA = 365.25 * W - 0.75
                JDB = CalcITG(JDA, CInt(A)) - 694025
            Else
                JDB = Int(365.25 * W) - 694025
            End If
            JDC = Int(30.6001 * (X + 1))
            ' Worked example for 2000-01-01: X is 13, W is 1999, B is -13, JDB is 36109 and JDC is
            ' 428, giving 2451544.5.
            jdate = B + JDB + JDC + D - 0.5 + 2415020
        Catch ex As Exception
            ' If anything throws, the message is reported and 0 is returned, because jdate was
            ' never assigned.
            ValrilinMsg.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
        Return jdate
    End Function
    ''' <summary>
    ''' When pFlag0 is 0, as CalcJulianLongDate passes, this reduces to Int(pW), the floor. With a
    ''' flag of 1, negative non-integers move toward zero instead: -2.3 gives -3 + 1 = -2.
    ''' </summary>
    Private Function CalcITG(pW As Double, pFlag0 As Integer) As Double
        CalcITG = Int(pW) + pFlag0 * Math.Sign(pW) * Int((Math.Sign(pW) - 1) / 2) * Math.Sign(pW - Int(pW))
    End Function
End Class
