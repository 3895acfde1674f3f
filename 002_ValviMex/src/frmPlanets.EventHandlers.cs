/*
 * Event handlers for the planets form. The date steppers and the two animation timers move
 * dtpDateLocal and then recalculate, so that date picker is the state they all share. The Monthly
 * Moon day boxes and pictures look up their day by position in _MoonMonthlytxtLabels and
 * _MoonMonthlyimgPhases. That position is also the row they read from _MoonMonthlyData, so the two
 * lists and the table must stay in the same order. The Jupiter buttons shift a UTC clock and
 * redraw the moons, and the menu items open dialogs, the help file or the web site.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using EvroRio;

namespace ValviMex
{
    /// <summary>
    /// The handlers that frmPlanets.InitializeComponent.cs wires, and the day boxes of the Monthly
    /// Moon tab that MoonMonthlySetUpFieldCollections reads.
    /// </summary>
    public partial class frmPlanets
    {
        /// <summary>
        /// Read-only accessors for day boxes 4 to 26. Each returns its _txtLabel_ field as it
        /// stands, so callers can read and use the box but cannot replace it.
        /// </summary>
        internal virtual TextBox txtLabel_4 => _txtLabel_4;
        internal virtual TextBox txtLabel_5 => _txtLabel_5;
        internal virtual TextBox txtLabel_6 => _txtLabel_6;
        internal virtual TextBox txtLabel_7 => _txtLabel_7;
        internal virtual TextBox txtLabel_8 => _txtLabel_8;
        internal virtual TextBox txtLabel_9 => _txtLabel_9;
        internal virtual TextBox txtLabel_10 => _txtLabel_10;
        internal virtual TextBox txtLabel_11 => _txtLabel_11;
        internal virtual TextBox txtLabel_12 => _txtLabel_12;
        internal virtual TextBox txtLabel_13 => _txtLabel_13;
        internal virtual TextBox txtLabel_14 => _txtLabel_14;
        internal virtual TextBox txtLabel_15 => _txtLabel_15;
        internal virtual TextBox txtLabel_16 => _txtLabel_16;
        internal virtual TextBox txtLabel_17 => _txtLabel_17;
        internal virtual TextBox txtLabel_18 => _txtLabel_18;
        internal virtual TextBox txtLabel_19 => _txtLabel_19;
        internal virtual TextBox txtLabel_20 => _txtLabel_20;
        internal virtual TextBox txtLabel_21 => _txtLabel_21;
        internal virtual TextBox txtLabel_22 => _txtLabel_22;
        internal virtual TextBox txtLabel_23 => _txtLabel_23;
        internal virtual TextBox txtLabel_24 => _txtLabel_24;
        internal virtual TextBox txtLabel_25 => _txtLabel_25;
        internal virtual TextBox txtLabel_26 => _txtLabel_26;

        /// <summary>
        /// Words for the result codes that MonthlyMoonLoadPhaseImages keeps in _MoonMonthlyData.
        /// </summary>
        private static readonly string[] MoonResultWords = { "Rises and sets today", "No moon rise", "No moon set", "Down all day", "Up all day" };

        /// <summary>
        /// Steps the date back one day and then reuses the Calculate handler, passing on the same
        /// sender and arguments.
        /// </summary>
        private void btnDayMinusOne_Click(object sender, EventArgs e)
        {
            dtpDateLocal.Value = dtpDateLocal.Value.AddDays(-1);
            btnCalculate_Click(sender, e);
        }

        private void btnDayPlusOne_Click(object sender, EventArgs e)
        {
            dtpDateLocal.Value = dtpDateLocal.Value.AddDays(1);
            btnCalculate_Click(sender, e);
        }

        /// <summary>
        /// Startup fills the list before the graphs exist; the times follow the zone from then on.
        /// </summary>
        private void cbTimeZones_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (drawJupiterSystem != null)
                CalculateTimes();
        }

        /// <summary>
        /// Marking every key as handled drops typed text, so the zone can only change by picking
        /// from the list.
        /// </summary>
        private void cbTimeZones_KeyPress(object sender, KeyPressEventArgs e) => e.Handled = true;

        private void cbLatNorthSouth_KeyPress(object sender, KeyPressEventArgs e) => e.Handled = true;

        private void txtLongitudeDegs_KeyPress(object sender, KeyPressEventArgs e)
        {
            // The key character is cast to short and checked by UtlNumericOnly. A result of 0
            // marks the key handled, so it never reaches the box.
            e.Handled = fieldValidation.UtlNumericOnly((short)e.KeyChar) == 0;
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            try
            {
                // If validation fails, the method returns before anything is written, and no zone
                // is saved.
                if (!validateLongAndLatitude())
                    return;
                My.MySettingsProperty.Settings.TZID = Convert.ToString(cbTimeZones.SelectedValue);
                My.MySettingsProperty.Settings.Save();
            }
            catch (Exception ex)
            {
                // Any failure is reported through MsgFatal along with the name of the running
                // method, so it is not rethrown.
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// All three ecliptic controls redraw with (true, false), the same arguments the
        /// heliocentric timer tick uses. The celestial tick passes (false, true) instead.
        /// </summary>
        private void rbEclipticInnerPlanets_Click(object sender, EventArgs e) => CalculateAllPlanetPositions(true, false);

        private void rbEclipticOuterPlanets_Click(object sender, EventArgs e) => CalculateAllPlanetPositions(true, false);

        private void cbEclipticOuterPlanetsAndEarth_Click(object sender, EventArgs e) => CalculateAllPlanetPositions(true, false);

        /// <summary>
        /// "+ Earth" belongs to the outer planets.
        /// </summary>
        private void rbEclipticOuterPlanets_CheckedChanged(object sender, EventArgs e) => cbEclipticOuterPlanetsAndEarth.Enabled = rbEclipticOuterPlanets.Checked;

        private void btnEclipticAnimate_Click(object sender, EventArgs e) => ToggleAnimation(TmrAnimateHelioEcliptic, btnEclipticAnimate);

        private void btnCelestialEclipticAnimate_Click(object sender, EventArgs e) => ToggleAnimation(TmrAnimateCelestialEcliptic, btnCelestialEclipticAnimate);

        private static void ToggleAnimation(Timer pTimer, Button pButton)
        {
            // Flipping Enabled starts or stops the timer, and the button text then follows the new
            // state.
            pTimer.Enabled = !pTimer.Enabled;
            pButton.Text = pTimer.Enabled ? "Stop Animation" : "Start Animation";
        }

        private void TmrAnimateHelioEcliptic_Tick(object sender, EventArgs e)
        {
            // The date step per tick comes from settings: the inner-planets value when that radio
            // button is checked, otherwise the outer-planets value.
            int days = rbEclipticInnerPlanets.Checked ? My.MySettingsProperty.Settings.HelioAnimateInnerPlanetsDays : My.MySettingsProperty.Settings.HelioAnimateOuterPlanetsDays;
            AnimationStep(TmrAnimateHelioEcliptic, TbEclipticAnimationSpeed, days);
            CalculateAllPlanetPositions(true, false);
        }

        private void TimerAnimateCelestialEcliptic_Tick(object sender, EventArgs e)
        {
            AnimationStep(TmrAnimateCelestialEcliptic, tbCelestialEclipticAnimSpeed, My.MySettingsProperty.Settings.celestialEclipticAnimateDays);
            CalculateAllPlanetPositions(false, true);
        }

        /// <summary>
        /// Moves the date on by pDays and sets the next tick from the track bar: 1 is a frame a
        /// second, 20 a frame every 50 ms.
        /// </summary>
        private void AnimationStep(Timer pTimer, TrackBar pSpeed, int pDays)
        {
            // This is integer division, so a speed of 3 gives 333 ms. The interval is set before
            // the date moves, so a speed change takes effect from the next tick.
            pTimer.Interval = 1000 / pSpeed.Value;
            dtpDateLocal.Value = dtpDateLocal.Value.AddDays(pDays);
            // The times are recalculated for the new date before the tick handler redraws the
            // positions.
            CalculateTimes();
        }

        private void btnCelestialWindow_Click(object sender, EventArgs e)
        {
            frmEclipticModal modal = My.MyProject.Forms.frmEclipticModal;
            // The current image is copied into a new Bitmap, so the dialog gets its own picture.
            // It is replaced on every opening of the shared form instance.
            modal.pbEclipticModal.Image = new Bitmap(pbCelestial.Image);
            modal.ShowDialog(this);
        }

        /// <summary>
        /// The box's position in _MoonMonthlytxtLabels is used as its day row. For example, the
        /// third box in the list shows row 2.
        /// </summary>
        private void txtLabel_0_Enter(object sender, EventArgs e) => ShowMonthlyMoonDay(_MoonMonthlytxtLabels.IndexOf((TextBox)sender));

        /// <summary>
        /// The box is highlighted while it has focus, and the LostFocus handler below puts back the
        /// window colour.
        /// </summary>
        private void txtLabel_6_GotFocus(object sender, EventArgs e) => ((TextBox)sender).BackColor = SystemColors.Highlight;

        private void txtLabelMoon_LostFocus(object sender, EventArgs e) => ((TextBox)sender).BackColor = SystemColors.Window;

        private void imgLabel_0_Enter(object sender, EventArgs e) => ShowMonthlyMoonDay(_MoonMonthlyimgPhases.IndexOf((PictureBox)sender));

        /// <summary>
        /// A picture cannot show focus itself, so the text box at the same index is highlighted in
        /// its place.
        /// </summary>
        private void imgLabel_6_GotFocus(object sender, EventArgs e) => _MoonMonthlytxtLabels[_MoonMonthlyimgPhases.IndexOf((PictureBox)sender)].BackColor = SystemColors.Highlight;

        private void imgLabel_LostFocus(object sender, EventArgs e) => _MoonMonthlytxtLabels[_MoonMonthlyimgPhases.IndexOf((PictureBox)sender)].BackColor = SystemColors.Window;

        /// <summary>
        /// A picture takes no focus, so clicking it moves the focus to its day's box.
        /// </summary>
        private void ImgPhase_0_Click(object sender, EventArgs e) => _MoonMonthlytxtLabels[_MoonMonthlyimgPhases.IndexOf((PictureBox)sender)].Focus();

        private void ShowMonthlyMoonDay(int pDay)
        {
            // Columns 0 to 3 are shown as stored text.
            txtMonthlyMoonRiseSet.Text = _MoonMonthlyData[pDay, 0];
            txtMonthlyMoonRiseSetAz.Text = _MoonMonthlyData[pDay, 1];
            txtMonthlyMoonAge.Text = _MoonMonthlyData[pDay, 2];
            txtMonthlyMoonPhase.Text = _MoonMonthlyData[pDay, 3];
            // Column 4 holds a result code as text, which is parsed and used as an index into
            // MoonResultWords. For example, "3" shows "Down all day".
            txtMonthlyMoonMsg.Text = MoonResultWords[int.Parse(_MoonMonthlyData[pDay, 4])];
        }

        /// <summary>
        /// Moves the Jupiter clock by pMinsIncrement minutes, then draws Jupiter, its moons and
        /// shadows for it and lists the day's events.
        /// </summary>
        private void showJupiterSystem(int pMinsIncrement)
        {
            try
            {
                // The clock moves first, so the calculation below uses the updated
                // gUTCJupiterDateTime.
                setAndShowJupiterDateTime(pMinsIncrement);
                var jovianData = new jupiterMoons.JovianDataAndCoordinates();
                var events = new List<JupiterSatsEventList>();
                jupiterMoons.gDailyVisibility[] visibility = null;
                // The data, event list and visibility array are passed by ref, so the call can
                // hand back new values for them.
                new jupiterMoons().calcJupiterPositionAndEvents(gUTCJupiterDateTime, ref jovianData, ref events, ref visibility);
                // A property cannot be passed by ref, so the picture box goes through a local
                // variable and is written back afterwards.
                PictureBox pb = picJupitersMoons;
                drawJupiterSystem.drawJupiterSystem(ref pb, jovianData, visibility, gUTCJupiterDateTime);
                picJupitersMoons = pb;
                // Binding the new list replaces the events the grid showed before.
                GridJupiterEvents.DataSource = events;
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnJupiterAdd1Hr_Click(object sender, EventArgs e) => showJupiterSystem(60);

        /// <summary>
        /// The minute buttons step ten minutes, and the hour buttons step sixty.
        /// </summary>
        private void btnJupiterAdd1Min_Click(object sender, EventArgs e) => showJupiterSystem(10);

        private void btnJupiterMinus1Min_Click(object sender, EventArgs e) => showJupiterSystem(-10);

        private void btnJupiterMinus1Hr_Click(object sender, EventArgs e) => showJupiterSystem(-60);

        private void View_Click(object sender, EventArgs e)
        {
            // Mirror is checked first, then inverted; if neither is set, the view is terrestrial.
            drawJupiterSystem.gDrawingView = rgJupiterMirrorView.Checked ? drawJupiterAndMoons.drawingViewType.mirror
                : rgJupiterInvertedView.Checked ? drawJupiterAndMoons.drawingViewType.inverted
                : drawJupiterAndMoons.drawingViewType.terrestrial;
            // A zero increment redraws at the same time, only in the newly chosen view.
            showJupiterSystem(0);
        }

        private void SettingsToolStripMenuItem_Click(object sender, EventArgs e) => My.MyProject.Forms.frmSettings.ShowDialog(this);

        private void AboutToolStripMenuItem_Click(object sender, EventArgs e) => My.MyProject.Forms.frmAbout.ShowDialog(this);

        /// <summary>
        /// The help PDF is looked for in the application's base directory.
        /// </summary>
        private void HelpHelpMenuItem_Click(object sender, EventArgs e) => OpenWithDesktop(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ValviMexHelp.pdf"));

        private void HelpAstroWorkBenchMenuItem_Click(object sender, EventArgs e) => OpenWithDesktop(My.MySettingsProperty.Settings.WebSiteAddress);

        /// <summary>
        /// Shell execute fails under Mono, so there the desktop's opener is started instead.
        /// </summary>
        private static void OpenWithDesktop(string pTarget)
        {
            try
            {
                // On Unix the target is wrapped in quotes, so a path with spaces reaches xdg-open
                // as a single argument.
                if (Environment.OSVersion.Platform == PlatformID.Unix)
                    Process.Start("xdg-open", "\"" + pTarget + "\"");
                else
                    Process.Start(pTarget);
            }
            catch (Exception ex)
            {
                // Errors from starting the process are reported here and do not reach the menu
                // handler.
                ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
