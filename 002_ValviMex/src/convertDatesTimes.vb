Imports System.Globalization

Namespace ValviMex
''' <summary>
''' Routines that run inside Try report any failure to UtlErr with their own method name and then
''' rethrow it, so callers still receive the exception; the others let exceptions pass straight
''' through.
''' </summary>
Public Module convertDatesTimes

    Public Function ConvertHourAngleToHMS(ByVal pHA As Double) As String

        Dim lSec As Double
        Dim l_TimeSpan As TimeSpan
        Dim UtlStr0 As String
        Dim sign As String
        ' Each degree of hour angle is 240 seconds, because 360 degrees span 86,400 seconds; e.g.
        ' pHA = -22.5 gives 5400 seconds and the text "-01h 30m 00s".
        lSec = Math.Abs(pHA) * 240

        If pHA >= 0 Then
            sign = ""
        Else
            sign = "-"
        End If

        l_TimeSpan = TimeSpan.FromSeconds(lSec)
        ' Only the Hours, Minutes and Seconds parts are printed, so whole days drop out and 360
        ' degrees or more wraps back to 00h; the milliseconds are added to the seconds before the
        ' "0#" format rounds them.
        UtlStr0 = sign & l_TimeSpan.Hours.ToString("0#", CultureInfo.InvariantCulture) & "h " &
                         l_TimeSpan.Minutes.ToString("0#", CultureInfo.InvariantCulture) & "m " &
                         (l_TimeSpan.Seconds +
                          l_TimeSpan.Milliseconds / 1000).ToString("0#", CultureInfo.InvariantCulture) & "s"

        Return UtlStr0
    End Function

    Public Function ConvertDegreesToDMS(ByVal pDegs As Double) As String
        Try

            Dim lDMS As String = ""
            Dim iDegrees As Integer = 0
            Dim f1 As Single = 0
            Dim f2 As Single = 0
            Dim sDMS As String

            ' Fix truncates toward zero, so the minute and second fractions keep the sign of
            ' pDegs; e.g. -0.5 gives 0 degrees and f1 = -30, which is why the sign comes from
            ' pDegs and every part is printed as an absolute value.
            iDegrees = CInt(Fix(pDegs))
            f1 = (pDegs - iDegrees) * 60
            f2 = (f1 - Fix(f1)) * 60
            ' Seconds that print as 60 carry into the minutes, and 60 minutes into the degrees.
            If Math.Abs(f2) >= 59.5 Then f2 = 0 : f1 = Fix(f1) + Math.Sign(pDegs)
            ' Example: 10.99999 gives f1 near 59.9994 and f2 near 59.96, so f2 becomes 0 and f1
            ' becomes 60, and this line then turns the result into 11 degrees 00' 00".
            If Math.Abs(f1) >= 60 Then f1 = 0 : iDegrees = iDegrees + Math.Sign(pDegs)

            If pDegs >= 0 Then
                lDMS = "+"
            Else
                lDMS = "-"
            End If

            sDMS = lDMS & CStr(Math.Abs(iDegrees)) & CStr(Chr(186)) & " " _
                   & Format(Math.Abs(Fix(f1)), "00") & "' " _
                   & Format(Math.Abs(f2), "00") & """"

            Return sDMS 'string returned 
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function

    Public Function convertSecondsToHMS(ByVal pSeconds As Double) As String
        Try

            Dim sign As String = ""

            If pSeconds >= 0 Then
                sign = ""
            Else
                sign = "-"
                pSeconds = -pSeconds
            End If

            Dim l_TimeSpan As TimeSpan = TimeSpan.FromSeconds(pSeconds)
            ' Days and fractions of a second are dropped; e.g. -3725.9 gives "-01:02:05" and 90000
            ' gives "01:00:00".
            convertSecondsToHMS = sign & l_TimeSpan.Hours.ToString("0#", CultureInfo.InvariantCulture) & ":" &
                     l_TimeSpan.Minutes.ToString("0#", CultureInfo.InvariantCulture) & ":" &
                     l_TimeSpan.Seconds.ToString("0#", CultureInfo.InvariantCulture)


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Accepts H:mm, HH:mm, H:mm:ss or HH:mm:ss with an optional leading minus; e.g. "-7:30"
    ''' becomes "7:30:00", then "07:30:00", giving 27000 / 86400 = 0.3125, returned as -0.3125.
    ''' </summary>
    Public Function TimeToFractionOfDay(pTime As String) As Double
        If pTime Is Nothing Then Throw New ArgumentNullException(NameOf(pTime))

        Dim isNegative As Boolean = False
        Dim dateTimeString As String = Trim(pTime)

        If Left(dateTimeString, 1) = "-" Then
            dateTimeString = Right(dateTimeString, dateTimeString.Length - 1)
            isNegative = True
        End If

        ' Pad if just "HH:mm" or "H:mm"
        If dateTimeString.Length <= 5 Then
            dateTimeString = dateTimeString & ":00"
        End If

        'we need a two digit string for the 'HH:mm:ss' format 
        If dateTimeString.Substring(1, 1) = ":" Then
            dateTimeString = "0" & dateTimeString
        End If

        ' Anything that still does not match HH:mm:ss exactly, such as an hour above 23 or a
        ' one-digit minute, makes ParseExact throw a FormatException.
        Dim dt As DateTime = DateTime.ParseExact(dateTimeString, "HH:mm:ss", CultureInfo.InvariantCulture)
        Dim dayFraction = (dt.Hour * 3600 + dt.Minute * 60 + dt.Second) / (24 * 3600)

        If isNegative = True Then
            dayFraction = -dayFraction
        End If

        ' Return the double 
        Return dayFraction
    End Function

    ''' <summary>
    ''' Only the day, month and year of pdate are read, so the time of day is ignored and the result
    ''' always ends in .5, the Julian Day at midnight.
    ''' </summary>
    Public Function CalcJulian(pdate As Date) As Double
        Try

            Dim lDay, lMonth, lYear, lFlag0, lMonth0, lYear0, lN1, lA, lDayJulian, lCenturies As Object

            With pdate
                lDay = .Day
                lMonth = .Month
                lYear = .Year
            End With

            lFlag0 = 0
            lDayJulian = 0
            lMonth0 = lMonth
            lYear0 = lYear
            lA = 0

            If lYear0 < 0 Then
                lYear0 = lYear0 + 1
            End If
            ' January and February count as months 13 and 14 of the previous year, which puts any
            ' leap day at the end of the counted year.
            If lMonth < 3 Then
                lMonth0 = lMonth + 12
                lYear0 = lYear0 - 1
            End If

            If Not ((lYear < 1582) Or ((lYear = 1582) And (lMonth < 10)) Or ((lYear = 1582) And (lMonth = 10) And (lDay < 15))) Then
                lCenturies = Int(lYear0 / 100)
                lA = 2 - lCenturies + Int(lCenturies / 4)
            End If

            If lYear0 < 0 Then
                lN1 = CalcITG((365.25 * lYear0) - 0.75, lFlag0) - 694025
            Else
                lN1 = Int(365.25 * lYear0) - 694025
            End If

            lDayJulian = Int(30.6001 * (lMonth0 + 1))
            ' Example: 2000-01-01 gives lMonth0 = 13, lYear0 = 1999, lA = 2 - 19 + 4 = -13, lN1 =
            ' 730134 - 694025 = 36109 and lDayJulian = 428, so the result is 2451544.5.
            CalcJulian = CDbl(lA + lN1 + lDayJulian + lDay - 0.5) + 2415020

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' pDay may carry a fraction for the time of day; e.g. (1.5, 1, 2000) gives 2452653 + 428 + 1.5
    ''' - 13 - 1524.5 = 2451545.0. The month and year shift below changes only the local ByVal
    ''' copies.
    ''' </summary>
    Public Function julianDate(ByVal pDay As Double, ByVal pMonth As Integer, ByVal pYear As Integer) As Double
        '  Algorithm as given in Meeus, Astronomical Algorithms, Chapter 7, page 61
        '  Note that the formula only applies from October 1582. In other words
        '  it is not valid before the date 1582 October 15
        Dim A, b As Double

        If pMonth <= 2 Then
            pYear = pYear - 1
            pMonth = pMonth + 12
        End If
        A = Math.Floor(pYear / 100)
        b = 2 - A + Math.Floor(A / 4)

        julianDate = Math.Floor(365.25 * (pYear + 4716)) + Math.Floor(30.6001 * (pMonth + 1)) + pDay + b - 1524.5
    End Function

    Private Function CalcITG(pW As Double, pFlag0 As Integer) As Double
        ' With pFlag0 = 0, which is what CalcJulian passes, the correction term vanishes and the
        ' result is Int(pW), the largest whole number not above pW.
        CalcITG = Int(pW) + (pFlag0 * Math.Sign(pW) * Int((Math.Sign(pW) - 1) / 2) * Math.Sign(pW - Int(pW)))
    End Function

End Module

End Namespace
