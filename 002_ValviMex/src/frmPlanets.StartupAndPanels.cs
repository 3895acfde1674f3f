/*
 * Sets up the planets form at load and redraws its sun, moon, monthly moon and planet panels
 * whenever a calculation runs. Load calls Startup, then btnCalculate_Click. Startup fills the
 * time-zone list from the system zones, restores the saved zone and location, and creates the
 * chart and drawing objects. btnCalculate_Click checks the year and the location, then refreshes
 * every panel in a fixed order. The panels share form state: gLocalDateTime, gTZ, gLatitude,
 * gLongitude, the sun object's last rise/set results, and two 31-entry control lists indexed by
 * day of month minus one. Each handler catches every exception and passes its message, with the
 * method name, to ValrilinMsg.MsgFatal.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.ApplicationServices;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;

using System.Windows.Forms;

namespace ValviMex

{
    public partial class frmPlanets
    {
        private void CmdReset_Click(object sender, EventArgs e)
        {
            try
            {
                {
                    // Reads the clock once, so the date and time parts below come from the same
                    // instant.
                    var now = DateTime.Now;
                    // Rebuilds the current local time from two formatted strings, which drops the
                    // fractional seconds: 14:05:09.734 comes back as 14:05:09. ParseExact expects
                    // HH:mm:ss after the date, so gUTCTimeFormat must format that way; otherwise a
                    // FormatException goes to the catch below. The value comes from DateTime.Now,
                    // so it holds local clock time, not UTC.
                    var datetodayUTC = DateTime.ParseExact(now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + " " + now.ToString(gUTCTimeFormat, System.Globalization.CultureInfo.InvariantCulture), "dd/MM/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture);
                    // The date picker gets midnight of today. The time picker gets the full
                    // timestamp, but its custom format shows only the time part.
                    dtpDateLocal.Value = System.DateTime.Now.Date;
                    dtpTimeLocal.Value = datetodayUTC;

                    // The next steps ensure the the TZ tile is displayed with the cool down from a time change
                    CalculateTimes();
                    // PerformClick raises the button's Click event, so btnCalculate_Click runs its
                    // year and location checks and calls CalculateTimes again. If a check fails,
                    // that handler returns early, but the focus change below still happens.
                    btnCalculate.PerformClick();
                    // Focus on output screen - avoids extra "enter" required to move away from new dtp date entries
                    grdPlanets2.Focus();
                }
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Runs each time the form becomes active, including after a dialog such as a MsgOK box
        /// closes, and sends focus back to the results grid.
        /// </summary>
        private void frmPlanets_Activated(object sender, EventArgs e)
        {
            try
            {
                // Focus on output screen - avoids extra "enter" required to move away from new dtp date entries
                grdPlanets2.Focus();
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Startup must run before the first calculation. It binds cbTimeZones, whose SelectedValue
        /// every later zone lookup reads, and it creates the moon chart object that showMoonRiseSet
        /// draws on.
        /// </summary>
        private void frmPlanets_Load(object sender, EventArgs e)
        {
            try
            {
                // The wait cursor covers both the setup and the first full calculation.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

                Startup();
                // Calls the click handler directly rather than through PerformClick, so the first
                // calculation runs even before the form is shown.
                btnCalculate_Click(sender, e);

                // Focus is no so you can hit Enter key to start the app right away.
                grdPlanets2.Select();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }



        /// <summary>
        /// Builds the controls in a fixed order. First the time picker and the zone list, then the
        /// saved zone and location, then the sun and moon charts, which need sunrise and sunset for
        /// the current date. The ecliptic and Jupiter drawers come last.
        /// </summary>
        public void Startup()
        {
            try
            {
                // A custom format with an up-down spinner makes the time picker edit only time
                // fields in gUTCTimeFormat.
                dtpTimeLocal.Format = DateTimePickerFormat.Custom;
                dtpTimeLocal.CustomFormat = gUTCTimeFormat;
                dtpTimeLocal.ShowUpDown = true;
                dtpTimeLocal.Value = DateTime.Now;
                // DisplayMember and ValueMember name the two DataTable columns added below. The
                // list shows DisplayName, and SelectedValue returns the zone Id string that
                // FindSystemTimeZoneById needs.
                cbTimeZones.DisplayMember = "DisplayName";
                cbTimeZones.ValueMember = "id";
                // One row per time zone known to the operating system, in the order
                // GetSystemTimeZones returns them.
                var tzI = new List<TimeZoneInfo>(TimeZoneInfo.GetSystemTimeZones());
                var dt = new System.Data.DataTable();
                dt.Columns.Add("DisplayName");
                dt.Columns.Add("id");
                foreach (var key in tzI)
                    dt.Rows.Add(new object[] { key.DisplayName, key.Id });
                // Setting DataSource after the member names means the first binding already uses
                // the right columns.
                cbTimeZones.DataSource = dt;
                // An empty saved TZID leaves the selection the binding made. A saved Id is applied
                // by matching it against the "id" column.
                if (!string.IsNullOrEmpty(My.MySettingsProperty.Settings.TZID))
                    cbTimeZones.SelectedValue = My.MySettingsProperty.Settings.TZID;
                // Formats today as a short date string and converts it back with the VB
                // conversion; both steps use the current culture, so the result is midnight today.
                dtpDateLocal.Value = Conversions.ToDate(DateTime.Today.ToShortDateString());
                CalculateTimes();
                // The eight location fields come from user settings as text.
                // validateLongAndLatitude then parses them into the global position.
                txtLatitudeDegs.Text = My.MySettingsProperty.Settings.latitudeDegs.ToString();
                txtLatitudeMins.Text = My.MySettingsProperty.Settings.latitudeMins.ToString();
                txtLatitudeSecs.Text = My.MySettingsProperty.Settings.latitudeSecs.ToString();
                cbLatNorthSouth.Text = My.MySettingsProperty.Settings.latitudeNorthSouth;
                txtLongitudeDegs.Text = My.MySettingsProperty.Settings.longitudeDegs.ToString();
                txtLongitudeMins.Text = My.MySettingsProperty.Settings.longitudeMins.ToString();
                txtLongitudeSecs.Text = My.MySettingsProperty.Settings.longitudeSecs.ToString();
                cbLongEastWest.Text = My.MySettingsProperty.Settings.LongitudeEastWest;
                // The boolean result is ignored here. btnCalculate_Click checks it and stops on
                // false.
                validateLongAndLatitude();
                {
                    // The picture box is copied into a local, passed by ref and written back.
                    // Whatever the constructor leaves in the reference ends up in the form field.
                    var pictureBox = pbPlanetsAltAzGraph;
                    // The title string and eight colours are passed as given. This chart later
                    // gets a per-planet title in grdPlanets2_RowEnter.
                    gPlanetAltAzGraph = new altAzGraph(ref pictureBox, "Planet Altitude / Azimuth", Color.Black, Color.Blue, Color.Cyan, Color.Red, Color.White, Color.DeepSkyBlue, Color.Gray, Color.White);
                    pbPlanetsAltAzGraph = pictureBox;
                }
                {
                    var pictureBox = pbMoonAltAz;
                    // The moon chart is built the same way, with an empty title.
                    gMoonAltAzGraph = new altAzGraph(ref pictureBox, "", Color.Black, Color.Blue, Color.Cyan, Color.Red, Color.White, Color.DeepSkyBlue, Color.Gray, Color.White);
                    pbMoonAltAz = pictureBox;
                }
                ShowSunRiseSet(gLocalDateTime);
                // DST is 1 when the selected zone observes daylight saving at gLocalDateTime,
                // otherwise 0.
                int DST = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue)).IsDaylightSavingTime(gLocalDateTime) ? 1 : 0;
                // The sunrise and sunset fields of sun are read right after this call, so the two
                // charts are initialised with today's horizon events for the current position and
                // zone.
                sun.SunRiseSet(gLocalDateTime, DST, gTZ.TotalHours, gLongitude, gLatitude);
                gPlanetAltAzGraph.InitChart(calc.HmsToDecimal(sun.HorizonSunRise.eventTimeHrs, sun.HorizonSunRise.eventTimeMins), calc.HmsToDecimal(sun.HorizonSunSet.eventTimeHrs, sun.HorizonSunSet.eventTimeMins), false, false);
                // Same sunrise and sunset as the planet chart. Only the last flag differs, set to
                // true for the moon chart.
                gMoonAltAzGraph.InitChart(calc.HmsToDecimal(sun.HorizonSunRise.eventTimeHrs, sun.HorizonSunRise.eventTimeMins), calc.HmsToDecimal(sun.HorizonSunSet.eventTimeHrs, sun.HorizonSunSet.eventTimeMins), false, true);
                showMoonRiseSet(gLocalDateTime);
                // Needs dtpDateLocal, already set above, because the monthly grid is laid out from
                // the picker's month.
                showMoonMonthlyData();
                {
                    var pictureBox = pbEcliptic;
                    drawHelioCentric = new drawHelioEclipticType(ref pictureBox);
                    pbEcliptic = pictureBox;
                }
                // Unlike the other drawers, this one takes no picture box.
                drawPlanetsOnEcliptic = new drawPlanetsEcliptic();
                {
                    var pictureBox = picJupitersMoons;
                    drawJupiterSystem = new drawJupiterAndMoons(ref pictureBox);
                    picJupitersMoons = pictureBox;
                }
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The three steps must run in this order. The first rebuilds the two control lists, and
        /// the other two index into them by day.
        /// </summary>
        private void showMoonMonthlyData()
        {
            try
            {
                // The invariant culture gives English month names whatever the machine culture,
                // for example "Moon data for March 2025".
                lblMonthlyMoonTitle.Text = "Moon data for " + gLocalDateTime.ToString("MMMM", System.Globalization.CultureInfo.InvariantCulture) + " " + gLocalDateTime.Year.ToString(System.Globalization.CultureInfo.InvariantCulture);
                MoonMonthlySetUpFieldCollections();
                MoonMonthlyDisplayFields();
                MonthlyMoonLoadPhaseImages();
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Clear runs first because this method runs on every calculation. Without it, each click
        /// would append another 31 entries and indexes past 30 would point at repeated controls.
        /// Position i in each list belongs to day i + 1 of the month.
        /// </summary>
        private void MoonMonthlySetUpFieldCollections()
        {
            try
            {
                _MoonMonthlytxtLabels.Clear();
                _MoonMonthlytxtLabels.Add(txtLabel_0);
                _MoonMonthlytxtLabels.Add(txtLabel_1);
                _MoonMonthlytxtLabels.Add(txtLabel_2);
                _MoonMonthlytxtLabels.Add(txtLabel_3);
                _MoonMonthlytxtLabels.Add(txtLabel_4);
                _MoonMonthlytxtLabels.Add(txtLabel_5);
                _MoonMonthlytxtLabels.Add(txtLabel_6);
                _MoonMonthlytxtLabels.Add(txtLabel_7);
                _MoonMonthlytxtLabels.Add(txtLabel_8);
                _MoonMonthlytxtLabels.Add(txtLabel_9);
                _MoonMonthlytxtLabels.Add(txtLabel_10);
                _MoonMonthlytxtLabels.Add(txtLabel_11);
                _MoonMonthlytxtLabels.Add(txtLabel_12);
                _MoonMonthlytxtLabels.Add(txtLabel_13);
                _MoonMonthlytxtLabels.Add(txtLabel_14);
                _MoonMonthlytxtLabels.Add(txtLabel_15);
                _MoonMonthlytxtLabels.Add(txtLabel_16);
                _MoonMonthlytxtLabels.Add(txtLabel_17);
                _MoonMonthlytxtLabels.Add(txtLabel_18);
                _MoonMonthlytxtLabels.Add(txtLabel_19);
                _MoonMonthlytxtLabels.Add(txtLabel_20);
                _MoonMonthlytxtLabels.Add(txtLabel_21);
                _MoonMonthlytxtLabels.Add(txtLabel_22);
                _MoonMonthlytxtLabels.Add(txtLabel_23);
                _MoonMonthlytxtLabels.Add(txtLabel_24);
                _MoonMonthlytxtLabels.Add(txtLabel_25);
                _MoonMonthlytxtLabels.Add(txtLabel_26);
                _MoonMonthlytxtLabels.Add(txtLabel_27);
                _MoonMonthlytxtLabels.Add(txtLabel_28);
                _MoonMonthlytxtLabels.Add(txtLabel_29);
                _MoonMonthlytxtLabels.Add(txtLabel_30);
                _MoonMonthlyimgPhases.Clear();
                _MoonMonthlyimgPhases.Add(ImgPhase_0);
                _MoonMonthlyimgPhases.Add(ImgPhase_1);
                _MoonMonthlyimgPhases.Add(ImgPhase_2);
                _MoonMonthlyimgPhases.Add(ImgPhase_3);
                _MoonMonthlyimgPhases.Add(ImgPhase_4);
                _MoonMonthlyimgPhases.Add(ImgPhase_5);
                _MoonMonthlyimgPhases.Add(ImgPhase_6);
                _MoonMonthlyimgPhases.Add(ImgPhase_7);
                _MoonMonthlyimgPhases.Add(ImgPhase_8);
                _MoonMonthlyimgPhases.Add(ImgPhase_9);
                _MoonMonthlyimgPhases.Add(ImgPhase_10);
                _MoonMonthlyimgPhases.Add(ImgPhase_11);
                _MoonMonthlyimgPhases.Add(ImgPhase_12);
                _MoonMonthlyimgPhases.Add(ImgPhase_13);
                _MoonMonthlyimgPhases.Add(ImgPhase_14);
                _MoonMonthlyimgPhases.Add(ImgPhase_15);
                _MoonMonthlyimgPhases.Add(ImgPhase_16);
                _MoonMonthlyimgPhases.Add(ImgPhase_17);
                _MoonMonthlyimgPhases.Add(ImgPhase_18);
                _MoonMonthlyimgPhases.Add(ImgPhase_19);
                _MoonMonthlyimgPhases.Add(ImgPhase_20);
                _MoonMonthlyimgPhases.Add(ImgPhase_21);
                _MoonMonthlyimgPhases.Add(ImgPhase_22);
                _MoonMonthlyimgPhases.Add(ImgPhase_23);
                _MoonMonthlyimgPhases.Add(ImgPhase_24);
                _MoonMonthlyimgPhases.Add(ImgPhase_25);
                _MoonMonthlyimgPhases.Add(ImgPhase_26);
                _MoonMonthlyimgPhases.Add(ImgPhase_27);
                _MoonMonthlyimgPhases.Add(ImgPhase_28);
                _MoonMonthlyimgPhases.Add(ImgPhase_29);
                _MoonMonthlyimgPhases.Add(ImgPhase_30);
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Shows one label and image per day of the picked month, hides the rest, and writes a
        /// weekday and day number into each visible label.
        /// </summary>
        public void MoonMonthlyDisplayFields()
        {
            try
            {
                int n;
                // n is the number of days in the picked month, 28 to 31, so only the first n of
                // the 31 slots are used.
                n = System.DateTime.DaysInMonth(dtpDateLocal.Value.Year, dtpDateLocal.Value.Month);   // end day for the month
                int i;
                // All 31 slots are made visible first, and the next loop hides slots n to 30. For
                // a 30-day month it hides index 30 only. For a 28-day February it hides indexes
                // 30, 29 and 28 (days 31, 30 and 29).
                for (i = 0; i <= 30; i++)
                {
                    (_MoonMonthlyimgPhases[i]).Visible = true;
                    (_MoonMonthlytxtLabels[i]).Visible = true;
                }

                // calc the end day and remove all non month related boxes
                for (i = 31; i > 0 + n; i -= 1)
                {
                    (_MoonMonthlyimgPhases[i - 1]).Visible = false;
                    (_MoonMonthlytxtLabels[i - 1]).Visible = false;
                }

                // and step back and step forward parts of the comntained month
                DateTime dtStepBack;
                // Labels are written in two walks from the picked day, because only that day's
                // weekday is known. The walk back steps one calendar day per slot down to day 1.
                // The walk forward steps up to day n.
                dtStepBack = dtpDateLocal.Value;   // get the start date
                int j;
                // j is the picked day of month, 1 to n, so i - 1 always stays between 0 and n - 1.
                j = dtpDateLocal.Value.Day;   // start day in month;
                // For a picked day of 15, this labels slots 14 down to 0, with dates running back
                // to the 1st. The weekday abbreviation follows the current culture through
                // Strings.Format.
                for (i = j; i >= 1; i += -1)
                {
                    (_MoonMonthlytxtLabels[i - 1]).Text = Strings.Format(dtStepBack, "ddd") + " " + System.Convert.ToString(i, System.Globalization.CultureInfo.InvariantCulture);
                    // Stepping back one day per label keeps each weekday aligned with its day
                    // number.
                    dtStepBack = dtStepBack.AddDays(-1);
                }

                // The forward walk starts again from the picked date. Day j is labelled by both
                // loops with the same text.
                dtStepBack = dtpDateLocal.Value;   // get the start date
                // Runs from day j to day n inclusive, so the last visible slot is labelled as
                // well.
                for (i = j; i <= n; i++)
                {
                    (_MoonMonthlytxtLabels[i - 1]).Text = Strings.Format(dtStepBack, "ddd") + " " + System.Convert.ToString(i, System.Globalization.CultureInfo.InvariantCulture);
                    // set the date and time to the next day and set the time to midday
                    dtStepBack = dtStepBack.AddDays(1d);
                }
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Computes the moon for noon on every day of the picked month. It stores text results per
        /// day in _MoonMonthlyData and sets each visible day's phase image. Slots hidden by
        /// MoonMonthlyDisplayFields are not touched.
        /// </summary>
        public void MonthlyMoonLoadPhaseImages()
        {
            // The zone offset is read once as fractional hours. It is rounded when passed to
            // CalcMoonData below.
            double TZ = gTZ.TotalHours;
            int DST = 0;
            EvroRio.Moon.MoonData moon;
            var moonCalc = new EvroRio.Moon();
            try
            {
                int n = System.DateTime.DaysInMonth(dtpDateLocal.Value.Year, dtpDateLocal.Value.Month);   // end day for the month
                int j;
                DateTime dt;
                // The zone is looked up once, outside the loop. Only the daylight-saving flag is
                // worked out again for each day.
                TimeZoneInfo timeZone = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue));
                for (int i = 0, loopTo = n - 1; i <= loopTo; i++)
                {
                    j = i + 1;
                    // Noon is the sample time for each day, so on a day with a clock change the
                    // DST flag follows the state at 12:00.
                    dt = new DateTime(dtpDateLocal.Value.Year, dtpDateLocal.Value.Month, j, 12, 0, 0);   // set the date, set the time to midday
                    if (timeZone.IsDaylightSavingTime(dt))
                    {
                        DST = 1;
                    }
                    else
                    {
                        DST = 0;
                    }

                    // Math.Round rounds halves to even, so a +5.5 h zone passes 6 and a +4.5 h
                    // zone passes 4. The final argument is passed as 0.
                    moon = moonCalc.CalcMoonData(dt.Day, dt.Month, dt.Year, (int)Math.Round(TZ), DST, gLatitude, gLongitude, 0d);
                    // mPhase is age as a percentage of 29.53 days. An age of 20 days gives about
                    // 67.7, which is over 50 and selects the second-half mirroring below.
                    float mPhase = (float)(moon.ageDays / 29.53d * 100d);
                    // save the preprared results for the month
                    _MoonMonthlyData[i, 0] = moon.riseSetEvents.pMoonRiseSetMsg;
                    _MoonMonthlyData[i, 1] = moon.riseSetEvents.pMoonRiseSetAzMsg;
                    // The "00.0" format pads and rounds: an age of 3.456 becomes "03.5".
                    _MoonMonthlyData[i, 2] = moon.ageDays.ToString("00.0", System.Globalization.CultureInfo.InvariantCulture);
                    // "#00" gives at least two digits: 7.4 becomes "07%" and 100 becomes "100%".
                    _MoonMonthlyData[i, 3] = moon.phasePcnt.ToString("#00", System.Globalization.CultureInfo.InvariantCulture) + "%";
                    _MoonMonthlyData[i, 4] = ((int)moon.riseSetEvents.pMoonCalcResult).ToString();
                    int imgIdx;
                    // Group the images into buckets and load the HD icon
                    if (moon.phasePcnt < 1d) // Zero
                    {
                        imgIdx = 0;
                    }
                    else if (moon.phasePcnt < 7.5d) // Waxing Crescent
                    {
                        imgIdx = 7;
                    }
                    else if (moon.phasePcnt < 15d)
                    {
                        imgIdx = 10;
                    }
                    else if (moon.phasePcnt < 25d)
                    {
                        imgIdx = 20;
                    }
                    else if (moon.phasePcnt < 35d)
                    {
                        imgIdx = 30;
                    }
                    else if (moon.phasePcnt < 45d)
                    {
                        imgIdx = 40;
                    }
                    else if (moon.phasePcnt < 55d)
                    {
                        imgIdx = 50;
                    }
                    else if (moon.phasePcnt < 65d)
                    {
                        imgIdx = 60;
                    }
                    else if (moon.phasePcnt < 75d)
                    {
                        imgIdx = 70;
                    }
                    else if (moon.phasePcnt < 85d)
                    {
                        imgIdx = 80;
                    }
                    else if (moon.phasePcnt < 95d)
                    {
                        imgIdx = 90;
                    }
                    else
                    {
                        imgIdx = 100;
                    }

                    // Past the middle of the age cycle the bucket is mirrored as 200 minus itself,
                    // so 40 becomes 160 and 7 becomes 193. A bucket of 100 stays 100, and 0 would
                    // become 200 and is set back to 0.
                    if (mPhase > 50f)
                    {
                        imgIdx = 200 - imgIdx;
                        if (imgIdx == 200)
                            imgIdx = 0;
                    }
                    // Each possible bucket value (0, 7, 10 to 190 in tens, and 193) has a case, so
                    // every visible day gets an image.
                    switch (imgIdx)
                    {
                        case 0:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_0;
                                break;
                            }
                        case 7:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_7;
                                break;
                            }
                        case 10:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_10;
                                break;
                            }
                        case 20:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_20;
                                break;
                            }
                        case 30:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_30;
                                break;
                            }
                        case 40:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_40;
                                break;
                            }
                        case 50:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_50;
                                break;
                            }
                        case 60:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_60;
                                break;
                            }
                        case 70:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_70;
                                break;
                            }
                        case 80:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_80;
                                break;
                            }
                        case 90:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_90;
                                break;
                            }
                        case 100:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_100;
                                break;
                            }
                        case 110:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_110;
                                break;
                            }
                        case 120:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_120;
                                break;
                            }
                        case 130:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_130;
                                break;
                            }
                        case 140:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_140;
                                break;
                            }
                        case 150:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_150;
                                break;
                            }
                        case 160:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_160;
                                break;
                            }
                        case 170:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_170;
                                break;
                            }
                        case 180:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_180;
                                break;
                            }
                        case 190:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_190;
                                break;
                            }
                        case 193:
                            {
                                _MoonMonthlyimgPhases[i].Image = My.Resources.Resources.moon_193;
                                break;
                            }
                    }
                }
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Plots the altitude and azimuth of the planet in the entered row on the planet chart,
        /// with the day's sunrise and sunset passed as chart bounds.
        /// </summary>
        private void grdPlanets2_RowEnter(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                double rad;
                double decd;
                double SunRiseD;
                double SunSetD;
                int autoDST = 0;
                // With only one row in the grid, nothing is plotted.
                if (grdPlanets2.RowCount == 1)
                    return;
                var timeZone = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue));
                // autoDST and DST are worked out the same way from the selected zone at
                // gLocalDateTime. autoDST goes to the altitude/azimuth routine and DST to the sun
                // calculation.
                if (timeZone.IsDaylightSavingTime(gLocalDateTime))
                {
                    autoDST = 1;
                }
                int DST = timeZone.IsDaylightSavingTime(gLocalDateTime) ? 1 : 0;
                // The sun is recalculated here, so the chart bounds follow the current date and
                // place whatever the sun object last held.
                sun.SunRiseSet(gLocalDateTime, DST, gTZ.TotalHours, gLongitude, gLatitude);
                SunRiseD = calc.HmsToDecimal(sun.HorizonSunRise.eventTimeHrs, sun.HorizonSunRise.eventTimeMins);
                SunSetD = calc.HmsToDecimal(sun.HorizonSunSet.eventTimeHrs, sun.HorizonSunSet.eventTimeMins);
                // The "ra" cell is divided by 15 before use, so a stored 150 is passed on as 10.
                rad = Conversions.ToDouble(grdPlanets2.Rows[e.RowIndex].Cells["ra"].Value);
                rad /= 15d;
                decd = Conversions.ToDouble(grdPlanets2.Rows[e.RowIndex].Cells["dec"].Value);
                // Unlike the moon chart, this call gets the zone offset rounded to whole hours.
                gAltAzarrayPlanet = RADecToAltAz.getAltAzData(gLocalDateTime, rad, decd, (int)Math.Round(gTZ.TotalHours), autoDST, gLatitude, gLongitude);
                gPlanetAltAzGraph.plotXYPointsPlanet = gAltAzarrayPlanet;
                // The chart title takes the row's "name" cell, for example "Altitude & Azimuth for
                // Mars".
                gPlanetAltAzGraph.Title = "Altitude & Azimuth for " + grdPlanets2.Rows[e.RowIndex].Cells["name"].Value.ToString();
                gPlanetAltAzGraph.DrawChart(SunRiseD, SunSetD);

                // Highlight the selected row
                grdPlanets2.Rows[e.RowIndex].Selected = true;
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Fills the sun group box with horizon and astronomical rise and set times for pDate.
        /// </summary>
        private void ShowSunRiseSet(DateTime pDate)
        {
            try
            {
                gbSunToday.Text = "Sun (" + pDate.ToShortDateString() + ")";

                // The DST flag is taken at gLocalDateTime, not at pDate. The callers in this file
                // pass gLocalDateTime, so the two match.
                int DST = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue)).IsDaylightSavingTime(gLocalDateTime) ? 1 : 0;
                sun.SunRiseSet(pDate, DST, gTZ.TotalHours, gLongitude, gLatitude);
                // The four text boxes show the event strings that SunRiseSet just computed, so
                // they always match pDate.
                txtSunRiseHorzon.Text = sun.HorizonSunRise.eventTimeStr;
                txtSunSetHorizon.Text = sun.HorizonSunSet.eventTimeStr;
                txtSunRiseAstronomical.Text = sun.AstroSunRise.eventTimeStr;
                txtSunSetAstronomical.Text = sun.AstroSunSet.eventTimeStr;
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Fills the moon panel for one date and redraws the moon altitude chart for that date.
        /// </summary>
        private void showMoonRiseSet(DateTime pDateLocal)
        {
            try
            {
                var moonCalc = new EvroRio.Moon();
                double TZ = gTZ.TotalHours;
                int DST = 0;
                // Unlike ShowSunRiseSet, the DST flag here is taken at the date passed in.
                if (TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue)).IsDaylightSavingTime(pDateLocal))
                {
                    DST = 1;
                }
                // The group box title shows gLocalDateTime, while the figures below use
                // pDateLocal.
                gbTodaysMoon.Text = "Moon (" + gLocalDateTime.ToShortDateString() + ")";

                // Calculate the moon data and then Localize the moon info from UTC to users time zone.
                EvroRio.Moon.MoonData moon;
                // Same call and rounded zone offset as the monthly list, so today's figures agree
                // with that day's monthly entry.
                moon = moonCalc.CalcMoonData(pDateLocal.Day, pDateLocal.Month, pDateLocal.Year, (int)Math.Round(TZ), DST, gLatitude, gLongitude, 0d);
                txtMoonPhase.Text = Strings.Format(moon.phasePcnt, "#00") + "%";
                txtMoonAge.Text = Strings.Format(moon.ageDays, "00.0");
                // The message box is cleared first, so a result value that no case below matches
                // leaves it empty.
                txtMoonMsg.Clear();
                txtMoonRiseSetMsg.Text = moon.riseSetEvents.pMoonRiseSetMsg;
                txtMoonRiseSetAzMsg.Text = moon.riseSetEvents.pMoonRiseSetAzMsg;
                // Turns the rise/set result into a short sentence. The rise and set times
                // themselves are in the two message boxes above.
                switch (moon.riseSetEvents.pMoonCalcResult)
                {
                    case EvroRio.Moon.MoonEventCalcResult.DownAllDay: // down all day
                        {
                            txtMoonMsg.Text = "Down all day";
                            break;
                        }
                    case EvroRio.Moon.MoonEventCalcResult.NoRise: // No Rise
                        {
                            txtMoonMsg.Text = "No moon rise";
                            break;
                        }
                    case EvroRio.Moon.MoonEventCalcResult.NoSet: // No Set
                        {
                            txtMoonMsg.Text = "No moon set";
                            break;
                        }
                    case EvroRio.Moon.MoonEventCalcResult.RiseAndSet: // Rise and set
                        {
                            txtMoonMsg.Text = "Rises and sets today";
                            break;
                        }
                    case EvroRio.Moon.MoonEventCalcResult.UpAllDay: // Up all day
                        {
                            txtMoonMsg.Text = "Up all day";
                            break;
                        }
                }
                // This recalculation gives the sunrise and sunset bounds for the moon chart on
                // pDateLocal.
                sun.SunRiseSet(pDateLocal, DST, gTZ.TotalHours, gLongitude, gLatitude);
                // Whilst it's uselfull to see the actual moon rise and set for the specified location it's
                // deceiving on the graph as it doesn't show the moon rise and set because it's not above the
                // horizon during graph day. Show sun rise and set.
                double SunRiseD = calc.HmsToDecimal(sun.HorizonSunRise.eventTimeHrs, sun.HorizonSunRise.eventTimeMins);
                double SunSetD = calc.HmsToDecimal(sun.HorizonSunSet.eventTimeHrs, sun.HorizonSunSet.eventTimeMins);
                // Altitude and Azimuth Graphic
                // The moon chart takes the unrounded zone offset, unlike the monthly list
                // above.
                gAltAzarrayMoon = drawMoonAltAzGraph.DrawMoonAltAz(pDateLocal, DST, TZ, gLatitude, gLongitude);
                gMoonAltAzGraph.plotXYPointsPlanet = gAltAzarrayMoon;
                // Altitude labels and the border are switched off for this chart before it is
                // drawn.
                gMoonAltAzGraph.ShowAltitudeValues = false;
                gMoonAltAzGraph.borderSize = 0;
                gMoonAltAzGraph.DrawChart(SunRiseD, SunSetD, false, true);
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        private void cbLongEastWest_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Marking every key press as handled stops typed characters from changing the east/west
        /// box, so its value can only be chosen from the list.
        /// </summary>
        private void cbLongEastWest_KeyPress(object sender, KeyPressEventArgs e)
        {
            try
            {
                e.Handled = true;
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Runs the full recalculation: checks, times, planet table, sun and moon panels, the
        /// monthly moon grid, then the Jupiter view, with focus back on the grid at the end.
        /// </summary>
        private void btnCalculate_Click(object sender, EventArgs e)
        {
            try
            {
                // A check that fails returns before the default cursor line at the end.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
                // The year and place checks come before CalculateTimes, so an out-of-range date
                // or place returns before any global times are updated.
                if (dtpDateLocal.Value.Year < gMinYear | dtpDateLocal.Value.Year > gMaxYear)
                {
                    EvroRio.ValrilinMsg.MsgOK("Year must be between " + gMinYear.ToString(System.Globalization.CultureInfo.InvariantCulture) + " and " + gMaxYear.ToString(System.Globalization.CultureInfo.InvariantCulture), "VALRILIN Solar System");
                    return;
                }
                // validateLongAndLatitude returns false for bad input, and the handler then stops
                // before any time or position is computed. It sets gLongitude, which the local
                // sidereal time in CalculateTimes reads.
                if (!validateLongAndLatitude())
                {
                    return;
                }
                CalculateTimes();
                // Runs after CalculateTimes, so the planet positions use the times just worked
                // out.
                CalculateAllPlanetPositions(false, false);
                ShowSunRiseSet(gLocalDateTime);
                showMoonRiseSet(gLocalDateTime);
                // Leaves the shared sun object holding the rise and set results for gLocalDateTime
                // and the selected zone.
                int DST = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(cbTimeZones.SelectedValue)).IsDaylightSavingTime(gLocalDateTime) ? 1 : 0;
                sun.SunRiseSet(gLocalDateTime, DST, gTZ.TotalHours, gLongitude, gLatitude);
                // Rebuilds the monthly grid for the picker's month on every click, so a change of
                // month also updates the title and the day slots.
                showMoonMonthlyData();
                // Both Jupiter calls get 0, and they run after the time globals are refreshed.
                setAndShowJupiterDateTime(0);
                showJupiterSystem(0);
                // Select and then Focus put keyboard input on the results grid, so Enter goes to
                // it right away.
                grdPlanets2.Select();
                grdPlanets2.Focus();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
            catch (Exception ex)
            {
                EvroRio.ValrilinMsg.MsgFatal(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name);
            }
        }
    }
}
