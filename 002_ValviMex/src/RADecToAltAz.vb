' Converts an object's right ascension and declination to altitude and azimuth for a place and a
' local clock time. RADecToAltaz runs a chain of three steps. lctToLst turns local time into UT
' and Greenwich sidereal time, hrang turns those and the longitude into an hour angle, and eqhor
' rotates by latitude. getAltAzData repeats this for each whole hour of one day into a 24-row
' table. Hour values are kept in 0 to 24 by adding or subtracting 24 repeatedly.
Option Explicit On

Imports System.Math
Imports EvroRio

Namespace ValviMex
Public Module RADecToAltAz
    ''' <summary>
    ''' pra is in hours and pdec in degrees, pgl is longitude in degrees and pgp is latitude already
    ''' in radians; put, pgst and plst return UT, Greenwich and local sidereal time in hours.
    ''' </summary>
    Public Sub RADecToAltaz(pds As Integer, ptz As Integer, pgl As Double, pgp As Double, pdt As Date, ptm As Double, ByRef put As Double, ByRef pgst As Double, ByRef plst As Double, pra As Double, pdec As Double, ByRef palt As Double, ByRef paz As Double)

        Dim j As Double
        Dim x As Double, y As Double
        Dim d As Long, jj As Long
        Dim dumDouble As Double

        Try

            Dim lCalc As New Calculations

            lctToLst(pds, ptz, pgl, pdt, ptm, put, pgst, plst)

            hrang(pra, pgst, pgl, x)

            lCalc.DecimalToHMS(x, jj, d, dumDouble)
            lCalc.DecimalToHMS(pdec, jj, d, dumDouble)

            y = pdec * (PI / 180.0)

            ' The hour angle from hrang is in hours, so ×15 gives degrees before the radian step;
            ' x and j then receive azimuth and altitude in radians.
            eqhor(x * 15 * (PI / 180.0), y, pgp, x, j)

            palt = j * (180.0 / PI)
            paz = x * (180.0 / PI)

        Catch ex As Exception
            ' Errors are reported and swallowed, leaving palt and paz as the caller passed them.
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub


    Private Sub lctToLst(pds As Integer, ptz As Integer, pgl As Double, pdt As Date, ptm As Double, ByRef put As Double, ByRef psg As Double, ByRef ptl As Double)
        Try
            Dim lTest As Double
            Dim d As Double, c As Double, ut As Double, sg As Double

            ' d is the day count from JD 2415020 to the date, floored so it ends in .5; sg turns
            ' it into centuries minus one.
            d = Int(CalcJulian(pdt) - 2415020 - 0.5) + 0.5
            sg = d / 36525 - 1
            lTest = sg * (0.0513366 + sg * (0.00002586222 - sg * 0.000000001722))
            c = 6.697374558 + (2400 * (sg - ((pdt.Year - 2000.0) / 100)))
            ' ut becomes Greenwich sidereal time at 0h UT in hours, brought into 0 to 24.
            ut = lTest + c
            range0to24d(ut, d)

            lTest = ut
            ' Subtracting the daylight-saving and zone offsets from local hours gives UT, e.g. 22
            ' − 1 − 2 = 19.
            ut = ptm - pds - ptz

            range0to24d(ut, d)

            put = ut
            sg = lTest
            ' When UT wrapped across midnight, d is ±1 and the 0h value shifts by 0.0657098244 h,
            ' which is 24 × 0.002737908, the daily excess of the rate used on the next line.
            If d = 1 Then sg = sg + 0.0657098244
            If d = -1 Then sg = sg - 0.0657098244
            ' Sidereal time runs 1.002737908 times as fast as UT, so elapsed UT is scaled before
            ' the 0h value is added.
            ut = (put * 1.002737908) + sg
            range0to24d(ut, d)

            psg = ut
            ut = psg + (pgl / 15)  ' Local Sidereal Time
            range0to24d(ut, d)

            ptl = ut
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub range0to24d(ByRef px As Double, ByRef pd As Double)
        Try
            ' ==> range0to24 -- reduces argument to between 0 and 24
            pd = 0
            Do Until (px >= 0)
                px = px + 24
                pd = -1
            Loop
            Do Until (px <= 24)
                px = px - 24
                pd = 1
            Loop
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Public Function getAltAzData(pDateTime As DateTime, pRA As Double, pDec As Double, pTZ As Integer, pDS As Integer, pLatitude As Double, pLongitude As Double) As Array

        Dim i As Integer
        Dim t_lat As Double
        Dim x, y, z, az, alt As Double

        Dim lReturnDoubleArray As Array

        Try

            ' Rows 0 to 23 hold the hour, the azimuth and the altitude in degrees, stored as
            ' Single.
            lReturnDoubleArray = Array.CreateInstance(GetType(Single), 24, 3)

            t_lat = pLatitude
            ' Converted here because RADecToAltaz passes pgp straight to the trigonometry in
            ' eqhor.
            t_lat = t_lat * (PI / 180)

            For i = 0 To 23 Step 1

                ' Hour i is used as local time; the UT and sidereal outputs land in x, y and z.
                RADecToAltaz(pDS, pTZ, pLongitude, t_lat, pDateTime, i, x, y, z, pRA, pDec, alt, az)

                lReturnDoubleArray.SetValue(i, i, 0)
                lReturnDoubleArray.SetValue(Convert.ToSingle(az), i, 1)
                lReturnDoubleArray.SetValue(Convert.ToSingle(alt), i, 2)

            Next i
            Return lReturnDoubleArray

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' Unlike the other members, this rethrows after reporting.
            Throw
        End Try


    End Function

    Private Sub eqhor(ByVal p_x As Double, ByVal p_y As Double, ByVal p_gp As Double, ByRef p_p As Double, ByRef p_q As Double)

        ' Convert Equatorial Coordinates (RA and DEC, expressed in Radians)
        ' measured for a given Geographic Latitude to (Az, Alt) Coordinates
        ' Output coordinates expressed in Radians


        Try
            Dim sin_gp As Double, cos_gp As Double, sin_y As Double, cos_y As Double
            Dim sin_x As Double, cos_x As Double, sin_q As Double, cos_q As Double
            Dim p As Double
            Dim zp2 As Double
            Dim cos_p As Double

            cos_gp = Cos(p_gp)
            sin_gp = Sin(p_gp)

            p = PI * 2.0#

            sin_y = Sin(p_y)
            cos_y = Cos(p_y)

            sin_x = Sin(p_x)
            cos_x = Cos(p_x)

            ' sin alt = sin dec · sin lat + cos dec · cos lat · cos H.
            sin_q = sin_y * sin_gp + cos_y * cos_gp * cos_x

            p_q = Asin(sin_q)

            cos_q = Cos(p_q)

            cos_p = cos_gp * cos_q

            ' compute azimuth
            If cos_p < 1.0E-10 Then cos_p = 0.0000000001

            zp2 = (sin_y - sin_gp * sin_q) / cos_p

            ' Acos gives an azimuth from north of 0 to π; when sin H > 0 the object is west of the
            ' meridian, so the azimuth is reflected to 2π − A.
            p_p = Acos(zp2)
            If sin_x > 0.0 Then
                p_p = p - p_p
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub    ' eqhor() 

    Private Sub hrang(ByVal p_x As Double, ByVal p_sg As Double, ByVal p_gl As Double, ByRef p_p As Double)

        ' Convert Right Ascension to Hour Angle
        '
        ' Inputs:
        '   p_x     = RA expressed in Hours
        '   p_sg    = Greenwich Apparent Sidereal Time, expressed in hours
        '   p_gl    = Geographic Longitude, expressed in degrees
        '             Please note that p_gl > 0 for Westerly longitudes
        '
        ' Output:
        '   P_p     = Hour Angle expressed in hours.
        Try
            ' Local sidereal time is formed and wrapped, then RA is subtracted and wrapped again:
            ' LST 2 h and RA 5 h give −3, which becomes 21 h.
            p_p = p_sg + (p_gl / 15)

            Do Until (p_p <= 24)
                p_p = p_p - 24
            Loop

            Do Until (p_p >= 0)
                p_p = p_p + 24
            Loop

            p_p = p_p - p_x

            Do Until (p_p <= 24)
                p_p = p_p - 24
            Loop

            Do Until (p_p >= 0)
                p_p = p_p + 24
            Loop

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub    ' hrang() 
End Module
End Namespace
