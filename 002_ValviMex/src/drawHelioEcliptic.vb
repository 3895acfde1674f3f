Imports System.Globalization

Namespace ValviMex
''' <summary>
''' Renders a top-down chart of planet positions around the Sun onto an off-screen bitmap and hands
''' it to a PictureBox. The constructor creates the bitmap and its Graphics as a pair; each
''' circleClass call clears and redraws the whole image, placing each planet from the heliocentric
''' distance and longitude in the list it is given.
''' </summary>
Public Class drawHelioEcliptic

#Region "Private"

    Private Enum planetsOrbitDays
        mercury = 88
        venus = 225
        earth = 365
        mars = 687
        jupiter = 4332
        saturn = 10755
        uranus = 30687
        neptune = 60190
        pluto = 115320
    End Enum

    Private Enum planets
        mercury = 0
        venus = 1
        earth = 2
        mars = 3
        jupiter = 4
        saturn = 5
        uranus = 6
        neptune = 7
        pluto = 8
    End Enum

#End Region

#Region "Private data"

    ''' <summary>
    ''' Off-screen image that every drawing call targets through _mGraphics; the PictureBox sees it
    ''' only when circleClass assigns it to the box's Image at the end of a successful redraw.
    ''' </summary>
    Private _mImg As Bitmap
    Private _mGraphics As Graphics
    ''' <summary>
    ''' Gap in pixels kept between the image edge and both the axis ends and the scaled outermost
    ''' distance.
    ''' </summary>
    Private ReadOnly m_borderSize As Integer = 15
    ''' <summary>
    ''' Centre of the PictureBox in pixels, recomputed on every redraw; the axes cross here and
    ''' every planet position is measured from it.
    ''' </summary>
    Private m_xAxis_0_pt As Integer
    Private m_yAxis_0_pt As Integer
    Private m_halfWidth As Integer
    Private m_halfHeight As Integer
    Private m_OriginPoint As Point
    ''' <summary>
    ''' Distance that is scaled to reach from the centre to the border in the inner view; anything
    ''' farther out lands beyond the border or off the image.
    ''' </summary>
    Const g_InnerPlanetAUscale As Double = 1.8
    ''' <summary>
    ''' Divisor for the outer view; e.g. in a 400 x 400 box the usable radius is 185 px, giving 3.7
    ''' px per unit of distance, so a distance of 1 sits only 3.7 px from the centre.
    ''' </summary>
    Const g_OuterPlanetAUscale As Double = 50.0

    ''' <summary>
    ''' Images loaded once per instance from the project resources; drawPlanet and circleClass
    ''' centre them on their points.
    ''' </summary>
    Private ReadOnly sunImage As Bitmap = New Bitmap(My.Resources.Sun)
    Private ReadOnly sunSmallImage As Bitmap = New Bitmap(My.Resources.SunSmall)
    Private ReadOnly mercuryImage As Bitmap = New Bitmap(My.Resources.mercury)
    Private ReadOnly venusImage As Bitmap = New Bitmap(My.Resources.venus)
    Private ReadOnly earthImage As Bitmap = New Bitmap(My.Resources.earth)
    Private ReadOnly marsImage As Bitmap = New Bitmap(My.Resources.mars)
    Private ReadOnly jupiterImage As Bitmap = New Bitmap(My.Resources.Jupiter)
    Private ReadOnly saturnImage As Bitmap = New Bitmap(My.Resources.Saturn)
    Private ReadOnly uranusImage As Bitmap = New Bitmap(My.Resources.Uranus)
    Private ReadOnly neptuneImage As Bitmap = New Bitmap(My.Resources.Neptune)
    Private ReadOnly plutoImage As Bitmap = New Bitmap(My.Resources.pluto)

    Private ReadOnly Colour_axis As Color = Color.White

    Private ReadOnly m_axisFont As New Font("Arial", 12, FontStyle.Bold)
    Private ReadOnly m_planetFont As New Font("Arial", 8, FontStyle.Bold)

    Private ReadOnly m_brushAxisText As New SolidBrush(Colour_axis)

    Private ReadOnly axisPen As New Pen(Colour_axis, 1)

    Public Property mImg() As Bitmap
        Get
            Return _mImg
        End Get
        Set(ByVal value As Bitmap)
            _mImg = value
        End Set
    End Property

    Public Property mGraphics() As Graphics
        Get
            Return _mGraphics
        End Get
        Set(ByVal value As Graphics)
            _mGraphics = value
        End Set
    End Property

    ''' <summary>
    ''' Failures are passed to UtlErr and not rethrown, so a failed construction leaves mImg and
    ''' mGraphics as Nothing; the next circleClass call then fails at Clear and is reported by its
    ''' own handler.
    ''' </summary>
    Sub New(ByRef pbEcliptic As PictureBox)
        Try
            If pbEcliptic Is Nothing Then Throw New ArgumentNullException(NameOf(pbEcliptic))
            ' The bitmap keeps the size the box has now, while circleClass takes the centre from
            ' the box's size at drawing time.
            mImg = New Bitmap(pbEcliptic.Width, pbEcliptic.Height)
            mGraphics = Graphics.FromImage(mImg)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try
    End Sub

    ''' <summary>
    ''' Redraws the whole chart. pDrawInnerPlanetsOnly draws Mercury to Mars at the inner scale
    ''' beside the large Sun; pDrawOuterPlanetsOnly draws Jupiter to Pluto, plus Earth when
    ''' cbEclipticOuterPlanetsAndEarth is set, at the outer scale. If both flags are set, both
    ''' groups land on the same image, each at its own scale.
    ''' </summary>
    Sub circleClass(pDate As Date, pAllPlanets As List(Of planetList), ByRef pbEcliptic As PictureBox, pDrawInnerPlanetsOnly As Boolean _
                    , pDrawOuterPlanetsOnly As Boolean, pDrawAllPlanets As Boolean, cbEclipticOuterPlanetsAndEarth As Boolean)
        Try
            If pAllPlanets Is Nothing Then Throw New ArgumentNullException(NameOf(pAllPlanets))
            If pbEcliptic Is Nothing Then Throw New ArgumentNullException(NameOf(pbEcliptic))

            If pbEcliptic Is Nothing Then Throw New ArgumentNullException(NameOf(pbEcliptic))

            Dim lPlanetDistScale As Double
            Dim curPosPoint As Point

            ' Assigning Width / 2 to an Integer rounds half to even, so a 401-pixel width gives
            ' 200 and a 403-pixel width gives 202.
            m_halfWidth = pbEcliptic.Width / 2
            m_halfHeight = pbEcliptic.Height / 2

            m_xAxis_0_pt = pbEcliptic.Width / 2
            m_yAxis_0_pt = pbEcliptic.Height / 2

            m_OriginPoint = New Point(m_xAxis_0_pt, m_yAxis_0_pt)

            ' Clearing first erases the previous call's drawing, since the same bitmap and
            ' Graphics are reused on every redraw.
            mGraphics.Clear(Color.Black)

            'draw x amd y axis and also border
            mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt, m_yAxis_0_pt - m_halfHeight + m_borderSize)
            ' Each axis is a ray from the centre ending m_borderSize pixels short of the edge.
            mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt + m_halfWidth - m_borderSize, m_yAxis_0_pt)
            mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt, m_yAxis_0_pt + m_halfHeight - m_borderSize)
            mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt - m_halfWidth + m_borderSize, m_yAxis_0_pt)

            'axis text
            mGraphics.DrawString("0", m_axisFont, m_brushAxisText, m_xAxis_0_pt, (m_yAxis_0_pt - m_halfHeight) + m_borderSize)
            ' Labels mark the longitude at each axis end: 0 at the top, 90 on the left, 180 at the
            ' bottom and 270 on the right, matching the layout produced by FindPointOnCircle.
            mGraphics.DrawString("270", m_axisFont, m_brushAxisText, m_xAxis_0_pt + m_halfWidth - (m_borderSize * 2) - 15, m_yAxis_0_pt)
            mGraphics.DrawString("180", m_axisFont, m_brushAxisText, m_xAxis_0_pt, (m_yAxis_0_pt + m_halfHeight) - (m_borderSize * 2))
            mGraphics.DrawString("90", m_axisFont, m_brushAxisText, (m_xAxis_0_pt - m_halfWidth) + m_borderSize, m_yAxis_0_pt)

            mGraphics.DrawString(pDate.ToLongDateString, m_axisFont, m_brushAxisText, 10, 10)

            If pDrawInnerPlanetsOnly = True Then
                mGraphics.DrawImage(sunImage, CInt(m_halfWidth - (sunImage.Width / 2)), CInt(m_halfHeight - (sunImage.Height / 2)))
            Else
                mGraphics.DrawImage(sunSmallImage, CInt(m_halfWidth - (sunSmallImage.Width / 2)), CInt(m_halfHeight - (sunSmallImage.Height / 2)))
            End If

            If pDrawAllPlanets = True Then
                Dim lEarthDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Mercury")).helioEclipticDist
                Dim lPlutoDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Pluto")).helioEclipticDist
            End If

            If pDrawOuterPlanetsOnly = True Then
                Dim lEarthDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Saturn")).helioEclipticDist
                Dim lPlutoDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Pluto")).helioEclipticDist
            End If

            If pDrawInnerPlanetsOnly = True Then
                Dim lEarthDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Mercury")).helioEclipticDist
                Dim lPlutoDist As Double = pAllPlanets(FindListEntry(pAllPlanets, "Mars")).helioEclipticDist
            End If

            If pDrawInnerPlanetsOnly = True Then
                ' Pixels per unit of helioEclipticDist, chosen so a distance of
                ' g_InnerPlanetAUscale just reaches the border; e.g. a 400 x 300 box gives (150 -
                ' 15) / 1.8 = 75 px per unit.
                lPlanetDistScale = ((Math.Min(m_halfWidth, m_halfHeight)) - m_borderSize) / g_InnerPlanetAUscale
                'find orbit location of each planet using scale
                'mercury
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Mercury")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Mercury")).helioEclipticLong)

                ' The name passed to drawPlanet both selects the image and becomes the printed
                ' label beside the planet.
                drawPlanet("Mercury", curPosPoint)

                'venus
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Venus")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Venus")).helioEclipticLong)
                drawPlanet("Venus", curPosPoint)

                'earth
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Earth")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Earth")).helioEclipticLong)
                drawPlanet("Earth", curPosPoint)

                'mars
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Mars")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Mars")).helioEclipticLong)
                drawPlanet("Mars", curPosPoint)
            End If

            If pDrawOuterPlanetsOnly = True Then
                lPlanetDistScale = ((Math.Min(m_halfWidth, m_halfHeight)) - m_borderSize) / g_OuterPlanetAUscale

                ' Earth is optional here and drawn before the outer planets, so their images paint
                ' over it where they overlap.
                If cbEclipticOuterPlanetsAndEarth = True Then
                    'earth
                    curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Earth")).helioEclipticDist * lPlanetDistScale) _
                                          , pAllPlanets(FindListEntry(pAllPlanets, "Earth")).helioEclipticLong)
                    drawPlanet("Earth", curPosPoint)
                End If

                'jupiter
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Jupiter")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Jupiter")).helioEclipticLong)
                drawPlanet("Jupiter", curPosPoint)

                'saturn
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Saturn")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Saturn")).helioEclipticLong)
                drawPlanet("Saturn", curPosPoint)

                'uranus
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Uranus")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Uranus")).helioEclipticLong)
                drawPlanet("Uranus", curPosPoint)

                'neptune
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Neptune")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Neptune")).helioEclipticLong)
                drawPlanet("Neptune", curPosPoint)

                'pluto
                curPosPoint = FindPointOnCircle(m_OriginPoint, (pAllPlanets(FindListEntry(pAllPlanets, "Pluto")).helioEclipticDist * lPlanetDistScale) _
                                      , pAllPlanets(FindListEntry(pAllPlanets, "Pluto")).helioEclipticLong)
                drawPlanet("Pluto", curPosPoint)
            End If

            ' Reached only when every step above succeeded; an exception skips it, so the box
            ' keeps whatever image it showed before.
            pbEcliptic.Image = mImg

        Catch ex As Exception
            ' Errors are reported but not rethrown, so a failed redraw does not stop the caller.
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a longitude into screen coordinates on a circle of the given radius, with 0 at the top
    ''' and angles increasing anticlockwise through 90 on the left, 180 at the bottom and 270 on the
    ''' right. The angle is reduced to an offset within its quadrant, and the sine and cosine parts
    ''' are added or subtracted per quadrant, with screen Y growing downward.
    ''' </summary>
    Private Shared Function FindPointOnCircle(originPoint As Point, radius As Double, angleDegrees As Double) As Point
        Try
            Dim lAngle As Double = angleDegrees
            Dim xPoint As Double
            Dim yPoint As Double
            Dim tmpX As Double
            Dim tmpY As Double

            ' Example: 30 degrees gives lAngle = 60; with radius 100 the parts are y = 86.6 and x
            ' = 50, so from origin (200, 200) the point is (150, 113), up and to the left.
            If angleDegrees >= 0 And angleDegrees <= 90 Then
                lAngle = 90 - angleDegrees
            End If
            If angleDegrees > 90 And angleDegrees <= 180 Then
                lAngle = angleDegrees - 90
            End If
            If angleDegrees > 180 And angleDegrees <= 270 Then
                lAngle = angleDegrees - 180
            End If
            If angleDegrees > 270 Then
                lAngle = angleDegrees - 270
            End If

            yPoint = radius * Math.Sin(lAngle * (Math.PI / 180))
            xPoint = radius * Math.Cos(lAngle * (Math.PI / 180))

            If angleDegrees >= 0 And angleDegrees <= 90 Then
                tmpX = (originPoint.X - xPoint)
                tmpY = originPoint.Y - yPoint
            End If
            If angleDegrees > 90 And angleDegrees <= 180 Then
                tmpX = (originPoint.X - xPoint)
                tmpY = originPoint.Y + yPoint
            End If
            If angleDegrees > 180 And angleDegrees <= 270 Then
                ' In this quadrant the sine part moves X and the cosine part moves Y, so 180 lands
                ' straight below the origin and 270 straight to its right.
                tmpX = originPoint.X + yPoint
                tmpY = originPoint.Y + xPoint
            End If
            If angleDegrees > 270 Then
                tmpX = originPoint.X + xPoint
                tmpY = originPoint.Y - yPoint
            End If

            ' A negative angle matches no branch and leaves tmpX and tmpY at 0, giving the image's
            ' top-left corner; an exception likewise returns the default Point (0, 0).
            FindPointOnCircle = New Point(CInt(tmpX), CInt(tmpY))

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    ''' <summary>
    ''' Draws the matching image centred on pPnt, then the name 7 px to the right of the point. The
    ''' name is matched case-insensitively; an unknown name draws only the label.
    ''' </summary>
    Private Sub drawPlanet(pPlanetName As String, pPnt As Point)
        Try
            Select Case pPlanetName.ToUpper(CultureInfo.InvariantCulture)
                Case "MERCURY"
                    mGraphics.DrawImage(mercuryImage, CInt(pPnt.X - mercuryImage.Width / 2), CInt(pPnt.Y - mercuryImage.Height / 2))
                Case "VENUS"
                    mGraphics.DrawImage(venusImage, CInt(pPnt.X - venusImage.Width / 2), CInt(pPnt.Y - venusImage.Height / 2))
                Case "EARTH"
                    mGraphics.DrawImage(earthImage, CInt(pPnt.X - earthImage.Width / 2), CInt(pPnt.Y - earthImage.Height / 2))
                Case "MARS"
                    mGraphics.DrawImage(marsImage, CInt(pPnt.X - marsImage.Width / 2), CInt(pPnt.Y - marsImage.Height / 2))
                Case "JUPITER"
                    mGraphics.DrawImage(jupiterImage, CInt(pPnt.X - jupiterImage.Width / 2), CInt(pPnt.Y - jupiterImage.Height / 2))
                Case "SATURN"
                    mGraphics.DrawImage(saturnImage, CInt(pPnt.X - saturnImage.Width / 2), CInt(pPnt.Y - saturnImage.Height / 2))
                Case "URANUS"
                    mGraphics.DrawImage(uranusImage, CInt(pPnt.X - uranusImage.Width / 2), CInt(pPnt.Y - uranusImage.Height / 2))
                Case "NEPTUNE"
                    mGraphics.DrawImage(neptuneImage, CInt(pPnt.X - neptuneImage.Width / 2), CInt(pPnt.Y - neptuneImage.Height / 2))
                Case "PLUTO"
                    mGraphics.DrawImage(plutoImage, CInt(pPnt.X - plutoImage.Width / 2), CInt(pPnt.Y - plutoImage.Height / 2))
            End Select

            mGraphics.DrawString(pPlanetName, m_planetFont, m_brushAxisText, pPnt.X + 7, pPnt.Y)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the first entry whose name equals pPlanet ignoring case. With no match
    ''' the loop runs to the end and returns pAllPlanets.Count, so indexing the list with that value
    ''' throws ArgumentOutOfRangeException in the caller.
    ''' </summary>
    Private Shared Function FindListEntry(pAllPlanets As List(Of planetList), pPlanet As String) As Integer
        Try
            Dim i As Integer = 0

            For Each item As planetList In pAllPlanets
                If item.name.ToUpper(CultureInfo.InvariantCulture) = pPlanet.ToUpper(CultureInfo.InvariantCulture) Then Exit For
                i = i + 1
            Next

            Return i
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
            Throw
        End Try
    End Function

#End Region 'Private

End Class
End Namespace
