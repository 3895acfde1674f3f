/*
 * Renders a Jupiter-centred view of the four Galilean moons into one off-screen bitmap and hands
 * it to a PictureBox. The constructor sizes that bitmap and its Graphics once, and each
 * drawJupiterSystem call clears and repaints everything on the same surface, so it must come after
 * construction. Moon offsets from pJdc are flipped by correctXYforView for the chosen
 * gDrawingView, scaled to pixels, and drawn as dots only when the per-minute visibility table for
 * the requested time says so. Each moon also gets a label and an entry in a running visibility
 * summary. drawCompass and drawKey then add the orientation cross and the colour key before the
 * bitmap is assigned, and any exception goes to ValrilinMsg.MsgFatal with the method name.
 */
using EvroRio;
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Runtime.CompilerServices;
using static ValviMex.jupiterMoons;

namespace ValviMex
{
    public class drawJupiterAndMoons
    {
        /// <summary>
        /// Each value changes both the sign flip in correctXYforView and the compass letters in
        /// drawCompass, as well as the caption text.
        /// </summary>
        public enum drawingViewType
        {
            terrestrial,
            inverted,
            mirror
        };
        /// <summary>
        /// The drawing surface is shared by all the drawing methods. It is created in the
        /// constructor at the size of the PictureBox passed there and reused on every redraw, while
        /// drawJupiterSystem takes its coordinates from the size of the box it is given.
        /// </summary>
        public Bitmap mimg { get; set; }
        public Graphics mgraphics { get; set; }

        /// <summary>
        /// The Jupiter picture is drawn unscaled and centred, so its pixel size does not follow
        /// gJupRadiAsPixels.
        /// </summary>
        private Bitmap jupiterImage = new Bitmap(My.Resources.Resources.JupiterLarge);
        private Color Colour_axis = Color.White;
        private SolidBrush m_brushAxisText;
        private Font m_planetFont = new Font("Arial", 8, FontStyle.Bold);
        private Font m_LabelFont = new Font("Arial", 10, FontStyle.Regular);

        private Pen axisPen;
        private SolidBrush m_brushIO = new SolidBrush(Color.Red);
        private SolidBrush m_brushEuropa = new SolidBrush(Color.Green);
        private SolidBrush m_brushCallisto = new SolidBrush(Color.LightSalmon);
        private SolidBrush m_brushGanymede = new SolidBrush(Color.LightYellow);

        /// <summary>
        /// Defaults to mirror. Set it before calling drawJupiterSystem, since the one value drives
        /// the caption, the coordinate flips and the compass letters.
        /// </summary>
        public drawingViewType gDrawingView { get; set; } = drawingViewType.mirror;
        /// <summary>
        /// Pixels per unit of moon offset, recomputed on each draw so that 30 units fill half the
        /// picture width; for example, 600 px wide gives 300 / 30 = 10.
        /// </summary>
        private float gJupRadiAsPixels;
        private const int gCallistoOrbitInJupRadi = 30;

        /// <summary>
        /// Moon dots are 4 px on the chart and 8 px in the key.
        /// </summary>
        private const int gMoonSizePixels = 4;
        private const int gMoonKeySizePixels = 8;

        private int m_xAxis_0_pt;
        private int m_yAxis_0_pt;
        private int m_halfWidth;
        private int m_halfHeight;
        private Point m_OriginPoint;

        /// <summary>
        /// A null box is reported through MsgFatal instead of being thrown, which leaves mimg and
        /// mgraphics unset.
        /// </summary>
        public drawJupiterAndMoons(ref PictureBox pbEcliptic)
        {
            m_brushAxisText = new SolidBrush(Colour_axis);
            axisPen = new Pen(Colour_axis, 1);
            try
            {
                if (pbEcliptic == null)
                    throw new ArgumentNullException(nameof(pbEcliptic));

                mimg = new Bitmap(pbEcliptic.Width, pbEcliptic.Height);
                mgraphics = Graphics.FromImage(mimg);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// pDailyVis needs at least four entries in the order Io, Europa, Ganymede, Callisto, each
        /// holding arrays indexed by minute of day. pCalcDateTime picks the slot; for example,
        /// 13:45 gives 13*60+45 = 825.
        /// </summary>
        public void drawJupiterSystem(ref PictureBox pbJupiter, JovianDataAndCoordinates pJdc, gDailyVisibility[] pDailyVis, DateTime pCalcDateTime)
        {
            try
            {
                if (pDailyVis == null)
                    throw new ArgumentNullException(nameof(pDailyVis));

                if (pbJupiter == null)
                    throw new ArgumentNullException(nameof(pbJupiter));
                else
                {
                    // Axes
                    m_halfWidth = (int)Math.Round(pbJupiter.Width / 2.0);
                    // Odd sizes round to even: a height of 401 gives 200.5, which Math.Round turns
                    // into 200.
                    m_halfHeight = (int)Math.Round(pbJupiter.Height / 2.0);
                    m_xAxis_0_pt = (int)Math.Round(pbJupiter.Width / 2.0);
                    m_yAxis_0_pt = (int)Math.Round(pbJupiter.Height / 2.0);
                    m_OriginPoint = new Point(m_xAxis_0_pt, m_yAxis_0_pt);

                    //Conversion Jupiter diametres to pixels
                    gJupRadiAsPixels = (float)(pbJupiter.Width / 2.0 / gCallistoOrbitInJupRadi);

                    // Clearing first removes the previous frame, because the same bitmap is reused
                    // on every call.
                    mgraphics.Clear(Color.Black);

                    // Subtracting half the image size puts the picture's centre on the origin.
                    mgraphics.DrawImage(this.jupiterImage, Convert.ToSingle(m_halfWidth - jupiterImage.Width / 2.0), Convert.ToSingle(m_halfHeight - jupiterImage.Height / 2.0));

                    float x, y;
                    string labelStr = "";
                    // A gDrawingView outside the three cases leaves the caption empty.
                    switch (gDrawingView)
                    {
                        case drawingViewType.terrestrial: labelStr = "Terrestrial View (e.g. Binocular)"; break;
                        case drawingViewType.inverted: labelStr = "Inverted View (e.g. Newtonian or SCT with no diaganol)"; break;
                        case drawingViewType.mirror: labelStr = "Mirror View (e.g. Newtonian or SCT with diaganol)"; break;
                    }
                    mgraphics.DrawString(labelStr, m_planetFont, m_brushAxisText, 5, 5);

                    string eventStr = "";
                    string visSummaryStr = "";

                    // Io
                    x = Convert.ToSingle(pJdc.ioX);
                    y = Convert.ToSingle(pJdc.ioY);
                    // The flip happens before scaling, and the subtraction below then puts
                    // positive X to the left and positive Y upward. For example, in mirror view
                    // with scale 10 and width 600, ioX 5.9 gives x = 300 - 59 = 241, while
                    // terrestrial view negates it first and gives 359.
                    correctXYforView(ref x, ref y, gDrawingView);
                    x = m_halfWidth - x * gJupRadiAsPixels;
                    y = m_halfHeight - y * gJupRadiAsPixels;
                    // The event text is read for every moon, whether it is visible or not.
                    eventStr = pDailyVis[0].EventLabelByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute];
                    // A hidden moon gets no dot, only its label with ", no vis" added and a
                    // matching summary entry.
                    if (pDailyVis[0].VisibilityByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute] == true)
                    {
                        // The dot's top-left corner, not its centre, sits on the computed point.
                        mgraphics.FillEllipse(m_brushIO, x, y, gMoonSizePixels, gMoonSizePixels);
                        // Io assigns rather than appends, so it starts the summary; the other
                        // three moons append to it.
                        visSummaryStr = "I - Vis. ";
                    }
                    else
                    {
                        eventStr = eventStr + ", no vis";
                        visSummaryStr = "I - " + eventStr + ".  ";
                    }
                    // The label sits 35 px above the moon point and is drawn even when the moon is
                    // hidden.
                    mgraphics.DrawString("I " + eventStr, m_LabelFont, m_brushAxisText, x, y - 35);

                    // Europa
                    x = Convert.ToSingle(pJdc.europaX);
                    y = Convert.ToSingle(pJdc.europaY);
                    correctXYforView(ref x, ref y, gDrawingView);
                    x = m_halfWidth - x * gJupRadiAsPixels;
                    y = m_halfHeight - y * gJupRadiAsPixels;
                    // Same steps as Io using table entry 1; only the brush and the letter differ.
                    eventStr = pDailyVis[1].EventLabelByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute];
                    if (pDailyVis[1].VisibilityByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute] == true)
                    {
                        mgraphics.FillEllipse(m_brushEuropa, x, y, gMoonSizePixels, gMoonSizePixels);
                        visSummaryStr = visSummaryStr + "E - vis. ";
                    }
                    else
                    {
                        eventStr = eventStr + ", no vis";
                        visSummaryStr = visSummaryStr + "E - " + eventStr + ".  ";
                    }
                    mgraphics.DrawString("E " + eventStr, m_LabelFont, m_brushAxisText, x, y - 35);

                    // Ganymede
                    x = Convert.ToSingle(pJdc.ganymedeX);
                    y = Convert.ToSingle(pJdc.ganymedeY);
                    correctXYforView(ref x, ref y, gDrawingView);
                    x = m_halfWidth - x * gJupRadiAsPixels;
                    y = m_halfHeight - y * gJupRadiAsPixels;
                    // Table entry 2.
                    eventStr = pDailyVis[2].EventLabelByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute];
                    if (pDailyVis[2].VisibilityByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute] == true)
                    {
                        mgraphics.FillEllipse(m_brushGanymede, x, y, gMoonSizePixels, gMoonSizePixels);
                        visSummaryStr = visSummaryStr + "G - vis. ";
                    }
                    else
                    {
                        eventStr = eventStr + ", no vis";
                        visSummaryStr = visSummaryStr + "G - " + eventStr + ".  ";
                    }
                    mgraphics.DrawString("G " + eventStr, m_LabelFont, m_brushAxisText, x, y - 35);

                    // Callisto
                    x = Convert.ToSingle(pJdc.callistoX);
                    y = Convert.ToSingle(pJdc.callistoY);
                    correctXYforView(ref x, ref y, gDrawingView);
                    x = m_halfWidth - x * gJupRadiAsPixels;
                    y = m_halfHeight - y * gJupRadiAsPixels;
                    // Table entry 3.
                    eventStr = pDailyVis[3].EventLabelByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute];
                    if (pDailyVis[3].VisibilityByMinute[pCalcDateTime.Hour * 60 + pCalcDateTime.Minute] == true)
                    {
                        mgraphics.FillEllipse(m_brushCallisto, x, y, gMoonSizePixels, gMoonSizePixels);
                        visSummaryStr = visSummaryStr + "C - vis. ";
                    }
                    else
                    {
                        eventStr = eventStr + ", no vis";
                        visSummaryStr = visSummaryStr + "C - " + eventStr + ".  ";
                    }
                    mgraphics.DrawString("C " + eventStr, m_LabelFont, m_brushAxisText, x, y - 35);

                    // Orientation key
                    drawCompass(pbJupiter.Width);

                    //Relative Size, colour key
                    drawKey(pbJupiter.Height);

                    //Visibility summary
                    mgraphics.DrawString("Visibility Summary: " + visSummaryStr, m_LabelFont, m_brushAxisText, pbJupiter.Width - 470, pbJupiter.Height - 28); // right hand side

                    // The shared bitmap itself is assigned, so the box shows the object that the
                    // next call will clear and redraw.
                    pbJupiter.Image = mimg;
                }
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }
        /// <summary>
        /// Negates X for terrestrial and Y for inverted, while mirror or any other value leaves
        /// both untouched. With the screen mapping in drawJupiterSystem, terrestrial therefore puts
        /// positive X to the right and inverted puts positive Y downward.
        /// </summary>
        private static void correctXYforView(ref float pXpos, ref float pYpos, drawingViewType pView)
        {
            // fixup depending on the view required
            try
            {
                switch (pView)
                {
                    case drawingViewType.terrestrial:
                        pXpos = -pXpos;
                        break;
                    case drawingViewType.inverted:
                        pYpos = -pYpos;
                        break;
                    case drawingViewType.mirror:
                        break;
                    default:
                        break;
                }
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws a 40 px cross centred at (width-40, 40) with a direction letter at each end. The
        /// letters follow the flips in correctXYforView: compared with mirror, inverted swaps N and
        /// S, and terrestrial swaps E and W.
        /// </summary>
        private void drawCompass(int pPicWidth)
        {
            try
            {
                //Orientation of features
                mgraphics.DrawLine(axisPen, pPicWidth - 60, 40, pPicWidth - 20, 40);
                mgraphics.DrawLine(axisPen, pPicWidth - 40, 20, pPicWidth - 40, 60);
                string T = "";
                string L = "";
                string R = "";
                string B = "";
                switch (gDrawingView)
                {
                    case drawingViewType.terrestrial:  // N S Up Down
                        T = "N";
                        L = "E";
                        R = "W";
                        B = "S";
                        break;
                    case drawingViewType.inverted:  // S N Up Down
                        T = "S";
                        L = "W";
                        R = "E";
                        B = "N";
                        break;
                    case drawingViewType.mirror:  // N S R L
                        T = "N";
                        L = "W";
                        R = "E";
                        B = "S";
                        break;
                }
                mgraphics.DrawString(T, m_planetFont, m_brushAxisText, pPicWidth - 45, 2);
                mgraphics.DrawString(B, m_planetFont, m_brushAxisText, pPicWidth - 45, 62);
                mgraphics.DrawString(L, m_planetFont, m_brushAxisText, pPicWidth - 75, 33);
                mgraphics.DrawString(R, m_planetFont, m_brushAxisText, pPicWidth - 20, 33);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }
        /// <summary>
        /// Draws the key inside a 280 px wide box whose top is 35 px above the bottom edge, with
        /// the box height taken from gCallistoOrbitInJupRadi (30 px). Each 8 px dot has its name 10
        /// px to its right.
        /// </summary>
        private void drawKey(int pPicHeight)
        {
            try
            {
                //key
                mgraphics.DrawRectangle(axisPen, 5, pPicHeight - 35, 280, gCallistoOrbitInJupRadi);

                mgraphics.FillEllipse(m_brushIO, 20, pPicHeight - 25, gMoonKeySizePixels, gMoonKeySizePixels);
                mgraphics.DrawString("Io", m_planetFont, m_brushAxisText, 30, pPicHeight - 25);

                mgraphics.FillEllipse(m_brushEuropa, 60, pPicHeight - 25, gMoonKeySizePixels, gMoonKeySizePixels);
                mgraphics.DrawString("Europa", m_planetFont, m_brushAxisText, 70, pPicHeight - 25);

                mgraphics.FillEllipse(m_brushGanymede, 130, pPicHeight - 25, gMoonKeySizePixels, gMoonKeySizePixels);
                mgraphics.DrawString("Ganymede", m_planetFont, m_brushAxisText, 140, pPicHeight - 25);

                mgraphics.FillEllipse(m_brushCallisto, 220, pPicHeight - 25, gMoonKeySizePixels, gMoonKeySizePixels);
                mgraphics.DrawString("Callisto", m_planetFont, m_brushAxisText, 230, pPicHeight - 25);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

    }
}
