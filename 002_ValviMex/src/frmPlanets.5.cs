using EvroRio;
using VALRILINPlanetsVSOP87Lib;
using ValviMex;
using ValviMex.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Runtime.InteropServices.ComTypes;
using System.Timers;
using System.Windows.Forms;

namespace ValviMex
{
    public partial class frmPlanets : System.Windows.Forms.Form
    {
        // Methods
        private void CalculateTimes()
        {
            try
            {
                EvroRio.Calendar calendar = new EvroRio.Calendar();
                TimeZoneInfo a = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(this.cbTimeZones.SelectedValue));
                string str = this.dtpDateLocal.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + " " + this.dtpTimeLocal.Value.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                // The text is parsed back with a fixed "HH:mm:ss" pattern, so gUTCTimeFormat must
                // produce exactly that layout or ParseExact throws and the catch below reports it.
                // The result has Kind Unspecified, which ConvertTimeToUtc then reads as a time in
                // zone a.
                DateTime time = DateTime.ParseExact(str, "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
                this.gLocalDateTime = time;
                // BaseUtcOffset is the standard offset and never includes daylight saving.
                // Daylight saving is shown separately through cbDS, and the UTC conversion below
                // accounts for it.
                this.gTZ = a.BaseUtcOffset;
                this.cbDS.Checked = a.IsDaylightSavingTime(this.gLocalDateTime);
                // A local time that falls in a daylight-saving gap is invalid for zone a, and
                // ConvertTimeToUtc throws for it. That ends up in the catch, and gUTCDateTime
                // keeps its previous value.
                this.gUTCDateTime = TimeZoneInfo.ConvertTimeToUtc(this.gLocalDateTime, a);
                this.txtUTCDate.Text = this.gUTCDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture);
                this.txtUTCTime.Text = this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                double num3 = 0.0;
                // Julian date for the UTC instant: the library's day number plus its epoch,
                // plus the UTC time of day as a fraction. CalculateAllPlanetPositions repeats
                // this same sum, so change both
                // together or the displayed date will differ from the one used for positions.
                num3 = ((calendar.JulianIAUDate((double)this.gUTCDateTime.Day, this.gUTCDateTime.Month, this.gUTCDateTime.Year) + 2415020.0) + convertDatesTimes.TimeToFractionOfDay(this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture)));
                this.txtJulianDt.Text = num3.ToString("0.######", CultureInfo.InvariantCulture);
                string str2 = this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                double num = 0.0;
                double num1 = 0.0;
                double double1 = 0.0;
                double num2 = 0.0;
                // Only num1, the local sidereal time as an hour angle, is used. The other outputs
                // are required by the signature but ignored here.
                siderialtime.calcSiderialTime(this.gUTCDateTime.Date, str2, this.gLongitude, ref num, ref num1, ref double1, ref num2);              
                this.txtLocalSiderialTime.Text = convertDatesTimes.ConvertHourAngleToHMS(num1);
                // The Jupiter stepping clock is reset to the main date and time on every
                // recalculation. Calling with 0 minutes only refreshes its two text boxes.
                this.gLocalJupiterDateTime = this.gLocalDateTime;
                this.gUTCJupiterDateTime = this.gUTCDateTime;
                this.setAndShowJupiterDateTime(0);
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal(exception1.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Moves the Jupiter clock by pMinsIncrement minutes and redisplays it in local time and
        /// UTC. A negative value steps backwards. The time zone is looked up on every call, so a
        /// change in cbTimeZones takes effect on the next step. Stepping into a daylight-saving gap
        /// makes ConvertTimeToUtc throw. The catch then reports it, but the local value has already
        /// moved.
        /// </summary>
        private void setAndShowJupiterDateTime(int pMinsIncrement)
        {
            
            try
            {
                this.gLocalJupiterDateTime = this.gLocalJupiterDateTime.AddMinutes(pMinsIncrement);
                TimeZoneInfo a = TimeZoneInfo.FindSystemTimeZoneById(Conversions.ToString(this.cbTimeZones.SelectedValue));
                this.gUTCJupiterDateTime = TimeZoneInfo.ConvertTimeToUtc(this.gLocalJupiterDateTime, a);
                this.txtJupiterDateLocal.Text = this.gLocalJupiterDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture) + " " + this.gLocalJupiterDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
                this.txtJupiterDateUTC.Text = this.gUTCJupiterDateTime.ToString(gUTCDateFormat, CultureInfo.InvariantCulture) + " " + this.gUTCJupiterDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture);
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal(exception1.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Reads the degree, minute and second boxes and checks the signed values. Only when both
        /// are in range does it store them in settings, gLatitude and gLongitude. On any failure it
        /// returns false and the previous coordinates stay in use.
        /// </summary>
        private bool validateLongAndLatitude()
        {
            bool flag;
            try
            {
                // Empty boxes are treated as zero and the "0" is written back into the box, so the
                // user sees what was used.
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
                // Conversions.ToInteger throws on non-numeric text. The catch turns that into a
                // message and a false result.
                int num = Conversions.ToInteger(this.txtLongitudeDegs.Text);
                int num2 = Conversions.ToInteger(this.txtLongitudeMins.Text);
                int num3 = Conversions.ToInteger(this.txtLongitudeSecs.Text);
                int num4 =  Conversions.ToInteger(this.txtLatitudeDegs.Text);
                int num5 = Conversions.ToInteger(this.txtLatitudeMins.Text);
                int num6 = Conversions.ToInteger(this.txtLatitudeSecs.Text);
                double pDec = this.calc.HmsToDecimal(num4, num5, (double)num6);
                // Minutes and seconds are added to the degrees before the sign is applied. For
                // example, 2° 30' 0" West gives 2.5, then -2.5.
                double num8 = this.calc.HmsToDecimal(num, num2, (double)num3);
                // Only the exact text "West" or "South" makes a value negative. Any other text
                // counts as East or North.
                if (this.cbLongEastWest.Text == "West")
                {
                    num8 = -num8;
                }
                if (this.cbLatNorthSouth.Text == "South")
                {
                    pDec = -pDec;
                }
                // The range test runs on the signed value. Because minutes and seconds can be
                // entered freely, 180° 1' is rejected even though every box is individually
                // plausible.
                if ((num8 > 180.0) | (num8 < -180.0))
                {
                    ValrilinMsg.MsgOK("Invalid Longitude of " + num8.ToString(CultureInfo.InvariantCulture) + " - must be between -180 to +180 - please reenter", "VALRILIN Solar System");
                    flag = false;
                }
                else if ((pDec < -90.0) | (pDec > 90.0))
                {
                    ValrilinMsg.MsgOK("Invalid Latitude of " + pDec.ToString(CultureInfo.InvariantCulture) + " - must be betwen -90 and +90 - please reenter", "VALRILIN Solar System");
                    flag = false;
                }
                else
                {
                    MySettingsProperty.Settings.longitudeDegs = num;
                    MySettingsProperty.Settings.longitudeMins = num2;
                    MySettingsProperty.Settings.longitudeSecs = num3;
                    MySettingsProperty.Settings.LongitudeEastWest = this.cbLongEastWest.Text;
                    MySettingsProperty.Settings.latitudeDegs = num4;
                    MySettingsProperty.Settings.latitudeMins = num5;
                    MySettingsProperty.Settings.latitudeSecs = num6;
                    MySettingsProperty.Settings.latitudeNorthSouth = this.cbLatNorthSouth.Text;
                    this.gLatitude = pDec;
                    this.gLongitude = num8;
                    this.txtCalcLatitude.Text = this.gLatitude.ToString("00.0#####", CultureInfo.InvariantCulture);
                    this.txtCalcLongitude.Text = this.gLongitude.ToString("000.0#####", CultureInfo.InvariantCulture);
                    flag = true;
                }
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal("Invalid Longitude and / or Latitude - please reenter.\r\n\r\n" + exception1.Message, MethodBase.GetCurrentMethod().Name);
                flag = false;
            }
            return flag;
        }

        /// <summary>
        /// Computes every body through ctl, copies the results into the planet list, and refreshes
        /// the planet grid. It then redraws the diagrams. Each animation timer passes its flag so
        /// that only the diagram it animates is redrawn. With both flags false, both diagrams and
        /// the ecliptic grid are redrawn.
        /// </summary>
        private void CalculateAllPlanetPositions(bool pCalledFromAnimateHelioEclipticTimer = false, bool pCalledFromAnimateCelestialEclipticTimer = false)
        {
            try
            {
                EvroRio.Calendar calendar = new EvroRio.Calendar();
                double num2 = default(double);
                List<planetList> pPlanets = dal.GetAllPlanetsList();
                // This must stay identical to the sum in CalculateTimes so the positions match the
                // Julian date shown in txtJulianDt. It reads gUTCDateTime and gTZ, so
                // CalculateTimes must have run first.
                num2 = ((calendar.JulianIAUDate((double)this.gUTCDateTime.Day, this.gUTCDateTime.Month, this.gUTCDateTime.Year) + 2415020.0) + convertDatesTimes.TimeToFractionOfDay(this.gUTCDateTime.ToString(gUTCTimeFormat, CultureInfo.InvariantCulture)));

                // Every CalculatePlanetPosition call must finish before the loop below, because
                // the loop only reads the values these calls leave on ctl.
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Sun);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Mercury);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Venus);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Mars);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Jupiter);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Saturn);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Uranus);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Neptune);
                this.ctl.CalculatePlanetPosition(num2, this.gLatitude, this.gLongitude, this.gTZ, this.gUTCDateTime.Date, this.cbTimeZones.SelectedValue.ToString(), this.gLocalDateTime, gTypes.ePlanet.Pluto);
                // Rows whose eName matches no case keep the values they had from
                // GetAllPlanetsList.
                foreach (planetList pItem in pPlanets)
                {
                    switch (pItem.eName)
                    {
                        case gTypes.ePlanet.Sun:
                            {
                                pItem.ra =(float) ctl.SunRA;
                                pItem.raStr = ctl.SunRAStr;
                                pItem.dec = (float)ctl.SunDec;
                                pItem.decStr = this.ctl.SunDecStr;
                                // The numeric rise and set times stay 0. The two string fields are
                                // cleared here and then overwritten from ctl further down.
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.SunMag, "#0.00");
                                pItem.sizeStr = this.ctl.SunSizeStr;
                                pItem.size =  ctl.SunSize;
                                // The Sun is always shown as fully lit.
                                pItem.phase = "100";
                                pItem.distanceAu = Strings.Format(this.ctl.SunDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.SunriseTime;
                                pItem.setTimeStr = this.ctl.SunsetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.SunR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.SunB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.SunL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Mercury:
                            {
                                pItem.ra = (float)ctl.MercuryRA;
                                pItem.raStr = ctl.MercuryRAStr;
                                pItem.dec = (float)ctl.MercuryDec;
                                pItem.decStr = this.ctl.MercuryDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.MercuryMag, "#0.00");
                                pItem.sizeStr = this.ctl.MercurySizeStr;
                                pItem.size = ctl.MercurySize;
                                pItem.phase = Strings.Format((this.ctl.MercuryPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.MercuryDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.MercuryriseTime;
                                pItem.setTimeStr = this.ctl.MercurysetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.MercuryR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.MercuryB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.MercuryL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Venus:
                            {
                                pItem.ra = (float)ctl.VenusRA;
                                pItem.raStr = ctl.VenusRAStr;
                                pItem.dec = (float)ctl.VenusDec;
                                pItem.decStr = this.ctl.VenusDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.VenusMag, "#0.00");
                                pItem.sizeStr = this.ctl.VenusSizeStr;
                                pItem.size = ctl.VenusSize;
                                pItem.phase = Strings.Format((this.ctl.VenusPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.VenusDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.VenusriseTime;
                                pItem.setTimeStr = this.ctl.VenussetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.VenusR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.VenusB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.VenusL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Earth:
                            {
                                pItem.ra = (float)ctl.EarthRA;
                                pItem.raStr = ctl.EarthRAStr;
                                pItem.dec = (float)ctl.EarthDec;
                                pItem.decStr = this.ctl.EarthDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.EarthMag, "#0.00");
                                pItem.sizeStr = this.ctl.EarthSizeStr;
                                pItem.size = ctl.EarthSize;
                                pItem.phase = Strings.Format((this.ctl.EarthPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.EarthDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.EarthriseTime;
                                pItem.setTimeStr = this.ctl.EarthsetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.EarthR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.EarthB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.EarthL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Mars:
                            {
                                pItem.ra = (float)ctl.MarsRA;
                                pItem.raStr = ctl.MarsRAStr;
                                pItem.dec = (float)ctl.MarsDec;                                
                                pItem.decStr = this.ctl.MarsDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.MarsMag, "#0.00");
                                pItem.sizeStr = this.ctl.MarsSizeStr;
                                pItem.size = ctl.MarsSize;
                                pItem.phase = Strings.Format((this.ctl.MarsPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.MarsDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.MarsriseTime;
                                pItem.setTimeStr = this.ctl.MarssetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.MarsR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.MarsB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.MarsL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Jupiter:
                            {
                                pItem.ra = (float)ctl.JupiterRA;
                                pItem.raStr = ctl.JupiterRAStr;
                                pItem.dec = (float)ctl.JupiterDec;
                                pItem.decStr = this.ctl.JupiterDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.JupiterMag, "#0.00");
                                pItem.sizeStr = this.ctl.JupiterSizeStr;
                                pItem.size = ctl.JupiterSize;
                                pItem.phase = Strings.Format((this.ctl.JupiterPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.JupiterDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.JupiterriseTime;
                                pItem.setTimeStr = this.ctl.JupitersetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.JupiterR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.JupiterB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.JupiterL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Saturn:
                            {
                                pItem.ra = (float)ctl.SaturnRA;
                                pItem.raStr = ctl.SaturnRAStr;
                                pItem.dec = (float)ctl.SaturnDec;
                                pItem.decStr = this.ctl.SaturnDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.SaturnMag, "#0.00");
                                pItem.sizeStr = this.ctl.SaturnSizeStr;
                                pItem.size = ctl.SaturnSize;
                                pItem.phase = Strings.Format((this.ctl.SaturnPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.SaturnDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.SaturnriseTime;
                                pItem.setTimeStr = this.ctl.SaturnsetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.SaturnR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.SaturnB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.SaturnL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Uranus:
                            {
                                pItem.ra = (float)ctl.UranusRA;
                                pItem.raStr = ctl.UranusRAStr;
                                pItem.dec = (float)ctl.UranusDec;
                                pItem.decStr = this.ctl.UranusDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.UranusMag, "#0.00");
                                pItem.sizeStr = this.ctl.UranusSizeStr;
                                pItem.size = ctl.UranusSize;
                                pItem.phase = Strings.Format((this.ctl.UranusPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.UranusDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.UranusriseTime;
                                pItem.setTimeStr = this.ctl.UranussetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.UranusR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.UranusB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.UranusL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Neptune:
                            {
                                pItem.ra = (float)ctl.NeptuneRA;
                                pItem.raStr = ctl.NeptuneRAStr;
                                pItem.dec = (float)ctl.NeptuneDec;
                                pItem.decStr = this.ctl.NeptuneDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.NeptuneMag, "#0.00");
                                pItem.sizeStr = this.ctl.NeptuneSizeStr;
                                pItem.size = ctl.NeptuneSize;
                                pItem.phase = Strings.Format((this.ctl.NeptunePhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.NeptuneDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.NeptuneriseTime;
                                pItem.setTimeStr = this.ctl.NeptunesetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.NeptuneR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.NeptuneB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.NeptuneL, 3);
                                break;
                            }
                        case gTypes.ePlanet.Pluto:
                            {
                                pItem.ra = (float)ctl.PlutoRA;
                                pItem.raStr = ctl.PlutoRAStr;
                                pItem.dec = (float)ctl.PlutoDec;
                                pItem.decStr = this.ctl.PlutoDecStr;
                                pItem.riseTime = 0.0f;
                                pItem.riseTimeStr = "";
                                pItem.setTime = 0.0f;
                                pItem.setTimeStr = "";
                                pItem.Magnitude = Strings.Format(this.ctl.PlutoMag, "#0.00");
                                pItem.sizeStr = this.ctl.PlutoSizeStr;
                                pItem.size = ctl.PlutoSize;
                                pItem.phase = Strings.Format((this.ctl.PlutoPhase), "##0");
                                pItem.distanceAu = Strings.Format(this.ctl.PlutoDist, "##0.000");
                                pItem.riseTimeStr = this.ctl.PlutoriseTime;
                                pItem.setTimeStr = this.ctl.PlutosetTime;
                                pItem.helioEclipticDist = Math.Round(this.ctl.PlutoR, 3);
                                pItem.helioEclipticLat = Math.Round(this.ctl.PlutoB, 3);
                                pItem.helioEclipticLong = Math.Round(this.ctl.PlutoL, 3);
                                break;
                            }
                    }
                    // Size is in degrees. Multiplying by 3600 converts it to arcseconds, which are
                    // compared with maxDiameter and expressed as a percentage. For example, 0.01°
                    // is 36", and with a maxDiameter of 50" that gives 72%. A zero maxDiameter
                    // with a nonzero size gives infinity, which the cap below turns into 100.
                    double num = pItem.size * 60.0 * 60.0 / pItem.maxDiameter * 100.0;
                    // The percentage is capped at 100 so a size above the listed maximum never
                    // shows as more than full.
                    if (num > 100.0)
                    {
                        num = 100.0;
                    }
                    // Pluto is always reported as 100%, whatever percentage was computed.
                    if (pItem.eName == gTypes.ePlanet.Pluto)
                    {
                        pItem.pcntMaxSize = "100% (" + pItem.maxDiameter.ToString("#0.0", CultureInfo.InvariantCulture) + "\")";
                    }
                    else
                    {
                        pItem.pcntMaxSize = num.ToString("##0", CultureInfo.InvariantCulture) + "% (" + pItem.maxDiameter.ToString("#0.0", CultureInfo.InvariantCulture) + "\")";
                    }
                }
                // The planet grid is bound to the full list, including the Sun, on every call,
                // including calls from either timer.
                this.populatePlanetGrid(pPlanets);
                List<planetList> pallPlanets = new List<planetList>();
                // Earth is not part of the list from GetAllPlanetsList. This extra row carries
                // only its heliocentric values, for the ecliptic grid and diagram.
                planetList item = new planetList(1, "Earth", gTypes.ePlanet.Earth, 0f, 0f, 0f, 0f, 0f, "")
                {
                    helioEclipticDist = Math.Round(this.ctl.EarthR, 3),
                    helioEclipticLat = Math.Round(this.ctl.EarthB,3),
                    helioEclipticLong = Math.Round(this.ctl.EarthL,3)
                };

                // Builds the heliocentric list: it drops the Sun and places Earth right after
                // Venus, so the order follows distance from the Sun. If no row is named Venus,
                // Earth is left out.
                foreach (planetList pItem in pPlanets)
                {
                    if (pItem.name.ToUpper(CultureInfo.InvariantCulture) != "SUN")
                    {
                        pallPlanets.Add(pItem);
                    }
                    if (pItem.name.ToUpper(CultureInfo.InvariantCulture) == "VENUS")
                    {
                        pallPlanets.Add(item);
                    }
                }
                // Skipped when the celestial-ecliptic timer is animating, so that timer redraws
                // only its own chart.
                if (!pCalledFromAnimateCelestialEclipticTimer)
                {
                    this.populateEclipticGrid(pallPlanets);
                    // The picture box is passed by reference and assigned back, because the draw
                    // routine may replace the reference.
                    PictureBox pImage = this.pbEcliptic;
                    drawHelioCentric.drawHelioEcliptic(this.dtpDateLocal.Value, pallPlanets, ref pImage, this.rbEclipticInnerPlanets.Checked, this.rbEclipticOuterPlanets.Checked, this.rbEclipticAllPlanets.Checked, this.cbEclipticOuterPlanetsAndEarth.Checked);
                    this.pbEcliptic = pImage;
                }
                // Skipped when the heliocentric timer is animating.
                if (!pCalledFromAnimateHelioEclipticTimer)
                {
                    // The base chart image is reloaded first, so each pass draws onto a fresh
                    // chart instead of the previous frame.
                    this.pbCelestial.Image = My.Resources.Resources.celestial;
                    PictureBox pImage2 = this.pbCelestial;
                    drawPlanetsOnEcliptic.draw(ref pImage2, this.ctl);
                    this.pbCelestial = pImage2;
                    this.lblCelestialEclipticCurrDate.Text = this.dtpDateLocal.Value.ToLongDateString();
                }
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal(exception1.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rebuilds the planet grid's columns and rebinds it to the given list on every call.
        /// </summary>
        private void populatePlanetGrid(List<planetList> pallPlanets)
        {
            
            try
            {
                // The grid is unbound before its columns are rebuilt. The new columns are then
                // attached when DataSource is set again at the end.
                this.grdPlanets2.DataSource = null;
                dataGridUtils.initReadOnlyDataViewGrid(this.grdPlanets2, false, 8);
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
                // The numeric RA and Dec are bound but hidden, so each row carries the values
                // alongside the display strings.
                index = this.grdPlanets2.Columns.Add("ra", "ra");
                this.grdPlanets2.Columns[index].DataPropertyName = "ra";
                this.grdPlanets2.Columns[index].Visible = false;
                index = this.grdPlanets2.Columns.Add("dec", "dec");
                this.grdPlanets2.Columns[index].DataPropertyName = "dec";
                this.grdPlanets2.Columns[index].Visible = false;
                this.grdPlanets2.DataSource = pallPlanets;
                // Auto-sizing runs after binding, so widths are fitted to the new values.
                this.grdPlanets2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);
                this.grdPlanets2.Focus();
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal(exception1.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rebuilds the heliocentric ecliptic grid from the list with the Sun removed and Earth
        /// included. Every column is set to Fill, so together they span the grid's width.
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
                this.grdEcliptic.DataSource = pallPlanets;
            }
            catch (Exception exception1)
            {
                ValrilinMsg.MsgFatal(exception1.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
