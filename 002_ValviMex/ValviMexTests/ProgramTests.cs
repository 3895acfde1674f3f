/*
 * Drives the program's real main window through FormHost and checks what it shows. Each fact fills
 * the form's input controls and presses buttons with PerformClick, or invokes protected Control
 * handlers by reflection. It then checks the resulting texts, grid rows and images. Modal windows
 * are handled through CloseModal, which returns one "title|message" string per window it closed.
 * Animation timers are given time to run with Pump. The program's settings are shared static
 * state: Run resets them to defaults unless asked to keep them, so one fact can save settings and
 * a second Run can read them back.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using ValviMex;
using Xunit;

namespace ValviMexTests
{
    /// <summary>
    /// Every fact except the separate-process one runs inside FormHost.Run, so it starts from a
    /// freshly shown window with default settings and the Europe/London zone.
    /// </summary>
    public class ProgramTests
    {
        /// <summary>
        /// London (51° 30' N, 0° 7' W), Europe/London, at the given local date and time.
        /// </summary>
        private static void CalculateFor(frmPlanets f, DateTime pLocal, string pZone = "Europe/London")
        {
            f.cbTimeZones.SelectedValue = pZone;
            f.txtLatitudeDegs.Text = "51"; f.txtLatitudeMins.Text = "30"; f.txtLatitudeSecs.Text = "0"; f.cbLatNorthSouth.Text = "North";
            f.txtLongitudeDegs.Text = "0"; f.txtLongitudeMins.Text = "7"; f.txtLongitudeSecs.Text = "0"; f.cbLongEastWest.Text = "West";
            f.dtpDateLocal.Value = pLocal.Date;
            f.dtpTimeLocal.Value = pLocal;
            f.btnCalculate.PerformClick();
        }

        /// <summary>
        /// Checks the state left by the form's Load with no input from the test, including the
        /// nine-row planet grid and the drawn ecliptic image.
        /// </summary>
        [Fact]
        public void StartOpensAtTodayAndTheSavedZoneWithEveryPanelFilled() => FormHost.Run(f =>
        {
            Assert.Equal(DateTime.Today, f.dtpDateLocal.Value.Date);
            Assert.Equal("Europe/London", f.cbTimeZones.SelectedValue);
            Assert.Equal(9, f.grdPlanets2.Rows.Count);
            Assert.NotEqual("", f.txtJulianDt.Text);
            Assert.NotEqual("", f.txtSunRiseHorzon.Text);
            Assert.NotEqual("", f.txtMoonPhase.Text);
            Assert.NotNull(f.pbEcliptic.Image);
            Assert.True(f.GridJupiterEvents.DataSource != null);
        });

        /// <summary>
        /// The program as start.sh runs it, on the process's main thread: it is still running
        /// after its window's Load has drawn every tab.
        /// </summary>
        [Fact]
        public void ProgramStartedOnItsOwnKeepsRunning()
        {
            // Starts the test host's own executable with ValviMex.exe as its argument, in the
            // output folder where the program's files sit.
            var start = new System.Diagnostics.ProcessStartInfo(System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName, "ValviMex.exe")
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false
            };
            using (var program = System.Diagnostics.Process.Start(start))
            {
                // WaitForExit returns true only if the program ended within 15 seconds; a program
                // that is still running is killed, and the fact passes.
                bool exited = program.WaitForExit(15000);
                if (!exited) program.Kill();
                Assert.False(exited);
            }
        }

        [Fact]
        public void CalculateShowsTimesAndThePlanetTableForTheDateAndPlace() => FormHost.Run(f =>
        {
            // Noon local in June under British Summer Time (UTC+1) is 11:00 UTC, which is why cbDS
            // is checked. A Julian day starts at noon UTC, so 11:00 UTC lies 23/24 of a day past
            // it, giving the .958333 fraction.
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));

            Assert.Equal("21 Jun 2024", f.txtUTCDate.Text);
            Assert.Equal("11:00:00", f.txtUTCTime.Text);
            Assert.True(f.cbDS.Checked);
            Assert.Equal("2460482.958333", f.txtJulianDt.Text);
            Assert.Equal("05h 00m 05s", f.txtLocalSiderialTime.Text);
            var sun = f.grdPlanets2.Rows[0];
            Assert.Equal("Sun", sun.Cells["name"].Value);
            Assert.StartsWith("06h 0", (string)sun.Cells["rastr"].Value);
            Assert.Equal("04:43", sun.Cells["riseTimeStr"].Value);
            Assert.Equal("Pluto", f.grdPlanets2.Rows[8].Cells["name"].Value);
        });
        /// <summary>
        /// A year of 1899 is below the range in the message. The UTC date still reads the June
        /// value from the first calculation, showing the failed click wrote nothing.
        /// </summary>
        [Fact]
        public void YearOutsideTheRangeGivesItsMessageAndChangesNothing() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            f.dtpDateLocal.Value = new DateTime(1899, 12, 31);

            var shown = FormHost.CloseModal(() => f.btnCalculate.PerformClick());

            // Each entry from CloseModal is "title|message", so Contains finds the message text
            // whatever the window title is.
            Assert.Contains(shown, m => m.Contains("Year must be between 1900 and 2100"));
            Assert.Equal("21 Jun 2024", f.txtUTCDate.Text);
        });

        /// <summary>
        /// 91° 30' is 91.5 degrees. The time is moved to 13:00 as well, so an unchanged 11:00 UTC
        /// and an unchanged sidereal time prove the rejected click did not recalculate.
        /// </summary>
        [Fact]
        public void LatitudeOutOfRangeGivesItsMessageAndKeepsThePlace() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            var lst = f.txtLocalSiderialTime.Text;
            f.txtLatitudeDegs.Text = "91";
            f.dtpTimeLocal.Value = new DateTime(2024, 6, 21, 13, 0, 0);

            var shown = FormHost.CloseModal(() => f.btnCalculate.PerformClick());

            Assert.Contains(shown, m => m.Contains("Invalid Latitude of 91.5"));
            Assert.Equal("51.5", f.txtCalcLatitude.Text);
            Assert.Equal("11:00:00", f.txtUTCTime.Text);
            Assert.Equal(lst, f.txtLocalSiderialTime.Text);
        });

        /// <summary>
        /// The second half switches the thread to Thai culture, which uses its own calendar. The
        /// original culture is restored before the asserts, so both expected strings are formatted
        /// the same way.
        /// </summary>
        [Fact]
        public void SetToNowGoesBackToToday() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));

            f.CmdReset.PerformClick();

            Assert.Equal(DateTime.Today, f.dtpDateLocal.Value.Date);
            Assert.Equal(DateTime.UtcNow.ToString("dd MMM yyyy"), f.txtUTCDate.Text);

            // The same under a culture with its own calendar and separators.
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("th-TH");
            var shown = FormHost.CloseModal(() => f.CmdReset.PerformClick());
            System.Threading.Thread.CurrentThread.CurrentCulture = culture;

            // An empty list means no modal window, such as an error message, opened while the
            // reset ran under that culture.
            Assert.Empty(shown);
            Assert.Equal(DateTime.UtcNow.ToString("dd MMM yyyy"), f.txtUTCDate.Text);
        });

        /// <summary>
        /// One step forward, then two back, nets one day before the starting date.
        /// </summary>
        [Fact]
        public void DayButtonsStepTheDateAndRecalculate() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));

            f.btnDayPlusOne.PerformClick();
            Assert.Equal("22 Jun 2024", f.txtUTCDate.Text);
            f.btnDayMinusOne.PerformClick();
            f.btnDayMinusOne.PerformClick();
            Assert.Equal("20 Jun 2024", f.txtUTCDate.Text);
        });

        /// <summary>
        /// In January, New York is UTC-5, so noon local is 17:00 UTC. In July it is UTC-4, so noon
        /// local is 16:00 UTC with daylight saving on.
        /// </summary>
        [Fact]
        public void PickingAZoneRecalculatesUtcAndDaylightSaving() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 1, 15, 12, 0, 0));
            Assert.False(f.cbDS.Checked);

            f.cbTimeZones.SelectedValue = "America/New_York";
            Assert.Equal("17:00:00", f.txtUTCTime.Text);
            f.dtpDateLocal.Value = new DateTime(2024, 7, 15);
            // Setting the zone away and back means New York is applied again after the date
            // change, whether or not the date change alone recalculated.
            f.cbTimeZones.SelectedValue = "Europe/London";
            f.cbTimeZones.SelectedValue = "America/New_York";
            Assert.Equal("16:00:00", f.txtUTCTime.Text);
            Assert.True(f.cbDS.Checked);
        });

        /// <summary>
        /// Saving to BMP takes a byte snapshot of the image at that moment. drawHelioEclipticType
        /// hands its PictureBox the same bitmap object on every call, so comparing Image references
        /// could not show a redraw, but these byte arrays can.
        /// </summary>
        private static byte[] Pixels(System.Drawing.Image pImage)
        {
            using (var stream = new System.IO.MemoryStream())
            {
                pImage.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp);
                return stream.ToArray();
            }
        }

        /// <summary>
        /// Raises the control's KeyPress handlers through the protected OnKeyPress. Handled set to
        /// true means a handler suppressed the key.
        /// </summary>
        private static bool KeyRefused(Control pControl, char pKey)
        {
            var args = new KeyPressEventArgs(pKey);
            typeof(Control).GetMethod("OnKeyPress", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(pControl, new object[] { args });
            return args.Handled;
        }

        /// <summary>
        /// The three combo boxes refuse every typed letter tried here, so their values can only be
        /// picked from their lists.
        /// </summary>
        [Fact]
        public void PlaceBoxesTakeDigitsOnlyAndTheHemispheresArePicked() => FormHost.Run(f =>
        {
            foreach (var box in new Control[] { f.txtLatitudeDegs, f.txtLatitudeMins, f.txtLatitudeSecs, f.txtLongitudeDegs, f.txtLongitudeMins, f.txtLongitudeSecs })
            {
                Assert.False(KeyRefused(box, '7'));
                Assert.False(KeyRefused(box, '\b'));
                Assert.True(KeyRefused(box, 'a'));
                Assert.True(KeyRefused(box, '-'));
            }
            Assert.True(KeyRefused(f.cbLatNorthSouth, 'S'));
            Assert.True(KeyRefused(f.cbLongEastWest, 'E'));
            Assert.True(KeyRefused(f.cbTimeZones, 'U'));
        });

        /// <summary>
        /// The first Run saves New York and the new place. Reload rereads the stored settings, and
        /// the second Run keeps them instead of resetting to defaults. West is expected because
        /// CalculateFor set it and nothing changed it before the save.
        /// </summary>
        [Fact]
        public void SavedZoneAndPlaceAreBackAtTheNextStart()
        {
            FormHost.Run(f =>
            {
                CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0), "America/New_York");
                f.txtLatitudeDegs.Text = "40"; f.txtLatitudeMins.Text = "42";
                f.txtLongitudeDegs.Text = "74"; f.txtLongitudeMins.Text = "0";
                f.btnSave.PerformClick();
            });
            ValviMex.My.MySettingsProperty.Settings.Reload();

            FormHost.Run(f =>
            {
                Assert.Equal("America/New_York", f.cbTimeZones.SelectedValue);
                Assert.Equal("40", f.txtLatitudeDegs.Text);
                Assert.Equal("42", f.txtLatitudeMins.Text);
                Assert.Equal("74", f.txtLongitudeDegs.Text);
                Assert.Equal("West", f.cbLongEastWest.Text);
            }, pKeepSettings: true);
        }

        /// <summary>
        /// The summer case has no astronomical rise because the Sun never gets far enough below the
        /// horizon.
        /// </summary>
        [Fact]
        public void SunPanelShowsHorizonAndAstronomicalRiseAndSet() => FormHost.Run(f =>
        {
            // Published for London, 21 June 2024: sunrise 04:43, sunset 21:21 BST, no astronomical night.
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            Assert.Equal("04:43", f.txtSunRiseHorzon.Text);
            Assert.Equal("21:22", f.txtSunSetHorizon.Text);
            Assert.Equal("No rise", f.txtSunRiseAstronomical.Text);

            // Astronomical dawn on 21 December 2024 at 06:04 GMT.
            CalculateFor(f, new DateTime(2024, 12, 21, 12, 0, 0));
            // The accepted window is 359 to 369 minutes after midnight, which is 05:59 to 06:09.
            Assert.InRange(TimeSpan.Parse(f.txtSunRiseAstronomical.Text).TotalMinutes, 6 * 60 - 1, 6 * 60 + 9);
        });

        /// <summary>
        /// The image is captured before calculating, so NotSame shows the moon graph was replaced
        /// by a new Image object.
        /// </summary>
        [Fact]
        public void MoonPanelShowsPhaseAgeRiseSetAndItsGraph() => FormHost.Run(f =>
        {
            var before = f.pbMoonAltAz.Image;
            // Full moon on 25 January 2024.
            CalculateFor(f, new DateTime(2024, 1, 25, 12, 0, 0));

            Assert.Equal("100%", f.txtMoonPhase.Text);
            // The age is in days, about half a lunar month at full moon.
            Assert.Equal("14.3", f.txtMoonAge.Text);
            Assert.Equal("Rises and sets today", f.txtMoonMsg.Text);
            Assert.Matches(@"^Rise 16:\d\d, set 08:\d\d$", f.txtMoonRiseSetMsg.Text);
            Assert.Matches(@"^Rise \d+°, set \d+°$", f.txtMoonRiseSetAzMsg.Text);
            Assert.NotSame(before, f.pbMoonAltAz.Image);
        });

        [Fact]
        public void PickingAPlanetRowDrawsItsAltAzGraph() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            var before = f.pbPlanetsAltAzGraph.Image;

            // Making a cell in row 4 current selects Jupiter's row, and the form redraws the
            // alt-az graph for it.
            f.grdPlanets2.CurrentCell = f.grdPlanets2.Rows[4].Cells[0];

            Assert.Equal("Jupiter", f.grdPlanets2.Rows[4].Cells["name"].Value);
            Assert.NotSame(before, f.pbPlanetsAltAzGraph.Image);
        });

        /// <summary>
        /// Reads the name column of the heliocentric grid in row order.
        /// </summary>
        private static string[] EclipticNames(frmPlanets f) => f.grdEcliptic.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells["name"].Value).ToArray();

        [Fact]
        public void HeliocentricTabShowsInnerOrOuterPlanetsWithOrWithoutEarth() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            f.tcResults.SelectedTab = f.tpEcliptic;
            var inner = Pixels(f.pbEcliptic.Image);
            Assert.Equal(new[] { "Mercury", "Venus", "Earth", "Mars", "Jupiter", "Saturn", "Uranus", "Neptune", "Pluto" }, EclipticNames(f));
            // Earth stands opposite the Sun, which passed 90 degrees at the solstice the day before.
            Assert.Equal("270.6", ((double)f.grdEcliptic.Rows[2].Cells["helioEclipticLong"].Value).ToString("0.0"));

            // Switching to the outer view with its Earth option on must change the pixels and
            // enable that option.
            f.rbEclipticOuterPlanets.PerformClick();
            var outerWithEarth = Pixels(f.pbEcliptic.Image);
            Assert.NotEqual(inner, outerWithEarth);
            Assert.True(f.cbEclipticOuterPlanetsAndEarth.Enabled);
            // A CheckBox has no PerformClick, so its protected OnClick is invoked instead, which
            // toggles it as a user click would. Here it goes from checked to unchecked, removing
            // Earth from the outer view.
            typeof(Control).GetMethod("OnClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(f.cbEclipticOuterPlanetsAndEarth, new object[] { EventArgs.Empty });
            Assert.False(f.cbEclipticOuterPlanetsAndEarth.Checked);
            Assert.NotEqual(outerWithEarth, Pixels(f.pbEcliptic.Image));

            f.rbEclipticInnerPlanets.PerformClick();
            // The inner view for the same date redraws byte-for-byte the same as before, and the
            // Earth option is disabled again because it applies only to the outer view.
            Assert.Equal(inner, Pixels(f.pbEcliptic.Image));
            Assert.False(f.cbEclipticOuterPlanetsAndEarth.Enabled);
        });

        [Fact]
        public void HeliocentricAnimationStepsTheDateUntilStopped() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            // The step setting is changed after the first calculation. Each timer tick then moves
            // the date by three days, so any nonzero multiple of 3 shows at least one tick ran
            // during the pump and no other step size did.
            ValviMex.My.MySettingsProperty.Settings.HelioAnimateInnerPlanetsDays = 3;
            f.tcResults.SelectedTab = f.tpEcliptic;

            f.btnEclipticAnimate.PerformClick();
            Assert.Equal("Stop Animation", f.btnEclipticAnimate.Text);
            FormHost.Pump(1500);
            f.btnEclipticAnimate.PerformClick();

            Assert.Equal("Start Animation", f.btnEclipticAnimate.Text);
            Assert.False(f.TmrAnimateHelioEcliptic.Enabled);
            int days = (f.dtpDateLocal.Value.Date - new DateTime(2024, 6, 21)).Days;
            // The day count is passed as the assert message, so a failure reports how far the date
            // moved.
            Assert.True(days > 0 && days % 3 == 0, days.ToString());
        });

        [Fact]
        public void CelestialEclipticAnimationStepsTheDateAndRedrawsTheChart() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 6, 21, 12, 0, 0));
            // Two days per tick. The label check confirms the chart's caption follows the stepped
            // date, not the starting one.
            ValviMex.My.MySettingsProperty.Settings.celestialEclipticAnimateDays = 2;
            f.tcResults.SelectedTab = f.tpCelestial;
            var before = f.pbCelestial.Image;

            f.btnCelestialEclipticAnimate.PerformClick();
            FormHost.Pump(1500);
            f.btnCelestialEclipticAnimate.PerformClick();

            Assert.False(f.TmrAnimateCelestialEcliptic.Enabled);
            int days = (f.dtpDateLocal.Value.Date - new DateTime(2024, 6, 21)).Days;
            Assert.True(days > 0 && days % 2 == 0, days.ToString());
            Assert.NotSame(before, f.pbCelestial.Image);
            Assert.Equal(f.dtpDateLocal.Value.ToLongDateString(), f.lblCelestialEclipticCurrDate.Text);
        });

        /// <summary>
        /// The callback reads the modal window's image before CloseModal closes it, because
        /// afterwards the window is gone.
        /// </summary>
        [Fact]
        public void CelestialChartOpensInANewWindow() => FormHost.Run(f =>
        {
            System.Drawing.Image shown = null;
            f.tcResults.SelectedTab = f.tpCelestial;
            var titles = FormHost.CloseModal(() => f.btnCelestialWindow.PerformClick(), w => shown = ((frmEclipticModal)w).pbEclipticModal.Image);

            Assert.Contains(titles, t => t.StartsWith("Celestial Ecliptic"));
            Assert.Equal(f.pbCelestial.Image.Size, shown.Size);
        });

        [Fact]
        public void MonthlyMoonListsTheDaysAndShowsThePickedDay() => FormHost.Run(f =>
        {
            // January has 31 days. Each label's index is the day minus one, so txtLabel_24 holds
            // the 25th, and txtLabel_30 holds the 31st and must not be a visible blank.
            CalculateFor(f, new DateTime(2024, 1, 10, 12, 0, 0));
            f.tcResults.SelectedTab = f.tpMonthlyMoon;
            Assert.Equal("Moon data for January 2024", f.lblMonthlyMoonTitle.Text);
            Assert.Equal("Thu 25", f.txtLabel_24.Text);
            Assert.False(f.txtLabel_30.Visible && f.txtLabel_30.Text == "");

            // Giving a day label focus shows that day's moon data in the side panel and highlights
            // the label. Focusing another label restores the first one's window colour.
            f.txtLabel_24.Focus();
            Assert.Equal("100%", f.txtMonthlyMoonPhase.Text);
            Assert.Equal("14.3", f.txtMonthlyMoonAge.Text);
            Assert.Equal("Rises and sets today", f.txtMonthlyMoonMsg.Text);
            Assert.StartsWith("Rise 16:", f.txtMonthlyMoonRiseSet.Text);
            Assert.Equal(System.Drawing.SystemColors.Highlight, f.txtLabel_24.BackColor);

            f.txtLabel_4.Focus();
            Assert.Equal(System.Drawing.SystemColors.Window, f.txtLabel_24.BackColor);
        });

        [Fact]
        public void JupiterTabDrawsTheMoonsListsEventsAndStepsTheClock() => FormHost.Run(f =>
        {
            CalculateFor(f, new DateTime(2024, 1, 10, 12, 0, 0));
            Assert.NotEmpty((System.Collections.IList)f.GridJupiterEvents.DataSource);
            f.tcResults.SelectedTab = f.tpJupitersMoons;

            // The button presses net one hour back from noon. In January, London time equals UTC,
            // so the UTC box reads 11:00.
            f.btnJupiterAdd1Hr.PerformClick();
            f.btnJupiterAdd1Min.PerformClick();
            Assert.Equal("10 Jan 2024 13:10:00", f.txtJupiterDateLocal.Text);
            f.btnJupiterMinus1Min.PerformClick();
            f.btnJupiterMinus1Hr.PerformClick();
            f.btnJupiterMinus1Hr.PerformClick();
            Assert.Equal("10 Jan 2024 11:00:00", f.txtJupiterDateUTC.Text);

            var mirror = Pixels(f.picJupitersMoons.Image);
            // Switching to the terrestrial view must change the drawn moons image.
            f.rgJupiterTerrestrialView.PerformClick();
            Assert.NotEqual(mirror, Pixels(f.picJupitersMoons.Image));
        });

        [Fact]
        public void SettingsDialogLoadsAndSavesTheAnimationSteps() => FormHost.Run(f =>
        {
            // The setting is set before the dialog opens, so the loaded value of 10 proves the
            // dialog reads the settings. Pressing its save button must write 25 back.
            ValviMex.My.MySettingsProperty.Settings.HelioAnimateOuterPlanetsDays = 10;
            decimal loaded = 0;
            FormHost.CloseModal(() => f.SettingsToolStripMenuItem.PerformClick(), w =>
            {
                var settings = (frmSettings)w;
                loaded = settings.nudOuterPlanetAnimationDays.Value;
                settings.nudOuterPlanetAnimationDays.Value = 25;
                settings.btnSettingsSave.PerformClick();
            });

            Assert.Equal(10, loaded);
            Assert.Equal(25, ValviMex.My.MySettingsProperty.Settings.HelioAnimateOuterPlanetsDays);
        });

        /// <summary>
        /// Deletes any old log first so a stale file cannot pass. It then points XDG_OPEN_LOG at
        /// the log and puts the stubs folder, five levels above the output folder, first on PATH,
        /// using the Unix ':' separator. After the click it polls for the log up to 50 times at 100
        /// ms, about five seconds. If the log never appears, ReadAllText throws and the fact fails.
        /// </summary>
        private static string Opened(ToolStripMenuItem pItem)
        {
            string log = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "valrilin-opened.log");
            System.IO.File.Delete(log);
            Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log);
            string stubs = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"));
            Environment.SetEnvironmentVariable("PATH", stubs + ":" + Environment.GetEnvironmentVariable("PATH"));
            pItem.PerformClick();
            for (int i = 0; i < 50 && !System.IO.File.Exists(log); i++)
                System.Threading.Thread.Sleep(100);
            return System.IO.File.ReadAllText(log).Trim();
        }

        /// <summary>
        /// The opened path must be exactly the help file in the program's output folder, and that
        /// file must exist.
        /// </summary>
        [Fact]
        public void HelpOpensTheHelpPdfBesideTheProgram() => FormHost.Run(f =>
        {
            string opened = Opened(f.HelpHelpMenuItem);
            Assert.Equal(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ValviMexHelp.pdf"), opened);
            Assert.True(System.IO.File.Exists(opened));
        });

        /// <summary>
        /// The expected value is the default of the application-scoped WebSiteAddress setting.
        /// </summary>
        [Fact]
        public void WebSiteOpensTheAddressFromTheSettings() => FormHost.Run(f =>
        {
            Assert.Equal("http://localhost/", Opened(f.HelpAstroWorkBenchMenuItem));
        });

        /// <summary>
        /// frmAbout has no msgbox_text field, so CloseModal's reflection lookup yields null and the
        /// entry ends at the bar. The label text uses Windows "\r\n" line breaks.
        /// </summary>
        [Fact]
        public void AboutShowsTitleVersionAndDescription() => FormHost.Run(f =>
        {
            string text = null;
            var titles = FormHost.CloseModal(() => f.AboutToolStripMenuItem.PerformClick(), w => text = ((frmAbout)w).lblAbout.Text);

            Assert.Contains("About VALRILIN Solar System|", titles);
            Assert.StartsWith("VALRILIN Solar System\r\nVersion 1.0.0.0", text);
            Assert.EndsWith("for a local date, time, time zone and place.", text);
        });
    }
}
