' Computes the obliquity of the ecliptic in degrees for a Julian date. The mean value comes from a
' polynomial in arcseconds with ten powers of u. For the apparent value, calcNutation supplies the
' nutation in obliquity, already in degrees, and it is added on.
Option Explicit On

Namespace ValviMex
Public Module Obliquity
    
    ' Obliquity of the Ecliptic
    ' Chapter 22, formula 22.2, p147
    '
    Public Function obliquityOfEcliptic( _
            pJulianDate As Double, pApparentOrMean As gTypes.apparentOrMean) As Double

        Dim lReturnValue As Double
        Dim u As Double
        Dim v As Double
        Dim lPower As Double
        Dim lNutationInObliquity As Double

        Try

            lReturnValue = 0.0

            ' formula 22.2 uses mean epoch JDE2000.0
            u = (pJulianDate - 2451545.0) / 3652500.0

            ' u counts units of 10000 Julian years from J2000.0, and lPower rises one power per
            ' step up to u^10; at JD 2451545, u = 0 and v = 84381.448″, about 23.4393°.
            v = 84381.448 - 4680.93 * u
            lPower = u * u
            v = v - 1.55 * lPower
            lPower = lPower * u
            v = v + 1999.25 * lPower
            lPower = lPower * u
            v = v - 51.38 * lPower
            lPower = lPower * u
            v = v - 249.67 * lPower
            lPower = lPower * u
            v = v - 39.05 * lPower
            lPower = lPower * u
            v = v + 7.12 * lPower
            lPower = lPower * u
            v = v + 27.87 * lPower
            lPower = lPower * u
            v = v + 5.79 * lPower
            lPower = lPower * u
            v = v + 2.45 * lPower
            lPower = lPower * u

            ' this is in seconds / convert to decimal degrees
            v = v / 3600.0

            If pApparentOrMean = gTypes.apparentOrMean.Mean Then
                Return v
            End If

            ' Any pApparentOrMean other than Mean gets the nutation term.
            lNutationInObliquity = calcNutation(pJulianDate)

            Return lNutationInObliquity + v

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            ' On error the result is 0 rather than an angle.
            Return lReturnValue
        End Try


    End Function

End Module
End Namespace
