Namespace ValviMex
Public Module FK5Coordinates

    ' Correction α of the FK5 system to the FK4 system of right ascension. 
    ' α' = α – 0.09033 arcsec + 0.03916 arcsec • ( cos α + sin α) • tan δ
    Public Function FK5Longitude(pAtJDE As Double, pLngDeg As Double, pLatDeg As Double) As Double
        Try
            ' T counts Julian centuries of 36525 days from JD 2451545; for example, JDE 2488070
            ' gives T = 1.0.
            Dim lT As Double = (pAtJDE - 2451545) / 36525.0
            Const lDegToRadians As Double = Math.PI / 180.0#
            Dim lC As Double
            Dim lPhi As Double

            lPhi = pLatDeg * lDegToRadians
            lC = (pLngDeg - 1.397 * lT - 0.00031 * lT * lT) * lDegToRadians

            ' The arcsecond terms are divided by 3600, so the correction comes back in degrees. It
            ' is added to the right ascension by the caller.
            Return ((-0.09033 + 0.03916 * (Math.Cos(lC) + Math.Sin(lC)) * Math.Tan(lPhi)) / 3600)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return 0.0
        End Try
    End Function

    ' Correction δ ' of the FK5 system to the FK4 system of declination. 
    Public Function FK5Latitude(pAtJDE As Double, pLngDeg As Double) As Double
        Try
            Dim lT As Double = (pAtJDE - 2451545) / 36525.0
            Const lDegToRadians As Double = Math.PI / 180.0#
            Dim lC As Double

            lC = (pLngDeg - 1.397 * lT - 0.00031 * lT * lT) * lDegToRadians

            ' This is the declination correction, also in degrees. Unlike the longitude term it
            ' has no tangent factor.
            Return (0.03916 * (Math.Cos(lC) - Math.Sin(lC)) / 3600)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return 0.0
        End Try
    End Function
End Module
End Namespace
