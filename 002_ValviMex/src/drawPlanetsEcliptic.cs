/*
 * Plots nine bodies, the Sun and Mercury through Pluto, as icons on a right ascension and
 * declination chart. draw copies the PictureBox's current image and maps each body's RA and Dec
 * from the VSOP87Controller to pixels inside a 40 px margin. It draws the icon centred on that
 * point with the body's name to the right, then puts the copy back into the box. The box must
 * already hold an image before the call, and any exception goes to ValrilinMsg.MsgFatal with the
 * method name.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using EvroRio; // show msgbox

namespace ValviMex
{
    public class drawPlanetsEcliptic
    {
        /// <summary>
        /// Icons are loaded once per instance from resources and reused on every draw.
        /// </summary>
        private Bitmap sunImage = new Bitmap(My.Resources.Resources.Sun);
        private Bitmap mercuryImage = new Bitmap(My.Resources.Resources.mercury24);
        private Bitmap venusImage = new Bitmap(My.Resources.Resources.venus24);
        private Bitmap marsImage = new Bitmap(My.Resources.Resources.mars24);
        private Bitmap jupiterImage = new Bitmap(My.Resources.Resources.Jupiter24);
        private Bitmap saturnImage = new Bitmap(My.Resources.Resources.Saturn24);
        private Bitmap uranusImage = new Bitmap(My.Resources.Resources.Uranus24);
        private Bitmap neptuneImage = new Bitmap(My.Resources.Resources.Neptune24);
        private Bitmap plutoImage = new Bitmap(My.Resources.Resources.pluto24);
        /// <summary>
        /// The constants this uses are declared below it, which is fine because C# resolves
        /// constants at compile time. FONT_STYLE_REG of 0 is FontStyle.Regular.
        /// </summary>
        private Font ObjectLabelFontNoItalic = new Font(FONT_NAME, FONT_SIZE, FONT_STYLE_REG);

        private const string FONT_NAME = "Microsoft Sans Serif";
        private const float FONT_SIZE = 20f;
        private const FontStyle FONT_STYLE_REG = 0;
        /// <summary>
        /// Margin on each side of the plot area; the plot width and height below subtract twice
        /// this, 80 px.
        /// </summary>
        private const int GRID_MARGIN = 40;

        public void draw(ref PictureBox pbCelestial, VALRILINPlanetsVSOP87Lib.VSOP87Controller pctl)
        {
            try
            {
                if (pctl == null)
                    throw new ArgumentNullException(nameof(pctl));

                if (pbCelestial == null)
                    throw new ArgumentNullException(nameof(pbCelestial));
                else
                {
                    // Works on a copy of whatever image the box holds now. Since the result is put
                    // back into the box, a later call draws on top of it unless the caller resets
                    // the image.
                    Bitmap backgroundImage = new Bitmap(pbCelestial.Image);
                    Graphics gfx = Graphics.FromImage(backgroundImage);

                    // The box shows this resource image until the final assignment, and it keeps
                    // showing it if an exception stops the drawing.
                    pbCelestial.Image = My.Resources.Resources.celestial;

                    int w = backgroundImage.Width - 80;
                    int h;
                    double pixelsPerMinute;
                    double pixelsPer10Mins;
                    h = backgroundImage.Height - 80;
                    // The plot width spans 24 h of RA, 1440 minutes; for example, a 1040 px image
                    // gives w = 960, about 0.667 px per minute.
                    pixelsPerMinute = w / 1440.0;   //(24*60) ie: max right hand margin at right ascension of 24hrs 0
                    // The height spans 3600 arcminutes, 60 degrees of declination from +30 at the
                    // top to -30 at the bottom; a 640 px image gives h = 600, 1/6 px per
                    // arcminute.
                    pixelsPer10Mins = h / 3600.0;

                    // convert RA to X, Dec to Y.  Destination: Picture box image, offset by size of planet image width, height
                    double X;
                    double Y;

                    // Sun
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.SunRA / 15.0) * 60 * pixelsPerMinute;
                    // RA is divided by 15 to give hours, then multiplied by 60 for minutes, and
                    // measured leftward from the right margin. Dec becomes arcminutes below +30.
                    // With the sizes above, RA 90 and Dec +10 give X = 1000 - 360*0.667 = 760 and
                    // Y = 40 + 1200/6 = 240.
                    Y = GRID_MARGIN + (30.0 - pctl.SunDec) * 60 * pixelsPer10Mins;
                    // Subtracting half the icon size centres the icon; the name starts 5 px right
                    // of the centre at the same Y.
                    gfx.DrawImage(sunImage, (int)Math.Round(X - sunImage.Width / 2.0), (int)Math.Round(Y - sunImage.Height / 2.0));
                    gfx.DrawString("Sun", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Mercury
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.MercuryRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.MercuryDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(mercuryImage, (int)Math.Round(X - mercuryImage.Width / 2.0), (int)Math.Round(Y - mercuryImage.Height / 2.0));
                    gfx.DrawString("Mercury", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Venus
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.VenusRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.VenusDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(venusImage, (int)Math.Round(X - venusImage.Width / 2.0), (int)Math.Round(Y - venusImage.Height / 2.0));
                    gfx.DrawString("Venus", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Mars
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.MarsRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.MarsDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(marsImage, (int)Math.Round(X - marsImage.Width / 2.0), (int)Math.Round(Y - marsImage.Height / 2.0));
                    gfx.DrawString("Mars", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Jupiter
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.JupiterRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.JupiterDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(jupiterImage, (int)Math.Round(X - jupiterImage.Width / 2.0), (int)Math.Round(Y - jupiterImage.Height / 2.0));
                    gfx.DrawString("Jupiter", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Saturn
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.SaturnRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.SaturnDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(saturnImage, (int)Math.Round(X - saturnImage.Width / 2.0), (int)Math.Round(Y - saturnImage.Height / 2.0));
                    gfx.DrawString("Saturn", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Uranus
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.UranusRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.UranusDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(uranusImage, (int)Math.Round(X - uranusImage.Width / 2.0), (int)Math.Round(Y - uranusImage.Height / 2.0));
                    gfx.DrawString("Uranus", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Neptune
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.NeptuneRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.NeptuneDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(neptuneImage, (int)Math.Round(X - neptuneImage.Width / 2.0), (int)Math.Round(Y - neptuneImage.Height / 2.0));
                    gfx.DrawString("Neptune", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // Pluto
                    X = backgroundImage.Width - GRID_MARGIN - (pctl.PlutoRA / 15) * 60 * pixelsPerMinute;
                    Y = GRID_MARGIN + (30.0 - pctl.PlutoDec) * 60 * pixelsPer10Mins;
                    gfx.DrawImage(plutoImage, (int)Math.Round(X - plutoImage.Width / 2.0), (int)Math.Round(Y - plutoImage.Height / 2.0));
                    gfx.DrawString("Pluto", ObjectLabelFontNoItalic, Brushes.White, (float)(X + 5.0), (float)Y);

                    // The Graphics is released before the bitmap is handed to the box, and
                    // backgroundImage stays in use as the displayed image.
                    gfx.Dispose();
                    pbCelestial.Image = backgroundImage;
                }
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }
    }
}
