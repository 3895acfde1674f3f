/*
 * Draws a top-down plot of planet positions around the Sun into an off-screen bitmap and shows it
 * in a PictureBox. The constructor sizes that bitmap and its Graphics from the box. Each
 * drawHelioEcliptic call then clears the bitmap and draws axes, angle labels, the date and a Sun
 * image at the center. It finds each planet by name with FindListEntry, turns its distance and
 * longitude into a screen point with FindPointOnCircle, and stamps the planet's image and name
 * through drawPlanet. Inner and outer views each map distances with their own scale, and failures
 * in every method are reported through ValrilinMsg.MsgFatal.
 */
using EvroRio;
using ValviMex.My.Resources;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Reflection;
using System.Globalization;

namespace ValviMex
{
    /// <summary>
    /// One instance owns the images, fonts, pen and brush it draws with, and reuses the same mImg
    /// and mGraphics on every call.
    /// </summary>
    public class drawHelioEclipticType
    {
        /// <summary>
        /// Gap in pixels between each axis end and the image edge; it also reduces the radius
        /// available for placing planets.
        /// </summary>
        private readonly int m_borderSize = 15;
        /// <summary>
        /// Each image is built from the resources once per instance and reused on every draw.
        /// </summary>
        private readonly Bitmap sunImage = new(Resources.Sun);
        private readonly Bitmap sunSmallImage = new(Resources.SunSmall);
        private readonly Bitmap mercuryImage = new(Resources.mercury);
        private readonly Bitmap venusImage = new(Resources.venus);
        private readonly Bitmap earthImage = new(Resources.earth);
        private readonly Bitmap marsImage = new(Resources.mars);
        private readonly Bitmap jupiterImage = new(Resources.Jupiter);
        private readonly Bitmap saturnImage = new(Resources.Saturn);
        private readonly Bitmap uranusImage = new(Resources.Uranus);
        private readonly Bitmap neptuneImage = new(Resources.Neptune);
        private readonly Bitmap plutoImage = new(Resources.pluto);

        private enum planets
        {
            mercury, venus, earth, mars, jupiter, saturn, uranus, neptune, pluto
        }

        private enum planetsOrbitDays
        {
            mercury = 88,
            venus = 225,
            earth = 365,
            mars = 687,
            jupiter = 4332,
            saturn = 10755,
            uranus = 30687,
            neptune = 60190,
            pluto = 115320
        }

        // Drawing uses a 2D surface where the top-left is (0,0).
        // This draw routines require X,Y axes with a (0,0) in the middle.
        // This variables are used to accomplish this.

        private int m_xAxis_0_pt;         // Ox in screen corrds
        private int m_yAxis_0_pt;         // Oy in screen coords  
        /// <summary>
        /// Recomputed on every draw from the picture box size; together with m_borderSize these
        /// bound the axis length and the largest planet radius.
        /// </summary>
        private int m_halfWidth;
        private int m_halfHeight;
        private Point m_OriginPoint;      // (Ox,Oy) in screen. 

        readonly Color Colour_axis = Color.White;
        readonly Font m_axisFont = new("Arial", 12, FontStyle.Bold);
        readonly Font m_planetFont = new("Arial", 8, FontStyle.Bold);

        /// <summary>
        /// Distance that reaches the full usable radius in the inner view; a planet at this
        /// distance lands at the axis ends.
        /// </summary>
        private const double g_InnerPlanetAUscale = 1.8d;
        /// <summary>
        /// Distance that reaches the full usable radius in the outer view, so the outer planets fit
        /// in the same space as the inner ones.
        /// </summary>
        private const double g_OuterPlanetAUscale = 50d;
        private readonly SolidBrush m_brushAxisText;
        private readonly Pen axisPen;

        public Bitmap mImg { get; set; }
        public Graphics mGraphics { get; set; }
        /// <summary>
        /// mImg takes the box's size here, while each draw takes its center from the box's size at
        /// that time. A null box is reported and leaves mImg and mGraphics null.
        /// </summary>
        public drawHelioEclipticType(ref PictureBox pbEcliptic)
        {
            // The brush and pen are created before the null check, so they exist even when the
            // bitmap cannot be made.
            m_brushAxisText = new SolidBrush(Colour_axis);
            axisPen = new Pen(Colour_axis)
            {
                Width = 1.0F
            };
            try
            {
                if (pbEcliptic is null)
                {
                    throw new System.ArgumentNullException(nameof(pbEcliptic));
                }

                mImg = new Bitmap(pbEcliptic.Width, pbEcliptic.Height);
                mGraphics = Graphics.FromImage(mImg);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
            }
        }

        /// <summary>
        /// With the inner flag set, the large Sun and Mercury to Mars are drawn; with the outer
        /// flag set, Jupiter to Pluto are drawn, plus Earth when the last flag is set. If both
        /// flags are set, both groups land on the same image, each on its own scale. Planet images
        /// come only from these two flags.
        /// </summary>
        public void drawHelioEcliptic(DateTime pDate, List<planetList> pAllPlanets, ref PictureBox pbEcliptic, bool pDrawInnerPlanetsOnly, bool pDrawOuterPlanetsOnly, bool pDrawAllPlanets, bool cbEclipticOuterPlanetsAndEarth)
        {
            try
            {
                if (pAllPlanets is null)
                {
                    throw new ArgumentNullException(nameof(pAllPlanets));
                }

                if (pbEcliptic is null)
                {
                    throw new ArgumentNullException(nameof(pbEcliptic));
                }

                if (pbEcliptic is null)
                {
                    throw new ArgumentNullException(nameof(pbEcliptic));
                }

                // *** set up screen initial variables
                m_halfWidth = (int)Math.Round(pbEcliptic.Width / 2d);
                // Math.Round rounds halves to even, so a 601-pixel-wide box gives 300.5, which
                // becomes 300.
                m_halfHeight = (int)Math.Round(pbEcliptic.Height / 2d);
                m_xAxis_0_pt = (int)Math.Round(pbEcliptic.Width / 2d);
                m_yAxis_0_pt = (int)Math.Round(pbEcliptic.Height / 2d);
                m_OriginPoint = new Point(m_xAxis_0_pt, m_yAxis_0_pt);
                // The same bitmap is reused on every call, so clearing it removes the previous
                // frame before anything new is drawn.
                mGraphics.Clear(Color.Black);

                // *** draw axis ***
                mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt, m_yAxis_0_pt - m_halfHeight + m_borderSize);
                // Four arms run out from the center and each stops m_borderSize short of its edge;
                // in a 600×400 box the upper arm ends at y 15 and the right arm at x 585.
                mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt + m_halfWidth - m_borderSize, m_yAxis_0_pt);
                mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt, m_yAxis_0_pt + m_halfHeight - m_borderSize);
                mGraphics.DrawLine(axisPen, m_xAxis_0_pt, m_yAxis_0_pt, m_xAxis_0_pt - m_halfWidth + m_borderSize, m_yAxis_0_pt);

                // The labels fix the angle layout that FindPointOnCircle follows: 0 at the top, 90
                // on the left, 180 at the bottom and 270 on the right.
                mGraphics.DrawString("0", m_axisFont, m_brushAxisText, m_xAxis_0_pt, m_yAxis_0_pt - m_halfHeight + m_borderSize);
                // The label is pulled left by 15×2+15 = 45 pixels, to x 555 in a 600-wide box, so
                // the text stays inside the image.
                mGraphics.DrawString("270", m_axisFont, m_brushAxisText, m_xAxis_0_pt + m_halfWidth - m_borderSize * 2 - 15, m_yAxis_0_pt);
                // The label is raised by 30 pixels, to y 370 in a 400-high box, so it sits above
                // the bottom edge.
                mGraphics.DrawString("180", m_axisFont, m_brushAxisText, m_xAxis_0_pt, m_yAxis_0_pt + m_halfHeight - m_borderSize * 2);
                mGraphics.DrawString("90", m_axisFont, m_brushAxisText, m_xAxis_0_pt - m_halfWidth + m_borderSize, m_yAxis_0_pt);
                // The date is written in the top-left corner in the current culture's long date
                // format.
                mGraphics.DrawString(pDate.ToLongDateString(), m_axisFont, m_brushAxisText, 10, 10);
                if (pDrawInnerPlanetsOnly == true)
                {
                    // Subtracting half the image size centers the image; a 40-pixel-wide image at
                    // halfWidth 300 starts at x 280. The inner view uses the larger Sun.
                    mGraphics.DrawImage(sunImage, (int)Math.Round(m_halfWidth - sunImage.Width / 2d), (int)Math.Round(m_halfHeight - sunImage.Height / 2d));
                }
                else
                {
                    mGraphics.DrawImage(sunSmallImage, (int)Math.Round(m_halfWidth - sunSmallImage.Width / 2d), (int)Math.Round(m_halfHeight - sunSmallImage.Height / 2d));
                }

                if (pDrawAllPlanets == true)
                {
                    _ = pAllPlanets[FindListEntry(pAllPlanets, "Mercury")].helioEclipticDist + pAllPlanets[FindListEntry(pAllPlanets, "Pluto")].helioEclipticDist;
                }

                if (pDrawOuterPlanetsOnly == true)
                {
                    _ = pAllPlanets[FindListEntry(pAllPlanets, "Saturn")].helioEclipticDist + pAllPlanets[FindListEntry(pAllPlanets, "Pluto")].helioEclipticDist;
                }

                if (pDrawInnerPlanetsOnly == true)
                {
                    _ = pAllPlanets[FindListEntry(pAllPlanets, "Mercury")].helioEclipticDist + pAllPlanets[FindListEntry(pAllPlanets, "Mars")].helioEclipticDist;
                }

                double scaleMaxRadius;
                Point planetPoint;
                if (pDrawInnerPlanetsOnly == true)
                {
                    // With a 600×400 box, min(300,200)−15 = 185 usable pixels, and 185/1.8 ≈ 102.8
                    // pixels per unit, so a distance of 1.0 lands about 103 pixels from the
                    // center.
                    scaleMaxRadius = (Math.Min(m_halfWidth, m_halfHeight) - m_borderSize) / g_InnerPlanetAUscale;
                    // Each planet is looked up twice, for its distance and its longitude; the name
                    // must match an entry in pAllPlanets, ignoring case.
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Mercury")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Mercury")].helioEclipticLong);
                    drawPlanet("Mercury", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Venus")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Venus")].helioEclipticLong);
                    drawPlanet("Venus", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Earth")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Earth")].helioEclipticLong);
                    drawPlanet("Earth", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Mars")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Mars")].helioEclipticLong);
                    drawPlanet("Mars", planetPoint);
                }

                if (pDrawOuterPlanetsOnly == true)
                {
                    // With the same 600×400 box, 185 / 50 = 3.7 px per AU.
                    scaleMaxRadius = (Math.Min(m_halfWidth, m_halfHeight) - m_borderSize) / g_OuterPlanetAUscale;
                    // Earth is drawn here on the outer scale, so at 3.7 pixels per unit a distance
                    // near 1 places it only a few pixels from the center, inside the Sun image.
                    if (cbEclipticOuterPlanetsAndEarth == true)
                    {
                        planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Earth")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Earth")].helioEclipticLong);
                        drawPlanet("Earth", planetPoint);
                    }

                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Jupiter")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Jupiter")].helioEclipticLong);
                    drawPlanet("Jupiter", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Saturn")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Saturn")].helioEclipticLong);
                    drawPlanet("Saturn", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Uranus")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Uranus")].helioEclipticLong);
                    drawPlanet("Uranus", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Neptune")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Neptune")].helioEclipticLong);
                    drawPlanet("Neptune", planetPoint);
                    planetPoint = FindPointOnCircle(m_OriginPoint, pAllPlanets[FindListEntry(pAllPlanets, "Pluto")].helioEclipticDist * scaleMaxRadius, pAllPlanets[FindListEntry(pAllPlanets, "Pluto")].helioEclipticLong);
                    drawPlanet("Pluto", planetPoint);
                }

                // Handing the finished bitmap to the box shows the new frame; the box and this
                // instance share the same mImg.
                pbEcliptic.Image = mImg;
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
            }
        }

        /// <summary>
        /// Turns a radius in pixels and an angle in degrees into a screen point, with the angle
        /// running counter-clockwise from the top as the axis labels show. Each 90-degree quadrant
        /// is handled on its own.
        /// </summary>
        private static Point FindPointOnCircle(Point originPoint, double radius, double angleDegrees)
        {
            try
            {
                // Each quadrant reduces the angle to 0–90 degrees, measured from the axis the
                // quadrant starts at.
                var translatedAngle = angleDegrees;
                if (angleDegrees >= 0d & (angleDegrees <= 90d))
                {
                    translatedAngle = 90d - angleDegrees;
                }

                if (angleDegrees > 90d & (angleDegrees <= 180d))
                {
                    translatedAngle = angleDegrees - 90d;
                }

                if (angleDegrees > 180d & (angleDegrees <= 270d))
                {
                    translatedAngle = angleDegrees - 180d;
                }

                if (angleDegrees > 270d)
                {
                    translatedAngle = angleDegrees - 270d;
                }

                // The factor converts degrees to radians for Math.Sin and Math.Cos, and both
                // offsets are rounded to whole pixels.
                var offsetY = (int)Math.Round(radius * Math.Sin(translatedAngle * 17.453292519943295E-03));
                var offsetX = (int)Math.Round(radius * Math.Cos(translatedAngle * 17.453292519943295E-03));
                int x = 0;
                int y = 0;
                // Screen Y grows downward, so subtracting moves a point up. For example, 0° gives
                // translatedAngle 90, offsetX 0 and offsetY = radius, which places the point
                // straight above the origin, matching the "0" label.
                if (angleDegrees >= 0d & (angleDegrees <= 90d))
                {
                    x = originPoint.X - offsetX;
                    y = originPoint.Y - offsetY;
                }

                // With 135°, the reduced angle is 45 and both offsets are radius×0.707, so the
                // point goes left of and below the origin.
                if (angleDegrees > 90d & (angleDegrees <= 180d))
                {
                    x = originPoint.X - offsetX;
                    y = originPoint.Y + offsetY;
                }

                // Here the offsets swap roles. With 270°, the reduced angle is 90 and offsetY
                // equals the radius, so x is origin plus radius, under the "270" label.
                if (angleDegrees > 180d & (angleDegrees <= 270d))
                {
                    x = originPoint.X + offsetY;
                    y = originPoint.Y + offsetX;
                }

                // With 360°, the reduced angle is 90, offsetX is 0 and offsetY is the radius,
                // which brings the point back to the top.
                if (angleDegrees > 270d)
                {
                    x = originPoint.X + offsetX;
                    y = originPoint.Y - offsetY;
                }

                // A negative angle matches no branch, so x and y stay 0 and the point is the
                // bitmap's top-left corner.
                return new Point(x, y);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
            }

            // This is reached only after an exception has been reported, and it gives the point
            // (0,0).
            return default;
        }

        /// <summary>
        /// Centers the named planet's image on the point by subtracting half its size, matching the
        /// name without regard to case, then writes the name beside it. An unknown name draws only
        /// the label.
        /// </summary>
        private void drawPlanet(string pPlanetName, Point pPnt)
        {
            try
            {
                switch ((pPlanetName.ToUpper(CultureInfo.InvariantCulture) ?? ""))
                {

                    case "MERCURY":
                        {
                            mGraphics.DrawImage(mercuryImage, (int)Math.Round(pPnt.X - mercuryImage.Width / 2d), (int)Math.Round(pPnt.Y - mercuryImage.Height / 2d));
                            break;
                        }

                    case "VENUS":
                        {
                            mGraphics.DrawImage(venusImage, (int)Math.Round(pPnt.X - venusImage.Width / 2d), (int)Math.Round(pPnt.Y - venusImage.Height / 2d));
                            break;
                        }

                    case "EARTH":
                        {
                            mGraphics.DrawImage(earthImage, (int)Math.Round(pPnt.X - earthImage.Width / 2d), (int)Math.Round(pPnt.Y - earthImage.Height / 2d));
                            break;
                        }

                    case "MARS":
                        {
                            mGraphics.DrawImage(marsImage, (int)Math.Round(pPnt.X - marsImage.Width / 2d), (int)Math.Round(pPnt.Y - marsImage.Height / 2d));
                            break;
                        }

                    case "JUPITER":
                        {
                            mGraphics.DrawImage(jupiterImage, (int)Math.Round(pPnt.X - jupiterImage.Width / 2d), (int)Math.Round(pPnt.Y - jupiterImage.Height / 2d));
                            break;
                        }

                    case "SATURN":
                        {
                            mGraphics.DrawImage(saturnImage, (int)Math.Round(pPnt.X - saturnImage.Width / 2d), (int)Math.Round(pPnt.Y - saturnImage.Height / 2d));
                            break;
                        }

                    case "URANUS":
                        {
                            mGraphics.DrawImage(uranusImage, (int)Math.Round(pPnt.X - uranusImage.Width / 2d), (int)Math.Round(pPnt.Y - uranusImage.Height / 2d));
                            break;
                        }

                    case "NEPTUNE":
                        {
                            mGraphics.DrawImage(neptuneImage, (int)Math.Round(pPnt.X - neptuneImage.Width / 2d), (int)Math.Round(pPnt.Y - neptuneImage.Height / 2d));
                            break;
                        }

                    case "PLUTO":
                        {
                            mGraphics.DrawImage(plutoImage, (int)Math.Round(pPnt.X - plutoImage.Width / 2d), (int)Math.Round(pPnt.Y - plutoImage.Height / 2d));
                            break;
                        }
                }

                // The label starts 7 pixels right of the center and shows the name exactly as
                // passed.
                mGraphics.DrawString(pPlanetName, m_planetFont, m_brushAxisText, pPnt.X + 7, pPnt.Y);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
            }
        }

        /// <summary>
        /// Counts entries until the first name that matches without regard to case and returns that
        /// index. If nothing matches, the result equals the list's count, so the caller's indexer
        /// throws and the caller's catch reports the error.
        /// </summary>
        private static int FindListEntry(List<planetList> pAllPlanets, string pPlanet)
        {
            try
            {
                var counter = default(int);
                foreach (planetList ThisPlanet in pAllPlanets)
                {
                    if ((ThisPlanet.name.ToUpper(CultureInfo.InvariantCulture) ?? "") == (pPlanet.ToUpper(CultureInfo.InvariantCulture) ?? ""))
                    {
                        break;
                    }

                    counter++;
                }

                return counter;
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
                // Rethrowing after the report means the calling method's catch reports the same
                // failure a second time, for example when the list or a name is null.
                throw;
            }
        }
    }
}
