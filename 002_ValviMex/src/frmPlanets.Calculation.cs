/*
 * Turns the form's local date, time zone and observer coordinates into UTC, a Julian date and
 * local sidereal time, then computes each body's figures for that instant and shows them in two
 * grids and two pictures. CalculateTimes and validateLongAndLatitude fill the shared fields
 * gLocalDateTime, gUTCDateTime, gTZ, gLatitude and gLongitude, and CalculateAllPlanetPositions
 * only reads them, so those two must run first for its output to match what is on screen.
 * CalculateAllPlanetPositions asks ctl for each body's values, copies them into the planetList
 * records from dal, and passes the records to the grid and drawing helpers. A separate Jupiter
 * date and time pair can be stepped in minutes from the main local time. Each method catches its
 * own exceptions and hands them to ValrilinMsg.MsgFatal instead of letting them reach the caller.
 */
using EvroRio;
using VALRILINPlanetsVSOP87Lib;
using ValviMex.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

namespace ValviMex
{
    public partial class frmPlanets : System.Windows.Forms.Form
    {
        /// <summary>
        /// Derives every time value from the two pickers and the selected zone, writes them to
        /// fields and text boxes, and resets the Jupiter pair to the same instant. Sidereal time
        /// uses gLongitude as it stands, so a new longitude only shows here after
        /// validateLongAndLatitude has stored it and this method runs again.
        /// </summary>
        private void CalculateTimes()
        {
            try
            {
                EvroRio.Calendar calendar = new EvroRio.Calendar();
                // The combo box's selected value is used as a system time zone id; an id the
                // system doesn't know makes FindSystemTimeZoneById throw, which lands in the catch
                // before any field is changed.
                TimeZoneInfo timeZone = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(this.cbTimeZones.SelectedValue));
                // Only the date part of dtpDateLocal and the time part of dtpTimeLocal are used,
                // both written with invariant culture so the text doesn't depend on the user's
                // regional settings.
                string localText = this.dtpDateLocal.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + " " + this.dtpTimeLocal.Value.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                // The text is parsed back with a fixed "HH:mm:ss" pattern, so gUTCTimeFormat must
                // produce exactly that layout or ParseExact throws and the catch below reports it.
                // The result has Kind Unspecified, which ConvertTimeToUtc then reads as a time in
                // that zone.
                this.gLocalDateTime = DateTime.ParseExact(localText, "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
                // gTZ holds the zone's standard offset only, because BaseUtcOffset leaves out
                // daylight saving; a UTC+1 zone that is on summer time still gives one hour here,
                // and the summer state is shown through cbDS instead.
                this.gTZ = timeZone.BaseUtcOffset;
                // Daylight saving is checked for the parsed local time, not the current clock, so
                // the box follows the picked date.
                this.cbDS.Checked = timeZone.IsDaylightSavingTime(this.gLocalDateTime);
                // A local time that falls in a daylight-saving gap is invalid for that zone, and
                // ConvertTimeToUtc throws for it. That ends up in the catch, and gUTCDateTime
                // keeps its previous value.
                this.gUTCDateTime = TimeZoneInfo.ConvertTimeToUtc(this.gLocalDateTime, timeZone);
                // These boxes use the same gUTCDateFormat and gUTCTimeFormat strings that
                // setAndShowJupiterDateTime uses for its text.
                this.txtUTCDate.Text = this.gUTCDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture);
                this.txtUTCTime.Text = this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                // Julian date for the UTC instant: the library's day number plus its epoch,
                // plus the UTC time of day as a fraction. CalculateAllPlanetPositions repeats
                // this same sum, so change both
                // together or the displayed date will differ from the one used for positions.
                double julianDate = ((calendar.JulianIAUDate(this.gUTCDateTime.Day, this.gUTCDateTime.Month, this.gUTCDateTime.Year) + 2415020.0) + convertDatesTimes.TimeToFractionOfDay(this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture)));
                // Shown with up to six decimals and trailing zeros dropped; one millionth of a day
                // is about 0.086 seconds, so the text is finer than the seconds it came from.
                this.txtJulianDt.Text = julianDate.ToString("0.######", CultureInfo.InvariantCulture);
                string utcTime = this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                // Out values for calcSiderialTime; the zeros are only starting values that the
                // call receives by reference.
                double gmst = 0.0;
                double lmst = 0.0;
                double apparentGmst = 0.0;
                double apparentLmst = 0.0;
                // Only lmst, the local sidereal time as an hour angle, is used. The other outputs
                // are required by the signature but ignored here.
                siderialtime.calcSiderialTime(this.gUTCDateTime.Date, utcTime, this.gLongitude, ref gmst, ref lmst, ref apparentGmst, ref apparentLmst);              
                this.txtLocalSiderialTime.Text = convertDatesTimes.ConvertHourAngleToHMS(lmst);
                // Both Jupiter times restart from the main times each time this runs, discarding
                // earlier minute steps. The zero step below converts the local copy again, which
                // gives the same UTC value as the copy made on the next line, and then shows both.
                this.gLocalJupiterDateTime = this.gLocalDateTime;
                this.gUTCJupiterDateTime = this.gUTCDateTime;
                this.setAndShowJupiterDateTime(0);
            }
            catch (Exception ex)
            {
                // Fields assigned before the failing step keep their new values and the later ones
                // keep their old, so the boxes can show a mix of new and earlier times.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Moves the Jupiter local time by pMinsIncrement minutes, negative to step back and zero
        /// to just refresh, then rebuilds the UTC time from the local one. Because UTC is converted
        /// rather than stepped, a step across a daylight-saving change moves UTC by a different
        /// amount: in a zone going from UTC+2 back to UTC+1, stepping 60 minutes from 01:30 to an
        /// ambiguous 02:30 is read as standard time by ConvertTimeToUtc, so UTC moves 120 minutes.
        /// </summary>
        private void setAndShowJupiterDateTime(int pMinsIncrement)
        {
            
            try
            {
                // The local value is stepped first; if the conversion below throws for a time
                // skipped by daylight saving, the local time stays moved while gUTCJupiterDateTime
                // and both text boxes keep their earlier values.
                this.gLocalJupiterDateTime = this.gLocalJupiterDateTime.AddMinutes(pMinsIncrement);
                // The zone is looked up again on each call, so a zone picked in the combo box
                // since CalculateTimes already applies to the next step.
                TimeZoneInfo timeZone = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(this.cbTimeZones.SelectedValue));
                this.gUTCJupiterDateTime = TimeZoneInfo.ConvertTimeToUtc(this.gLocalJupiterDateTime, timeZone);
                this.txtJupiterDateLocal.Text = this.gLocalJupiterDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture) + " " + this.gLocalJupiterDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                this.txtJupiterDateUTC.Text = this.gUTCJupiterDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture) + " " + this.gUTCJupiterDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Reads the six coordinate boxes and the two direction boxes, turns them into signed
        /// decimal degrees and, only when both are in range, stores them in settings and in
        /// gLatitude and gLongitude. Returns true on success; on a range error or unparsable text
        /// it shows a message and returns false, leaving both fields at their previous values.
        /// </summary>
        private bool validateLongAndLatitude()
        {
            bool valid;
            try
            {
                // Empty boxes are written back as "0" before parsing, so the user sees the zeros
                // and a blank part counts as zero instead of failing the conversion.
                if (string.IsNullOrEmpty(this.txtLongitudeDegs.Text))
                {
                    this.txtLongitudeDegs.Text = "0";
                }
                if (string.IsNullOrEmpty(this.txtLongitudeMins.Text))
                {
                    this.txtLongitudeMins.Text = "0";
                }
                if (string.IsNullOrEmpty(this.txtLongitudeSecs.Text))
                {
                    this.txtLongitudeSecs.Text = "0";
                }
                if (string.IsNullOrEmpty(this.txtLatitudeDegs.Text))
                {
                    this.txtLatitudeDegs.Text = "0";
                }
                if (string.IsNullOrEmpty(this.txtLatitudeMins.Text))
                {
                    this.txtLatitudeMins.Text = "0";
                }
                if (string.IsNullOrEmpty(this.txtLatitudeSecs.Text))
                {
                    this.txtLatitudeSecs.Text = "0";
                }
                // Conversions.ToInteger throws on text that isn't a number, which goes to the
                // catch and returns false before any setting or field below is touched.
                int longitudeDegs = Conversions.ToInteger(this.txtLongitudeDegs.Text);
                int longitudeMins = Conversions.ToInteger(this.txtLongitudeMins.Text);
                int longitudeSecs = Conversions.ToInteger(this.txtLongitudeSecs.Text);
                int latitudeDegs = Conversions.ToInteger(this.txtLatitudeDegs.Text);
                int latitudeMins = Conversions.ToInteger(this.txtLatitudeMins.Text);
                int latitudeSecs = Conversions.ToInteger(this.txtLatitudeSecs.Text);
                // The parts are combined by calc.HmsToDecimal as entered; the sign is applied only
                // afterwards, from the direction boxes.
                double latitude = this.calc.HmsToDecimal(latitudeDegs, latitudeMins, latitudeSecs);
                double longitude = this.calc.HmsToDecimal(longitudeDegs, longitudeMins, longitudeSecs);
                // The direction is matched on the exact display text: "West" and "South" negate,
                // and any other text, including an empty box, leaves the value positive.
                if (this.cbLongEastWest.Text == "West")
                {
                    longitude = -longitude;
                }
                if (this.cbLatNorthSouth.Text == "South")
                {
                    latitude = -latitude;
                }
                // Bounds are inclusive, so exactly 180 or -180 passes. Longitude is checked first,
                // so when both are out of range only the longitude message appears.
                if ((longitude > 180.0) | (longitude < -180.0))
                {
                    ValrilinMsg.MsgOK("Invalid Longitude of " + longitude.ToString(CultureInfo.InvariantCulture) + " - must be between -180 to +180 - please reenter", "VALRILIN Solar System");
                    valid = false;
                }
                else if ((latitude < -90.0) | (latitude > 90.0))
                {
                    ValrilinMsg.MsgOK("Invalid Latitude of " + latitude.ToString(CultureInfo.InvariantCulture) + " - must be betwen -90 and +90 - please reenter", "VALRILIN Solar System");
                    valid = false;
                }
                else
                {
                    // All eight settings are written together and only after both checks pass, so
                    // this method never stores a half-updated position.
                    MySettingsProperty.Settings.longitudeDegs = longitudeDegs;
                    MySettingsProperty.Settings.longitudeMins = longitudeMins;
                    MySettingsProperty.Settings.longitudeSecs = longitudeSecs;
                    MySettingsProperty.Settings.LongitudeEastWest = this.cbLongEastWest.Text;
                    MySettingsProperty.Settings.latitudeDegs = latitudeDegs;
                    MySettingsProperty.Settings.latitudeMins = latitudeMins;
                    MySettingsProperty.Settings.latitudeSecs = latitudeSecs;
                    MySettingsProperty.Settings.latitudeNorthSouth = this.cbLatNorthSouth.Text;
                    // These are the fields CalculateTimes and CalculateAllPlanetPositions read, so
                    // until this line runs they keep using the earlier position.
                    this.gLatitude = latitude;
                    this.gLongitude = longitude;
                    // The custom formats pad the whole degrees to two or three digits and keep up
                    // to six decimals: a latitude of 5.25 shows as "05.25" and a longitude of
                    // -0.1275 as "-000.1275".
                    this.txtCalcLatitude.Text = this.gLatitude.ToString("00.0#####", CultureInfo.InvariantCulture);
                    this.txtCalcLongitude.Text = this.gLongitude.ToString("000.0#####", CultureInfo.InvariantCulture);
                    valid = true;
                }
            }
            catch (Exception ex)
            {
                // Any exception here, mostly a failed integer conversion, is reported with the
                // fixed message in front and the method returns false.
                ValrilinMsg.MsgFatal("Invalid Longitude and / or Latitude - please reenter.\r\n\r\n" + ex.Message, MethodBase.GetCurrentMethod().Name);
                valid = false;
            }
            return valid;
        }

        /// <summary>
        /// Recomputes each body's figures for gUTCDateTime and the stored observer position,
        /// refills the planet grid, and redraws the heliocentric and celestial views. Each flag
        /// skips one view: the heliocentric timer flag skips the celestial drawing and the
        /// celestial timer flag skips the ecliptic grid and drawing, while the planet grid is
        /// refilled in every case.
        /// </summary>
        private void CalculateAllPlanetPositions(bool pCalledFromAnimateHelioEclipticTimer = false, bool pCalledFromAnimateCelestialEclipticTimer = false)
        {
            try
            {
                EvroRio.Calendar calendar = new EvroRio.Calendar();
                // The records from dal are filled in place below; their order sets the row order
                // in both grids and where Earth is inserted.
                List<planetList> planets = dal.GetAllPlanetsList();
                // Same sum as in CalculateTimes, recomputed from gUTCDateTime rather than read
                // back from txtJulianDt, so it keeps full precision instead of the six displayed
                // decimals.
                double julianDate = ((calendar.JulianIAUDate(this.gUTCDateTime.Day, this.gUTCDateTime.Month, this.gUTCDateTime.Year) + 2415020.0) + convertDatesTimes.TimeToFractionOfDay(this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture)));

                // Each call leaves its results on ctl in per-body properties that the loop below
                // reads, so all of these calls must come before it. Every call gets the same
                // instant, position, standard offset and zone id; only the body differs. No call
                // here passes Earth, so the Earth case below reads whatever Earth values ctl holds
                // after these calls.
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Sun);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Mercury);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Venus);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Mars);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Jupiter);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Saturn);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Uranus);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Neptune);
                this.ctl.CalculatePlanetPosition(julianDate, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Pluto);
                // Copies ctl's values for each record's body into it; a record whose eName matches
                // no case keeps the values it came with.
                foreach (planetList planet in planets)
                {
                    switch (planet.eName)
                    {
                        // Every case has the same layout: RA and Dec narrowed to float, their
                        // display strings, magnitude to two decimals, size, phase, distance to
                        // three decimals, rise and set text, and the heliocentric distance,
                        // latitude and longitude rounded to three decimals. The numeric rise and
                        // set times stay 0, and the blank rise and set text is replaced a few
                        // lines further down in the same case.
                        case gTypes.ePlanet.Sun:
                            {
                                planet.ra =(float) ctl.SunRA;
                                planet.raStr = ctl.SunRAStr;
                                planet.dec = (float)ctl.SunDec;
                                planet.decStr = this.ctl.SunDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.SunMag, "#0.00");
                                planet.sizeStr = this.ctl.SunSizeStr;
                                planet.size =  ctl.SunSize;
                                // The Sun's phase is always the text "100" rather than a value
                                // from ctl.
                                planet.phase = "100";
                                planet.distanceAu = Strings.Format(this.ctl.SunDist, "##0.000");
                                planet.riseTimeStr = this.ctl.SunriseTime;
                                planet.setTimeStr = this.ctl.SunsetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.SunR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.SunB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.SunL, 3);
                                break;
                            }
                        // Same layout as the Sun, except that the phase comes from ctl and is
                        // rounded to a whole number, so 49.6 shows as "50".
                        case gTypes.ePlanet.Mercury:
                            {
                                planet.ra = (float)ctl.MercuryRA;
                                planet.raStr = ctl.MercuryRAStr;
                                planet.dec = (float)ctl.MercuryDec;
                                planet.decStr = this.ctl.MercuryDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.MercuryMag, "#0.00");
                                planet.sizeStr = this.ctl.MercurySizeStr;
                                planet.size = ctl.MercurySize;
                                planet.phase = Strings.Format((this.ctl.MercuryPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.MercuryDist, "##0.000");
                                planet.riseTimeStr = this.ctl.MercuryriseTime;
                                planet.setTimeStr = this.ctl.MercurysetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.MercuryR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.MercuryB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.MercuryL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Venus:
                            {
                                planet.ra = (float)ctl.VenusRA;
                                planet.raStr = ctl.VenusRAStr;
                                planet.dec = (float)ctl.VenusDec;
                                planet.decStr = this.ctl.VenusDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.VenusMag, "#0.00");
                                planet.sizeStr = this.ctl.VenusSizeStr;
                                planet.size = ctl.VenusSize;
                                planet.phase = Strings.Format((this.ctl.VenusPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.VenusDist, "##0.000");
                                planet.riseTimeStr = this.ctl.VenusriseTime;
                                planet.setTimeStr = this.ctl.VenussetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.VenusR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.VenusB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.VenusL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Earth:
                            {
                                planet.ra = (float)ctl.EarthRA;
                                planet.raStr = ctl.EarthRAStr;
                                planet.dec = (float)ctl.EarthDec;
                                planet.decStr = this.ctl.EarthDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.EarthMag, "#0.00");
                                planet.sizeStr = this.ctl.EarthSizeStr;
                                planet.size = ctl.EarthSize;
                                planet.phase = Strings.Format((this.ctl.EarthPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.EarthDist, "##0.000");
                                planet.riseTimeStr = this.ctl.EarthriseTime;
                                planet.setTimeStr = this.ctl.EarthsetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.EarthR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.EarthB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.EarthL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Mars:
                            {
                                planet.ra = (float)ctl.MarsRA;
                                planet.raStr = ctl.MarsRAStr;
                                planet.dec = (float)ctl.MarsDec;                                
                                planet.decStr = this.ctl.MarsDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.MarsMag, "#0.00");
                                planet.sizeStr = this.ctl.MarsSizeStr;
                                planet.size = ctl.MarsSize;
                                planet.phase = Strings.Format((this.ctl.MarsPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.MarsDist, "##0.000");
                                planet.riseTimeStr = this.ctl.MarsriseTime;
                                planet.setTimeStr = this.ctl.MarssetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.MarsR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.MarsB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.MarsL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Jupiter:
                            {
                                planet.ra = (float)ctl.JupiterRA;
                                planet.raStr = ctl.JupiterRAStr;
                                planet.dec = (float)ctl.JupiterDec;
                                planet.decStr = this.ctl.JupiterDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.JupiterMag, "#0.00");
                                planet.sizeStr = this.ctl.JupiterSizeStr;
                                planet.size = ctl.JupiterSize;
                                planet.phase = Strings.Format((this.ctl.JupiterPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.JupiterDist, "##0.000");
                                planet.riseTimeStr = this.ctl.JupiterriseTime;
                                planet.setTimeStr = this.ctl.JupitersetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.JupiterR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.JupiterB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.JupiterL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Saturn:
                            {
                                planet.ra = (float)ctl.SaturnRA;
                                planet.raStr = ctl.SaturnRAStr;
                                planet.dec = (float)ctl.SaturnDec;
                                planet.decStr = this.ctl.SaturnDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.SaturnMag, "#0.00");
                                planet.sizeStr = this.ctl.SaturnSizeStr;
                                planet.size = ctl.SaturnSize;
                                planet.phase = Strings.Format((this.ctl.SaturnPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.SaturnDist, "##0.000");
                                planet.riseTimeStr = this.ctl.SaturnriseTime;
                                planet.setTimeStr = this.ctl.SaturnsetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.SaturnR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.SaturnB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.SaturnL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Uranus:
                            {
                                planet.ra = (float)ctl.UranusRA;
                                planet.raStr = ctl.UranusRAStr;
                                planet.dec = (float)ctl.UranusDec;
                                planet.decStr = this.ctl.UranusDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.UranusMag, "#0.00");
                                planet.sizeStr = this.ctl.UranusSizeStr;
                                planet.size = ctl.UranusSize;
                                planet.phase = Strings.Format((this.ctl.UranusPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.UranusDist, "##0.000");
                                planet.riseTimeStr = this.ctl.UranusriseTime;
                                planet.setTimeStr = this.ctl.UranussetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.UranusR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.UranusB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.UranusL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Neptune:
                            {
                                planet.ra = (float)ctl.NeptuneRA;
                                planet.raStr = ctl.NeptuneRAStr;
                                planet.dec = (float)ctl.NeptuneDec;
                                planet.decStr = this.ctl.NeptuneDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.NeptuneMag, "#0.00");
                                planet.sizeStr = this.ctl.NeptuneSizeStr;
                                planet.size = ctl.NeptuneSize;
                                planet.phase = Strings.Format((this.ctl.NeptunePhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.NeptuneDist, "##0.000");
                                planet.riseTimeStr = this.ctl.NeptuneriseTime;
                                planet.setTimeStr = this.ctl.NeptunesetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.NeptuneR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.NeptuneB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.NeptuneL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Pluto:
                            {
                                planet.ra = (float)ctl.PlutoRA;
                                planet.raStr = ctl.PlutoRAStr;
                                planet.dec = (float)ctl.PlutoDec;
                                planet.decStr = this.ctl.PlutoDecStr;
                                planet.riseTime = 0.0f;
                                planet.riseTimeStr = "";
                                planet.setTime = 0.0f;
                                planet.setTimeStr = "";
                                planet.Magnitude = Strings.Format(this.ctl.PlutoMag, "#0.00");
                                planet.sizeStr = this.ctl.PlutoSizeStr;
                                planet.size = ctl.PlutoSize;
                                planet.phase = Strings.Format((this.ctl.PlutoPhase), "##0");
                                planet.distanceAu = Strings.Format(this.ctl.PlutoDist, "##0.000");
                                planet.riseTimeStr = this.ctl.PlutoriseTime;
                                planet.setTimeStr = this.ctl.PlutosetTime;
                                planet.helioEclipticDist = Math.Round(this.ctl.PlutoR, 3);
                                planet.helioEclipticLat = Math.Round(this.ctl.PlutoB, 3);
                                planet.helioEclipticLong = Math.Round(this.ctl.PlutoL, 3);
                                break;
                            }
                    }
                    // size is multiplied by 3600 before it is compared with maxDiameter, the value
                    // printed below with a double-quote mark after it. For example a size of 0.01
                    // gives 36; against a maxDiameter of 40 that is 90%.
                    double pcntOfMax = planet.size * 60.0 * 60.0 / planet.maxDiameter * 100.0;
                    // Capped at 100, which also covers a maxDiameter of 0 with a positive size,
                    // where the division gives positive infinity.
                    if (pcntOfMax > 100.0)
                    {
                        pcntOfMax = 100.0;
                    }
                    // Pluto always shows 100% with its maximum diameter, whatever the computed
                    // percentage is.
                    if (planet.eName == gTypes.ePlanet.Pluto)
                    {
                        planet.pcntMaxSize = "100% (" + planet.maxDiameter.ToString("#0.0", CultureInfo.InvariantCulture) + "\")";
                    }
                    else
                    {
                        // The percentage is rounded to a whole number, so 89.6 against a
                        // maxDiameter of 40 shows as 90% (40.0").
                        planet.pcntMaxSize = pcntOfMax.ToString("##0", CultureInfo.InvariantCulture) + "% (" + planet.maxDiameter.ToString("#0.0", CultureInfo.InvariantCulture) + "\")";
                    }
                }
                this.populatePlanetGrid(planets);
                // The heliocentric list reuses the same record objects as the planet grid; only
                // the Earth entry is built here.
                List<planetList> helioPlanets = new List<planetList>();
                // The constructor's numeric arguments are all zero and its text empty; only the
                // three heliocentric values set below matter for the ecliptic grid and drawing.
                planetList earth = new planetList(1, "Earth", gTypes.ePlanet.Earth, 0f, 0f, 0f, 0f, 0f, "")
                {
                    helioEclipticDist = Math.Round(this.ctl.EarthR, 3),
                    helioEclipticLat = Math.Round(this.ctl.EarthB,3),
                    helioEclipticLong = Math.Round(this.ctl.EarthL,3)
                };

                // Copies every record except the one named Sun, compared in upper case so the
                // spelling's case doesn't matter, and adds Earth right after Venus. If no record
                // is named Venus, Earth is left out of the list.
                foreach (planetList planet in planets)
                {
                    if (planet.name.ToUpper(CultureInfo.InvariantCulture) != "SUN")
                    {
                        helioPlanets.Add(planet);
                    }
                    if (planet.name.ToUpper(CultureInfo.InvariantCulture) == "VENUS")
                    {
                        helioPlanets.Add(earth);
                    }
                }
                // Skipped when called from the celestial ecliptic timer, so that animation redraws
                // only its own picture.
                if (!pCalledFromAnimateCelestialEclipticTimer)
                {
                    this.populateEclipticGrid(helioPlanets);
                    // The picture box goes through a local passed by reference and is assigned
                    // back, so if drawHelioEcliptic replaces the box reference the form field
                    // follows it; the radio buttons and check box go in as plain flags.
                    PictureBox eclipticBox = this.pbEcliptic;
                    // Uses the local date picker's value, not gUTCDateTime.
                    drawHelioCentric.drawHelioEcliptic(this.dtpDateLocal.Value, helioPlanets, ref eclipticBox, this.rbEclipticInnerPlanets.Checked, this.rbEclipticOuterPlanets.Checked, this.rbEclipticAllPlanets.Checked, this.cbEclipticOuterPlanetsAndEarth.Checked);
                    this.pbEcliptic = eclipticBox;
                }
                if (!pCalledFromAnimateHelioEclipticTimer)
                {
                    // Generated resource properties load a new image on each access, so the box
                    // holds a freshly loaded copy of the background picture when draw receives it.
                    this.pbCelestial.Image = My.Resources.Resources.celestial;
                    PictureBox celestialBox = this.pbCelestial;
                    // draw receives the whole ctl object; the planet records filled above aren't
                    // passed to it.
                    drawPlanetsOnEcliptic.draw(ref celestialBox, this.ctl);
                    this.pbCelestial = celestialBox;
                    this.lblCelestialEclipticCurrDate.Text = this.dtpDateLocal.Value.ToLongDateString();
                }
            }
            catch (Exception ex)
            {
                // Failures are reported with the method name; grids or pictures already refreshed
                // before the failing step stay as they are.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rebuilds the planet grid's columns and binds it to the given list. Each column is tied
        /// to a record member through DataPropertyName; column names and header texts are only for
        /// display and lookup.
        /// </summary>
        private void populatePlanetGrid(List<planetList> pallPlanets)
        {
            
            try
            {
                // Clearing the data source first unbinds the old list before
                // initReadOnlyDataViewGrid prepares the grid and the columns are added again.
                this.grdPlanets2.DataSource = null;
                dataGridUtils.initReadOnlyDataViewGrid(this.grdPlanets2, false, 8);
                // Headers stay on one line; with the DisplayedCells sizing at the end, each width
                // then follows the longer of the header and the visible cell text.
                this.grdPlanets2.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False;
                int index = this.grdPlanets2.Columns.Add("name", "Name");
                this.grdPlanets2.Columns[index].DataPropertyName = "name";
                index = this.grdPlanets2.Columns.Add("rastr", "RA");
                this.grdPlanets2.Columns[index].DataPropertyName = "rastr";
                index = this.grdPlanets2.Columns.Add("decstr", "Dec");
                this.grdPlanets2.Columns[index].DataPropertyName = "decstr";
                index = this.grdPlanets2.Columns.Add("riseTimeStr", "Rise");
                this.grdPlanets2.Columns[index].DataPropertyName = "riseTimeStr";
                index = this.grdPlanets2.Columns.Add("setTimeStr", "Set");
                this.grdPlanets2.Columns[index].DataPropertyName = "setTimeStr";
                index = this.grdPlanets2.Columns.Add("Magnitude", "Mag");
                this.grdPlanets2.Columns[index].DataPropertyName = "Magnitude";
                index = this.grdPlanets2.Columns.Add("size", "Size");
                this.grdPlanets2.Columns[index].DataPropertyName = "SizeStr";
                index = this.grdPlanets2.Columns.Add("phase", "Phase");
                this.grdPlanets2.Columns[index].DataPropertyName = "phase";
                index = this.grdPlanets2.Columns.Add("distanceAU", "Dist AU");
                this.grdPlanets2.Columns[index].DataPropertyName = "distanceAU";
                index = this.grdPlanets2.Columns.Add("maxsize", "Max Size %");
                this.grdPlanets2.Columns[index].DataPropertyName = "pcntMaxSize";
                // The numeric ra and dec columns are bound but hidden, so each row carries the raw
                // values alongside the formatted text in the RA and Dec columns.
                index = this.grdPlanets2.Columns.Add("ra", "ra");
                this.grdPlanets2.Columns[index].DataPropertyName = "ra";
                this.grdPlanets2.Columns[index].Visible = false;
                index = this.grdPlanets2.Columns.Add("dec", "dec");
                this.grdPlanets2.Columns[index].DataPropertyName = "dec";
                this.grdPlanets2.Columns[index].Visible = false;
                this.grdPlanets2.DataSource = pallPlanets;
                // Widths fit only the rows currently on screen plus headers; rows scrolled out of
                // view don't affect them.
                this.grdPlanets2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);
                this.grdPlanets2.Focus();
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Same rebuild-and-bind approach as populatePlanetGrid, for the name and the three
        /// heliocentric values. All four columns use Fill, so they share the grid's width instead
        /// of sizing to their content.
        /// </summary>
        private void populateEclipticGrid(List<planetList> pallPlanets)
        {
            try
            {
                this.grdEcliptic.DataSource = null;
                dataGridUtils.initReadOnlyDataViewGrid(this.grdEcliptic, false, 8);
                int index = this.grdEcliptic.Columns.Add("name", "Name");
                this.grdEcliptic.Columns[index].DataPropertyName = "name";
                this.grdEcliptic.Columns[index].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                index = this.grdEcliptic.Columns.Add("helioEclipticLong", "Ecl Long");
                this.grdEcliptic.Columns[index].DataPropertyName = "helioEclipticLong";
                this.grdEcliptic.Columns[index].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                index = this.grdEcliptic.Columns.Add("helioEclipticLat", "Ecl Lat");
                this.grdEcliptic.Columns[index].DataPropertyName = "helioEclipticLat";
                this.grdEcliptic.Columns[index].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                index = this.grdEcliptic.Columns.Add("helioEclipticDist", "Dist AU");
                this.grdEcliptic.Columns[index].DataPropertyName = "helioEclipticDist";
                this.grdEcliptic.Columns[index].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                // The list passed in is the one from CalculateAllPlanetPositions, without the Sun
                // and with Earth after Venus, and the rows follow that order.
                this.grdEcliptic.DataSource = pallPlanets;
            }
            catch (Exception ex)
            {
                // Errors are reported with this method's name; the grid may then be left with only
                // some of its columns.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
