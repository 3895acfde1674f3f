' Computes mean and apparent sidereal time, in degrees, at Greenwich and at a given longitude, for
' a UT date and a clock string. Mean values come from a linear formula in days since J2000.0. The
' apparent values add the nutation in longitude times the cosine of the obliquity, taken from
' obliquityOfEcliptic and nutationInLongitude.
Option Explicit On

Imports System.Math

Namespace ValviMex
Public Module siderialtime


    Public Sub calcSiderialTime(pUTCDate As Date, pUT As String, pLong As Double, ByRef pGMST As Double, ByRef pLMST As Double, ByRef pApparentGMST As Double, ByRef pApparentLMST As Double)

        Try
            Dim lTime As DateTime
            Dim lT As Double
            Dim lJ As Double
            Dim lUTAsDecimal As Double
            Dim lUTC As String
            Dim lNutation As Double
            Dim lEpsilon0 As Double
            Dim lJulian As Double

            lUTC = Trim(pUT)
            ' "HH:mm" is padded to "HH:mm:ss"; any other format makes ParseExact throw, and the
            ' catch reports it, leaving the outputs unassigned by the caller's values.
            If lUTC.Length = 5 Then
                lUTC = lUTC & ":00"
            End If

            ' create a date format and parse to it
            lTime = DateTime.ParseExact(lUTC, "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

            ' Days from J2000.0 at 0h of the date: 2000-01-01 gives 734000 − 3500 + 30 + 1 −
            ' 730531.5 = −0.5, so noon that day is 0.
            lJ = 367 * pUTCDate.Year - Int((7 * (pUTCDate.Year + Int((pUTCDate.Month + 9) / 12))) / 4) + Int((275 * pUTCDate.Month) / 9) + pUTCDate.Day - 730531.5
            lUTAsDecimal = lTime.Hour + (lTime.Minute / 60) + (lTime.Second / 3600)
            lJulian = lJ + (lUTAsDecimal / 24)

            ' 360.98564736629° per day is one full turn plus the daily sidereal gain; range0to360
            ' wraps each result.
            pGMST = 280.46061837 + (360.98564736629 * (lJulian))
            pGMST = range0to360(pGMST)

            pLMST = 280.46061837 + 360.98564736629 * (lJulian) + pLong
            pLMST = range0to360(pLMST)


            lT = (lJulian) / 36525.0

            ' The apparent values start equal to the mean ones and receive the correction further
            ' down.
            pApparentGMST = 280.46061837 + 360.98564736629 * (lJulian)
            pApparentGMST = range0to360(pApparentGMST)

            pApparentLMST = 280.46061837 + 360.98564736629 * (lJulian) + pLong
            pApparentLMST = range0to360(pApparentLMST)


            ' nutation in longitude * cos(true obliquity of ecliptic)

            lJulian = CalcJulian(pUTCDate)

            lEpsilon0 = obliquityOfEcliptic(lJulian, gTypes.apparentOrMean.Apparent)
            lNutation = nutationInLongitude(lJulian + TimeToFractionOfDay(pUT))


            ' Nutation and obliquity are both in degrees; their product is added to both apparent
            ' results.
            lNutation = lNutation * Cos(lEpsilon0 * (PI / 180.0))
            pApparentGMST = pApparentGMST + lNutation
            pApparentLMST = pApparentLMST + lNutation


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Both 0 and 360 are accepted; 725 goes to 365 and then to 5.
    ''' </summary>
    Private Function range0to360(pVal As Double) As Double
        Try

            Dim lReturnValue As Double = 0.0
            lReturnValue = pVal
            Do Until lReturnValue <= 360
                lReturnValue = lReturnValue - 360
            Loop
            Do Until lReturnValue >= 0
                lReturnValue = lReturnValue + 360
            Loop
            Return lReturnValue

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return 0.0

        End Try
    End Function
End Module
End Namespace
