' Draws a 24-hour altitude chart for one sky object onto a bitmap shown in a WinForms PictureBox,
' and builds the hourly altitude and azimuth table that the chart plots. The constructor turns the
' caller's colours into brushes and pens. InitChart works out the axis pixel positions and draws
' the frame: 3D axes, hour and altitude scales, back plane, optional night band, grid and titles.
' DrawChart then plots each row of the planet array over that frame as 3D bars or as a line.
' InitChart stores axis positions and label spacings in fields that DrawChart and DrawNightZone
' read, so it must have run for the current picture-box size before anything is plotted. The
' shared getAltAzData produces the 24 x 3 Single array (hour, azimuth, altitude) that
' plotXYPointsPlanet takes.
Imports System.Console
Imports System.Math
Imports System.Globalization
Imports System.Reflection.MethodBase
Imports System.Reflection.BindingFlags
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D

Namespace ValviMex
''' <summary>
''' Keeps one drawing surface, m_img with m_graphics over it; InitChart rebuilds it and DrawChart
''' draws onto it, and property changes take effect at the next such call.
''' </summary>
Public Class altAzGraph
    '
    ' Define store for colour used in Alt/Az Panel
    '
    Private ReadOnly Colour_AltAzBorderLineColour As Drawing.Color
    Private ReadOnly Colour_AltAzGphBackground As Drawing.Color
    Private ReadOnly Colour_AltAzGph3DBorder As Drawing.Color
    Private ReadOnly Colour_AltAzGraphDataLines As Drawing.Color
    Private ReadOnly Colour_AltAzGraphContainerBackgroundStart As Drawing.Color
    Private ReadOnly Colour_AltAzGraphContainerBackgroundEnd As Drawing.Color
    Private ReadOnly Colour_AltAzGraphNight As Drawing.Color
    Private ReadOnly Colour_AltAzAltLabelColour As Drawing.Color

    '
    ' Private variables
    '
    Private ReadOnly m_pb As PictureBox 'Picturebox object
    Private m_title As String = "Title" 'Graph title
    ''' <summary>
    ''' Pixel offset behind every 3D effect: axis strips, bar faces, grid lines and the back plane
    ''' are all shifted this far right and up.
    ''' </summary>
    Private m_3d_axis_width As Integer = 8 '3D width of the axis
    Private m_x_axis_title As String = "X Title" 'Title of the X axis
    Private m_y_axis_title As String = "Altitude" 'Title of the Y axis
    Private m_x_axis_size_pcnt As Integer = 100 'Length of the X axis
    Private m_y_axis_size_pcnt As Integer = 100 'Length of the Y axis
    ''' <summary>
    ''' Only used to shift plotted rows and the night band left by half this value; the drawn bar
    ''' faces are m_3d_axis_width wide.
    ''' </summary>
    Private m_bar_width As Integer = 10 'Width of the bars
    Private m_ShowNightZone As Boolean = True 'display night zone
    Private m_showAltitudeGridLines As Boolean = True
    Private m_showAltitudeLabel As Boolean = True
    ''' <summary>
    ''' Margin taken off every side when InitChart places the axes and shrinks the background
    ''' rectangle.
    ''' </summary>
    Private m_border_size As Integer = 0 'width of blank space around graph
    Private m_img As Bitmap
    ''' <summary>
    ''' DrawChart reads this with two indices, row then column (0 hour, 1 azimuth, 2 altitude), so a
    ''' two-dimensional array such as getAltAzData returns must be set through plotXYPointsPlanet
    ''' before drawing.
    ''' </summary>
    Private m_plotPointsPlanet As Array = Array.CreateInstance(GetType(Single), 24, 1, 1)
    Private m_plotPointsMoon As Array = Array.CreateInstance(GetType(Single), 24, 1, 1)
    Private m_graphics As Graphics
    Private m_sun_set, m_sun_rise As Single
    ''' <summary>
    ''' The drawAsLine and drawAsBar setters keep these two opposite; bars are the default.
    ''' </summary>
    Private m_draw_line As Boolean = False
    Private m_draw_bar As Boolean = True
    Private m_fill As Boolean = True
    Private m_scaleAltitude As Boolean = False
    Private m_dataLinePenColour As Color

    ''' <summary>
    ''' Set by InitChart: the 0 points are the bottom-left corner of the plot, and since y grows
    ''' downward m_y_axis_0_pt is the larger y value; the max points are the right and top ends.
    ''' </summary>
    Private m_x_axis_0_pt As Integer
    Private m_y_axis_0_pt As Integer
    Private m_x_axis_max_pt As Integer
    Private m_y_axis_max_pt As Integer
    ''' <summary>
    ''' Half the X axis length, not a coordinate measured from the box edge; captions use it
    ''' directly as an x position.
    ''' </summary>
    Private m_x_axis_mid_pt As Integer
    ''' <summary>
    ''' Pixels per hour, stored as Int16, so the Double result of the division is rounded.
    ''' </summary>
    Private m_x_axis_label_dist As Int16
    ''' <summary>
    ''' Pixels per 10 degrees of altitude, also rounded into an Int16.
    ''' </summary>
    Private m_y_axis_label_dist As Int16
    ''' <summary>
    ''' Top of the altitude scale in degrees; DrawChart sets it again before each InitChart it
    ''' calls.
    ''' </summary>
    Private m_max_altitude As Int32 = 90
    Private ReadOnly m_AxisLabelFont As New Font("Arial", 10, FontStyle.Bold)
    Private ReadOnly m_TitleFont As New Font("Arial", 12, FontStyle.Bold)
    Private ReadOnly m_LabelFont As New Font("Arial", 8, FontStyle.Regular)

    ''' <summary>
    ''' Kept in a field so InitChart can dispose the previous gradient brush before making a new
    ''' one.
    ''' </summary>
    Private m_myBrush As Drawing2D.LinearGradientBrush

    'define store for brushes for upper graph
    Private ReadOnly brush3DBorder As SolidBrush
    Private ReadOnly brushAxisLine As SolidBrush
    Private ReadOnly brushDataLine As SolidBrush
    Private ReadOnly brushAltAzGphBackground As SolidBrush
    Private ReadOnly BrushAxisText As SolidBrush
    Private ReadOnly BrushAltText As SolidBrush
    Private ReadOnly BrushNightZone As SolidBrush
    Private ReadOnly axisPen As Pen
    ''' <summary>
    ''' Not ReadOnly because dataLinePenColour replaces it.
    ''' </summary>
    Private dataLinePen As Pen

    '
    'Constructor
    Public Sub New(ByRef pPb As PictureBox, ptitle As String, pColourAltAzBorderLineColour As Drawing.Color,
                   pColourAltAzGphBackground As Drawing.Color,
                   pColourAltAzGph3DBorder As Drawing.Color, pColourAltAzGraphDataLines As Drawing.Color,
                   pColourAltAzGraphContainerBackgroundStart As Drawing.Color,
                   pColourAltAzGraphContainerBackgroundEnd As Drawing.Color, pColourAltAzGraphNight As Drawing.Color,
                   pColourAltAzAltLabelColour As Drawing.Color)
        '
        ' Save passed values
        '
        Try
            ' A missing picture box is raised here and handed to ValrilinMsg.UtlErr by the Catch
            ' before any colour, brush or pen field is assigned.
            If pPb Is Nothing Then
                Throw New ArgumentNullException(NameOf(pPb))
            End If
            Colour_AltAzBorderLineColour = pColourAltAzBorderLineColour
            Colour_AltAzGphBackground = pColourAltAzGphBackground
            Colour_AltAzGph3DBorder = pColourAltAzGph3DBorder
            Colour_AltAzGraphDataLines = pColourAltAzGraphDataLines
            Colour_AltAzGraphContainerBackgroundStart = pColourAltAzGraphContainerBackgroundStart
            Colour_AltAzGraphContainerBackgroundEnd = pColourAltAzGraphContainerBackgroundEnd
            Colour_AltAzGraphNight = pColourAltAzGraphNight
            Colour_AltAzAltLabelColour = pColourAltAzAltLabelColour

            'Setup brushes
            brush3DBorder = New SolidBrush(Colour_AltAzGph3DBorder)
            brushAxisLine = New SolidBrush(Colour_AltAzBorderLineColour)
            brushDataLine = New SolidBrush(Colour_AltAzGraphDataLines)
            brushAltAzGphBackground = New SolidBrush(Colour_AltAzGphBackground)
            BrushAxisText = New SolidBrush(Colour_AltAzBorderLineColour)
            BrushAltText = New SolidBrush(Colour_AltAzAltLabelColour)
            BrushNightZone = New SolidBrush(Colour_AltAzGraphNight)
            axisPen = New Pen(Colour_AltAzBorderLineColour, 1.0F)
            m_pb = pPb
            ' Building the graph also gives the picture box a single-line border.
            m_pb.BorderStyle = BorderStyle.FixedSingle
            m_title = ptitle

            ' The line-mode pen is 7 pixels wide; dataLinePenColour swaps it for one of the same
            ' width.
            dataLinePen = New Pen(Colour_AltAzGraphDataLines, 7.0F)
        Catch ex As Exception
            ' Errors are reported through UtlErr with the method name rather than rethrown here.
            ValrilinMsg.UtlErr(ex.Message, GetCurrentMethod().Name)
        End Try
    End Sub

    '
    ' Initialize the Alt/Az chart
    '
    Public Sub InitChart(pSunRise As Double, pSunSet As Double, Optional pMultiplePlot As Boolean = False,
                         Optional pcompactView As Boolean = False)
        ' Each call starts a new bitmap at the picture box's current size, so a resize shows up at
        ' the next call.
        Try
            '
            ' This is called to initialize the start of the Az/Alt chart. 
            '
            m_img = New Bitmap(m_pb.Width, m_pb.Height) 'Picturebox image
            ' The Graphics over the previous bitmap is disposed before one is made over the new
            ' bitmap.
            m_graphics?.Dispose()
            m_graphics = FromImage(m_img)

            ' For a 600 x 400 box with no border the plot runs x 50 to 570 and y 330 (bottom) to
            ' 30 (top), leaving room below for the hour, azimuth and time captions and on the left
            ' for altitude labels.
            If Not pcompactView Then
                '
                ' Now calculate major points
                '
                m_x_axis_0_pt = 50 + m_border_size
                m_y_axis_0_pt = m_pb.Height - 50 - m_border_size - 20
                m_x_axis_max_pt = m_pb.Width - m_border_size - 30
                m_y_axis_max_pt = m_border_size + 30
                ' With the numbers above this is (570 - 50) / 2 = 260.
                m_x_axis_mid_pt = (m_x_axis_max_pt - m_x_axis_0_pt) / 2
                'Now calculate major points for compact view box
            Else
                '
                ' Now calculate major points
                '
                m_x_axis_0_pt = m_border_size
                ' Compact view uses the whole box, so its labels fall inside the plot area.
                m_y_axis_0_pt = m_pb.Height - m_border_size
                m_x_axis_max_pt = m_pb.Width - m_border_size
                m_y_axis_max_pt = m_border_size
                m_x_axis_mid_pt = (m_x_axis_max_pt - m_x_axis_0_pt) / 2

            End If


            '
            ' Draw the chart back ground
            '
            Dim rect As Rectangle = m_pb.ClientRectangle
            ' A negative inflate shrinks the rectangle by the border size on each side.
            rect.Inflate(0 - m_border_size, 0 - m_border_size)
            ControlPaint.DrawBorder3D(m_graphics, rect, Border3DStyle.Raised)
            ' The old gradient brush is released before it is replaced.
            m_myBrush?.Dispose()
            m_myBrush = New Drawing2D.LinearGradientBrush(rect, Colour_AltAzGraphContainerBackgroundStart, Colour_AltAzGraphContainerBackgroundEnd, Drawing2D.LinearGradientMode.Vertical)
            m_graphics.FillRectangle(m_myBrush, rect)
            '
            ' Add vertical 3D width
            '
            Dim Pt1 As New Point(m_x_axis_0_pt, m_y_axis_0_pt)
            Dim Pt2 As New Point(m_x_axis_max_pt, m_y_axis_0_pt)
            Dim Pt3 As New Point(m_x_axis_max_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)
            Dim Pt4 As New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)

            Dim myPointArray As Point() = New Point() {Pt1, Pt2, Pt3, Pt4}
            m_graphics.FillPolygon(brush3DBorder, myPointArray)
            m_graphics.DrawPolygon(axisPen, myPointArray)

            ' Draw the labels to the bottom axis
            '
            m_x_axis_label_dist = (m_x_axis_max_pt - m_x_axis_0_pt) / 24
            ' Pixels per hour have just been set: 520 / 24 = 21.67, stored as 22. The increment at
            ' the top of the loop makes the first label 12, so the axis reads 12 to 23 then 0 to
            ' 11, with noon at the left and midnight in the middle.
            Dim loX_Values As Integer = 11   'Start at midday
            Dim lnXcount As Integer = 0
            Dim lnXaxisPos As Integer

            Do
                loX_Values = loX_Values + 1
                ' Wraps 24 to 0 so the labels after 23 restart at midnight.
                If loX_Values = 24 Then
                    loX_Values = 0
                End If
                lnXaxisPos = m_x_axis_0_pt + (lnXcount * m_x_axis_label_dist)
                ' Each hour gets a 10-pixel tick below the axis and a diagonal across the floor
                ' strip.
                m_graphics.DrawLine(axisPen, lnXaxisPos, m_y_axis_0_pt, lnXaxisPos, m_y_axis_0_pt + 10)
                m_graphics.DrawLine(axisPen, lnXaxisPos, m_y_axis_0_pt, lnXaxisPos + m_3d_axis_width,
                                    m_y_axis_0_pt - m_3d_axis_width)
                ' In compact view there is no margin below the axis, so the label sits on the axis
                ' line.
                If pcompactView Then
                    m_graphics.DrawString(Convert.ToString(loX_Values, CultureInfo.InvariantCulture), m_LabelFont, brushAxisLine,
                                          lnXaxisPos - 10,
                                          m_y_axis_0_pt)
                Else
                    m_graphics.DrawString(Convert.ToString(loX_Values, CultureInfo.InvariantCulture), m_LabelFont, brushAxisLine,
                                          lnXaxisPos - 10,
                                          m_y_axis_0_pt + 10)
                End If
                lnXcount = lnXcount + 1
            Loop Until lnXcount >= 24
            '
            ' Draw the bottom axis label
            '
            If Not pcompactView Then
                ' Captions are placed from the half-length value, offset a little to the left or
                ' right.
                m_graphics.DrawString("Time (24Hr Local)", m_AxisLabelFont, brushAxisLine, m_x_axis_mid_pt - 20,
                                      m_y_axis_0_pt + 35)
                ' DrawChart passes its pAddPlot here only when it is False, so the charts
                ' DrawChart starts show the single "Azimuth" caption.
                If pMultiplePlot Then
                    m_graphics.DrawString("Azimuth differs for each plot", m_AxisLabelFont, brushAxisLine,
                                          m_x_axis_mid_pt - 45,
                                          m_y_axis_0_pt + 47)
                Else
                    m_graphics.DrawString("Azimuth", m_AxisLabelFont, brushAxisLine, m_x_axis_mid_pt + 10,
                                          m_y_axis_0_pt + 47)
                End If
            End If
            '
            ' Add vertical axis
            '
            Pt1 = New Point(m_x_axis_0_pt, m_y_axis_0_pt)
            ' The vertical strip is the same kind of parallelogram, raised from the Y axis by the
            ' 3D width.
            Pt2 = New Point(m_x_axis_0_pt, m_y_axis_max_pt)
            Pt3 = New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_max_pt - m_3d_axis_width)
            Pt4 = New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)
            myPointArray(0) = Pt1
            myPointArray(1) = Pt2
            myPointArray(2) = Pt3
            myPointArray(3) = Pt4
            m_graphics.FillPolygon(brush3DBorder, myPointArray)
            m_graphics.DrawPolygon(axisPen, myPointArray)

            '
            ' Draw the labels to the left axis
            '
            m_y_axis_label_dist = (m_y_axis_0_pt - m_y_axis_max_pt) / (m_max_altitude / 10)
            ' Pixels per ten degrees were just set as plot height over m_max_altitude / 10: 300
            ' pixels over 9 steps gives 33.33, stored as 33, while a 40 degree scale gives 75. The
            ' loop variable is reused as the step count, labelling 0, 10, ... up to
            ' m_max_altitude.
            For loX_Values = 0 To m_max_altitude / 10
                Dim lnYaxisPos As Integer = m_y_axis_0_pt - (loX_Values * m_y_axis_label_dist)
                ' Tick 10 pixels left of the axis, then a diagonal across the vertical 3D strip.
                m_graphics.DrawLine(axisPen, m_x_axis_0_pt, lnYaxisPos, m_x_axis_0_pt - 10, lnYaxisPos)
                m_graphics.DrawLine(axisPen, m_x_axis_0_pt, lnYaxisPos, m_x_axis_0_pt + m_3d_axis_width, lnYaxisPos - m_3d_axis_width)
                m_graphics.DrawString(Convert.ToString(loX_Values * 10, CultureInfo.InvariantCulture), m_LabelFont, brushAxisLine, m_x_axis_0_pt - 30, lnYaxisPos - 10)
            Next loX_Values
            '
            ' Draw backgound rectangle
            '
            m_graphics.FillRectangle(brushAltAzGphBackground, m_x_axis_0_pt + m_3d_axis_width,
                                     m_y_axis_max_pt - m_3d_axis_width, m_x_axis_max_pt - m_x_axis_0_pt,
                                     m_y_axis_0_pt - m_y_axis_max_pt)
            '
            ' Draw Night Behind 3d_axis_width
            '
            If m_ShowNightZone = True Then
                ' The back plane was filled just before, offset up and right so it sits behind the
                ' strips. The night band goes over it, then the grid over the band, so both stay
                ' visible. DrawNightZone recreates m_graphics over the same bitmap, and the
                ' drawing below continues on that new object.
                DrawNightZone(pSunRise, pSunSet)
            End If
            '
            ' Now draw Grid Lines
            '
            If m_showAltitudeGridLines Then
                For loX_Values = 0 To m_max_altitude / 10
                    Dim lnYaxisPos As Integer = m_y_axis_0_pt - loX_Values * m_y_axis_label_dist
                    ' Grid lines lie on the back plane, one 3D width above each scale tick, from
                    ' the vertical strip to the right end.
                    m_graphics.DrawLine(axisPen, m_x_axis_0_pt + m_3d_axis_width,
                                        lnYaxisPos - m_3d_axis_width, m_x_axis_max_pt, lnYaxisPos - m_3d_axis_width)

                Next
            End If
            '
            ' Draw the chart title
            '
            If Not pcompactView Then
                ' The title sits 2 pixels below the border, just right of the vertical strip.
                m_graphics.DrawString(m_title, m_TitleFont, BrushAxisText, m_x_axis_0_pt + m_3d_axis_width,
                                      m_border_size + 2)
                '
                ' Draw the Y axis label
                '
                m_graphics.RotateTransform(90.0F)
                ' After the 90 degree rotation the text runs downward, and the point (100, -20)
                ' lands 20 pixels from the left edge and 100 pixels down.
                m_graphics.DrawString(m_y_axis_title, m_AxisLabelFont, BrushAxisText, 100, -20)
                m_graphics.RotateTransform(0.0F)
            End If
            ' Assigning the bitmap makes the picture box show what has been drawn so far.
            m_pb.Image = m_img

        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, GetCurrentMethod().Name)
        End Try
    End Sub
    '
    ' Procedure for the plotting of the graph data on to the graph
    '
    Public Sub DrawChart(pSunRise As Double, pSunSet As Double, Optional pAddPlot As Boolean = False,
                         Optional pCompact As Boolean = False)
        Dim lo_i As Integer
        Dim myAltVal As Single
        Dim myXaxisPos, myYPosPixals As Int16
        Dim myStartPtX As Integer
        Dim myStartPtY As Integer
        Dim myEndPtX As Integer
        Dim myEndPtY As Integer
        ' Stays True until some row has a positive altitude, and then selects the "never rises"
        ' message.
        Dim firstTime As Boolean = True
        Dim myBestAlt As Single = 0
        Dim myPtx As Integer = 0
        Dim myPty As Integer = 0
        '
        ' Call to initialize the chart background
        '
        Try
            ' The scale is set before InitChart because InitChart draws the side labels and grid
            ' from m_max_altitude. Adding 6 and then rounding to tens leaves the top at least one
            ' degree above the peak. A peak of 37 gives 43 and a 40 degree top; 39 gives 45, which
            ' Math.Round takes to the even 4, so also 40. The top is at least 10, for an object
            ' that stays below the horizon.
            If m_scaleAltitude Then
                m_max_altitude = -90
                ' Only the planet array sets the scale; CInt rounds each altitude before it is
                ' compared.
                For lo_i = 0 To m_plotPointsPlanet.GetLength(0) - 1
                    If CInt(m_plotPointsPlanet.GetValue(lo_i, 2)) > m_max_altitude Then
                        m_max_altitude = CInt(m_plotPointsPlanet.GetValue(lo_i, 2))
                    End If
                Next lo_i
                m_max_altitude = roundToSignificant(m_max_altitude + 6, 10)
                ' A peak of 89 gives 95, which rounds to 100, so the cap holds the scale at 90
                ' degrees.
                If m_max_altitude > 90 Then m_max_altitude = 90
                If m_max_altitude < 10 Then m_max_altitude = 10
            Else
                m_max_altitude = 90
            End If

            ' With pAddPlot the existing bitmap and scales are kept. New rows are sized with the
            ' m_y_axis_label_dist of the last InitChart, so the m_max_altitude just computed does
            ' not change their height.
            If Not pAddPlot Then
                InitChart(pSunRise, pSunSet, pAddPlot, pCompact)
            End If
            ' A new Graphics over m_img starts from the default transform, not InitChart's rotated
            ' one. With pAddPlot, m_img must already exist from an earlier InitChart or DrawChart.
            m_graphics?.Dispose()
            m_graphics = FromImage(m_img)
            ' Now draw elevation for each hour either side of noon
            Dim maxAltitude As Single = 0

            For lo_i = 0 To m_plotPointsPlanet.GetLength(0) - 1
                Dim myXpos1 As Single = m_plotPointsPlanet.GetValue(lo_i, 0)
                Dim myXpos2 As Single = m_plotPointsPlanet.GetValue(lo_i, 1)
                Dim myAltVal1 As Single = m_plotPointsPlanet.GetValue(lo_i, 2)

                '
                ' Map the data point to the graph X axis
                '
                If myXpos1 >= 12 And myXpos1 <= 23 Then
                    ' Hours 12 to 23 go on the left half and 0 to 11 on the right. Hour 15 is 3
                    ' steps from the origin; hour 3 is 3 - 12 + 24 = 15 steps, so with 22 pixels a
                    ' step x = 50 + 330 = 380.
                    myXaxisPos = m_x_axis_0_pt + ((myXpos1 - 12) * m_x_axis_label_dist)
                Else
                    myXaxisPos = m_x_axis_0_pt + ((myXpos1 - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist)
                End If

                ' Moves the row back by half of m_bar_width, 5 pixels by default; the same shift
                ' is used for the night band.
                myXaxisPos = myXaxisPos - (m_bar_width / 2)
                '
                ' Check to see if the values are negative - do not plot
                '
                ' Map the data point to the graph Y axis
                '
                myYPosPixals = (myAltVal1 / 10) * m_y_axis_label_dist

                ' Heights were just set as (altitude / 10) * pixels per ten degrees: 45 degrees at
                ' 33 pixels gives 148.5, stored in Int16 as 148. Only rows above the horizon get
                ' bars, but line mode still uses the negative heights of the others as positions.
                If myAltVal1 > 0 Then
                    firstTime = False

                    ' Each bar is three faces filled in the data colour and outlined with the axis
                    ' pen: a front face one 3D width wide, then a top and a right face slanted up
                    ' and right by that width.
                    If m_draw_bar Then
                        '
                        'First draw the current top left '3D Y' axis
                        '
                        Dim pt1 As New Point(myXaxisPos, m_y_axis_0_pt)
                        Dim pt2 As New Point(myXaxisPos, m_y_axis_0_pt - myYPosPixals)
                        Dim pt3 As New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt - myYPosPixals)
                        Dim pt4 As New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt)

                        Dim myPointArray As Point() = New Point() {pt1, pt2, pt3, pt4}
                        myPointArray(0) = pt1
                        myPointArray(1) = pt2
                        myPointArray(2) = pt3
                        myPointArray(3) = pt4
                        m_graphics.FillPolygon(brushDataLine, myPointArray)
                        m_graphics.DrawPolygon(axisPen, myPointArray)
                        '
                        ' Now draw the top 3D bar
                        '
                        pt1 = New Point(myXaxisPos, m_y_axis_0_pt - myYPosPixals)
                        pt2 = New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt - myYPosPixals - m_3d_axis_width)
                        pt3 = New Point(myXaxisPos + (m_3d_axis_width * 2), m_y_axis_0_pt - myYPosPixals - m_3d_axis_width)

                        pt4 = New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt - myYPosPixals)
                        myPointArray(0) = pt1
                        myPointArray(1) = pt2
                        myPointArray(2) = pt3
                        myPointArray(3) = pt4
                        m_graphics.FillPolygon(brushDataLine, myPointArray)
                        m_graphics.DrawPolygon(axisPen, myPointArray)
                        '
                        ' Now draw the top right '3D end' axis
                        '
                        pt1 = New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt)
                        pt2 = New Point(myXaxisPos + m_3d_axis_width, m_y_axis_0_pt - myYPosPixals)
                        pt3 = New Point(myXaxisPos + (m_3d_axis_width * 2), m_y_axis_0_pt - myYPosPixals - m_3d_axis_width)

                        pt4 = New Point(myXaxisPos + (m_3d_axis_width * 2), m_y_axis_0_pt - m_3d_axis_width)
                        myPointArray(0) = pt1
                        myPointArray(1) = pt2
                        myPointArray(2) = pt3
                        myPointArray(3) = pt4
                        m_graphics.FillPolygon(brushDataLine, myPointArray)
                        m_graphics.DrawPolygon(axisPen, myPointArray)
                    End If
                End If
                ' Rows run hour 0 to 23, but hour 0 is drawn mid-chart, hours 1 to 11 to its
                ' right, and hour 12 jumps back to the left edge. So row 0 is saved as the closing
                ' point, rows 0 and 12 only start a run, and every other row joins the previous
                ' one. The last row (hour 23, just left of centre) joins back to the saved hour-0
                ' point, and no line crosses the chart at noon. A segment is drawn only when both
                ' its ends are above the horizon.
                If m_draw_line Then
                    '
                    ' Capture co-ordinates at start and end of dataset
                    '
                    If lo_i = 0 Then
                        myEndPtX = myXaxisPos
                        myEndPtY = m_y_axis_0_pt - myYPosPixals
                        myAltVal = myAltVal1
                    End If

                    If lo_i = 0 Or lo_i = 12 Then
                        myStartPtX = myXaxisPos
                        myStartPtY = m_y_axis_0_pt - myYPosPixals
                        myBestAlt = myAltVal1
                    Else
                        If (myAltVal1 > 0) And (myBestAlt > 0) Then
                            m_graphics.DrawLine(dataLinePen, myStartPtX, myStartPtY, myXaxisPos,
                                                m_y_axis_0_pt - myYPosPixals)
                        End If
                        myStartPtX = myXaxisPos
                        myStartPtY = m_y_axis_0_pt - myYPosPixals
                        myBestAlt = myAltVal1
                    End If

                    If lo_i = m_plotPointsPlanet.GetLength(0) - 1 Then
                        If (myBestAlt > 0) And (myAltVal > 0) Then
                            m_graphics.DrawLine(dataLinePen, myStartPtX, myStartPtY, myEndPtX, myEndPtY)
                        End If
                    End If
                End If
                ' Labels use the "00" format, so 7.6 shows as 08, and sit 20 pixels above the bar
                ' top; rows at or below the horizon get none.
                If (m_showAltitudeLabel) And (Not pCompact) Then
                    If myAltVal1 > 0 Then
                        m_graphics.DrawString(Strings.Format(myAltVal1, "00"), m_LabelFont, BrushAltText, myXaxisPos,
                                                        m_y_axis_0_pt - myYPosPixals - 20)
                    End If
                End If
                ' Tracks the highest positive altitude and where to print it. Compact view has no
                ' per-row labels, so only this peak is printed there.
                If myAltVal1 > maxAltitude Then
                    maxAltitude = myAltVal1
                    myPtx = myXaxisPos
                    myPty = m_y_axis_0_pt - myYPosPixals - 20

                End If
                ' The azimuth from column 1 is printed under each row, formatted "#00", only when
                ' this call started the chart.
                If Not pAddPlot Then
                    m_graphics.DrawString(Strings.Format(myXpos2, "#00"), m_LabelFont, BrushAxisText, myXaxisPos,
                                                        m_y_axis_0_pt + 20)

                End If
            Next lo_i

            If pCompact And maxAltitude > 0 Then
                m_graphics.DrawString(Strings.Format(maxAltitude, "00"), m_LabelFont, BrushAltText, myPtx, myPty)
            End If
            ' Printed when no row rose above the horizon, at the half-length x position and 50
            ' pixels above the axis.
            If (firstTime) And (Not pAddPlot) Then
                m_graphics.DrawString("OBJECT NEVER RISES", m_TitleFont, BrushAxisText,
                                                        m_x_axis_mid_pt, m_y_axis_0_pt - 50)
            End If
            m_pb.Image = m_img
        Catch ex As ApplicationException
            ' Only ApplicationException is caught, and it is rethrown, so every error here reaches
            ' the caller instead of going through UtlErr.
            Throw
        End Try
    End Sub

    '
    ' Plot Horizontal grey bar on 'left' side of night
    '
    Private Sub DrawNightZone(pSunRise As Double, pSunSet As Double)
        ' Draws the night band on the back plane; InitChart calls it after the plane is filled and
        ' before the grid lines.
        Try
            'Plot Night Zone
            Dim myStartPtX As Integer
            Dim myStartPtY As Integer
            Dim myEndPtX As Integer
            Dim myEndPtY As Integer

            Dim lnSunSet As Integer
            Dim lnSunRise As Integer

            '
            ' Convert the times to whole hours
            '
            lnSunSet = pSunSet
            ' The times were just rounded to whole hours, halves to even: 18.4 and 18.5 give 18
            ' and 19.5 gives 20, so the band edges snap to hour ticks.
            lnSunRise = pSunRise
            ' Recreated over the current bitmap; InitChart goes on drawing with this new object.
            m_graphics?.Dispose()
            m_graphics = FromImage(m_img)

            '
            ' Now draw the night zone
            '
            Dim myXaxisPos1, myXaxisPos2 As Integer
            ' Sunset at 18 maps to 6 steps (x = 50 + 132 = 182 with 22-pixel steps) and sunrise at
            ' 6 to 18 steps (x = 446), the same mapping DrawChart uses for data rows.
            If lnSunSet >= 12 And lnSunSet <= 23 Then
                myXaxisPos1 = m_x_axis_0_pt + ((lnSunSet - 12) * m_x_axis_label_dist)
            Else
                myXaxisPos1 = m_x_axis_0_pt + ((lnSunSet - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist)
            End If

            myXaxisPos1 = myXaxisPos1 - (m_bar_width / 2)
            If lnSunRise >= 12 And lnSunRise <= 23 Then
                myXaxisPos2 = m_x_axis_0_pt + ((lnSunRise - 12) * m_x_axis_label_dist)
            Else
                myXaxisPos2 = m_x_axis_0_pt + ((lnSunRise - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist)
            End If

            myXaxisPos2 = myXaxisPos2 - (m_bar_width / 2)

            ' The band spans from the sunset x to the sunrise x, moved right by the 3D width onto
            ' the back plane, and from the top of the axis down to the top of the floor strip.
            myStartPtX = myXaxisPos1 + m_3d_axis_width
            myStartPtY = m_y_axis_max_pt
            myEndPtX = myXaxisPos2 + m_3d_axis_width
            myEndPtY = m_y_axis_0_pt - m_3d_axis_width

            Dim pt1, pt2, pt3, pt4 As Point

            pt1 = New Point(myStartPtX, m_y_axis_0_pt - m_3d_axis_width)
            pt2 = New Point(myEndPtX, myEndPtY)
            pt3 = New Point(myEndPtX, myStartPtY)
            pt4 = New Point(myStartPtX, myStartPtY)
            '
            ' Now get the array
            '
            Dim myPointArray As Point() = New Point() {pt1, pt2, pt3, pt4}
            '
            ' Draw the filled polygon
            '
            m_graphics.FillPolygon(BrushNightZone, myPointArray)
        Catch ex As Exception
            ValrilinMsg.UtlErr(ex.Message, GetCurrentMethod().Name)
        End Try
    End Sub

#Region "Utilities"
    '
    ' Routine to get altitude and Azimuth data for an object
    '
    Public Shared Function getAltAzData(pDateTime As DateTime, pRA As Double, pDec As Double, pTZ As Integer,
                                        pDS As Integer,
                                        pLatitude As Double, pLongitude As Double) As Array
        ' Returns a 24 x 3 Single array, one row per local hour 0 to 23, with the hour in column
        ' 0, azimuth in column 1 and altitude in column 2, the layout DrawChart reads.
        Try
            getAltAzData = Array.CreateInstance(GetType(Single), 24, 3) 'Array to store plot co-ordinates


            Dim lo_i, myDS, myTZ As Integer
            Dim mylongitude, mylatitude As Double
            '
            ' Initialize data
            '
            myDS = pDS
            myTZ = pTZ
            mylongitude = pLongitude
            mylatitude = pLatitude
            ' Multiplying by pi / 180 turns latitude from degrees to radians before it is passed
            ' on; longitude is passed unchanged.
            mylatitude = mylatitude * 0.017453292519943295
            '
            ' Now proceed with data
            '
            For lo_i = 0 To 23 Step 1
                ' After each call only myAz and myAlt are stored for hour lo_i; myRahours, myM and
                ' myS are not kept.
                Dim myRahours, myM, myS, myAlt, myAz As Double

                '
                ' Convert values to radians
                '
                Call RADecToAltAz.RADecToAltaz(myDS, myTZ, mylongitude, mylatitude, pDateTime, lo_i, myRahours, myM, myS,
                                               pRA, pDec, myAlt, myAz)

                ' The row index is also the hour value, so DrawChart's row-0 and row-12 line
                ' handling lines up with hours 0 and 12.
                getAltAzData.SetValue(lo_i, lo_i, 0)
                getAltAzData.SetValue(Convert.ToSingle(myAz), lo_i, 1)
                getAltAzData.SetValue(Convert.ToSingle(myAlt), lo_i, 2)
            Next
        Catch ex As Exception
            ' The error is reported and then rethrown, so a caller gets either the full array or
            ' an exception.
            ValrilinMsg.UtlErr(ex.Message, GetCurrentMethod().Name)
            Throw
        End Try
    End Function

#End Region

    '
    ' Properties
    '
    Public Property AxisWidth() As Int32
        Get
            ' Read by the next InitChart and DrawChart. Changing it between them offsets new bars
            ' from the strips drawn earlier.
            Return m_3d_axis_width
        End Get
        Set
            m_3d_axis_width = Value
        End Set
    End Property

    Public Property XAxisTitle() As String
        Get
            Return m_x_axis_title
        End Get
        Set
            m_x_axis_title = Value
        End Set
    End Property

    Public Property YAxisTitle() As String
        Get
            Return m_y_axis_title
        End Get
        Set
            m_y_axis_title = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set
            m_title = Value
        End Set
    End Property

    Public Property xAxisSizePcnt() As Int32
        Get
            Return m_x_axis_size_pcnt
        End Get
        Set
            m_x_axis_size_pcnt = Value
        End Set
    End Property

    Public Property yAxisSizePcnt() As Int32
        Get
            Return m_y_axis_size_pcnt
        End Get
        Set
            m_y_axis_size_pcnt = Value
        End Set
    End Property

    ''' <summary>
    ''' Shifts plotted rows and the night band left by half this value.
    ''' </summary>
    Public Property barWidth() As Int32
        Get
            Return m_bar_width
        End Get
        Set
            m_bar_width = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only when InitChart lays out the axes.
    ''' </summary>
    Public Property borderSize() As Int32
        Get
            Return m_border_size
        End Get
        Set
            m_border_size = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by InitChart, so it applies from the next chart started.
    ''' </summary>
    Public Property ShowNightZone() As Boolean
        Get
            Return m_ShowNightZone
        End Get
        Set
            m_ShowNightZone = Value
        End Set
    End Property

    Public Property ShowAltitudeGridLines() As Boolean
        Get
            Return m_showAltitudeGridLines
        End Get
        Set
            m_showAltitudeGridLines = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by DrawChart; compact charts skip per-row labels whatever it holds.
    ''' </summary>
    Public Property ShowAltitudeValues() As Boolean
        Get
            Return m_showAltitudeLabel
        End Get
        Set
            m_showAltitudeLabel = Value
        End Set
    End Property

    Public Property sunSetTime() As Single
        Get
            Return m_sun_set
        End Get
        Set
            m_sun_set = Value
        End Set
    End Property

    Public Property sunRiseTime() As Single
        Get
            Return m_sun_rise
        End Get
        Set
            m_sun_rise = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the caller's array reference, so later changes to that array show in the
    ''' next DrawChart.
    ''' </summary>
    Public Property plotXYPointsPlanet() As Array
        Get
            Return m_plotPointsPlanet
        End Get
        Set
            m_plotPointsPlanet = Array.CreateInstance(GetType(Single), 10, 3)

            m_plotPointsPlanet = Value
        End Set
    End Property

    Public Property plotXYPointsMoon() As Array
        Get
            Return m_plotPointsMoon
        End Get
        Set
            m_plotPointsMoon = Array.CreateInstance(GetType(Single), 10, 3)

            m_plotPointsMoon = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting either mode clears the other, so the last setter called decides between bars and
    ''' line.
    ''' </summary>
    Public Property drawAsLine() As Boolean
        Get
            Return m_draw_line
        End Get
        Set
            m_draw_line = Value
            m_draw_bar = Not Value
        End Set
    End Property

    Public Property drawAsBar() As Boolean
        Get
            Return m_draw_bar
        End Get
        Set
            m_draw_bar = Value
            m_draw_line = Not Value
        End Set
    End Property
    Public Property fill() As Boolean
        Get
            Return m_fill
        End Get
        Set
            m_fill = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, DrawChart fits the altitude scale to the planet data's peak instead of using 90
    ''' degrees.
    ''' </summary>
    Public Property scaleAltitude() As Boolean
        Get
            Return m_scaleAltitude
        End Get
        Set
            m_scaleAltitude = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the 7-pixel line-mode pen; bars keep the data colour given to the constructor.
    ''' </summary>
    Public Property dataLinePenColour() As Color
        Get
            Return m_dataLinePenColour
        End Get
        Set
            m_dataLinePenColour = Value
            dataLinePen = New Pen(Value, 7.0F)
        End Set
    End Property

    ''' <summary>
    ''' Rounds to the nearest multiple of pSig, halves to even: 55 with 10 gives 5.5, which rounds
    ''' to 6, so 60; 64 gives 60.
    ''' </summary>
    Private Shared Function roundToSignificant(ByVal pNumb As Integer, ByVal pSig As Integer) As Integer
        '
        ' Used to round numbers to pSig.
        '
        Return Math.Round((CDbl(pNumb) / CDbl(pSig)), 0) * pSig
    End Function

End Class
End Namespace
