Public Class Calculations

    Public Function DegreesToRads(ByVal pDegrees As Double) As Double
        Return pDegrees * Math.PI / 180.0
    End Function

    ''' <summary>
    ''' Hours (or degrees), minutes and seconds to a decimal value; the sign is left to the caller.
    ''' </summary>
    Public Function HmsToDecimal(ByVal pH As Double, ByVal pM As Double, Optional ByVal pS As Double = 0) As Double
        Return pH + pM / 60.0 + pS / 3600.0
    End Function

    ''' <summary>
    ''' Splits a decimal value into whole hours, whole minutes and seconds.
    ''' </summary>
    Public Sub DecimalToHMS(ByVal pValue As Double, ByRef pH As Long, ByRef pM As Long, ByRef pS As Double)
        Dim lMinutes As Double
        ' Rounding to 9 places keeps a value such as 10.9999999999 minutes from losing a minute.
        pH = CLng(Fix(Math.Round(pValue, 9)))
        lMinutes = (pValue - pH) * 60.0
        pM = CLng(Fix(Math.Round(lMinutes, 9)))
        pS = (lMinutes - pM) * 60.0
    End Sub

End Class
