/*
 * Computes, for one UT date, where Jupiter's four large moons and their shadows lie, plus a
 * minute-by-minute record of occultations, eclipses, transits and shadow transits.
 * calcJupiterPositionAndEvents is the public entry. It takes one snapshot at the given time
 * through JovianDataAndPositions, then runs jovianSatelliteEvents, which repeats the same orbital
 * terms for every minute of that date. The scan appends state changes to an event list and fills
 * the instance's gMoonsDaysVisibility array, which the entry method hands back by reference.
 * Errors are reported through ValrilinMsg.MsgFatal and swallowed, leaving defaults or null.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;

using EvroRio;

namespace ValviMex
{
    public class jupiterMoons
    {
        /// <summary>
        /// Equals 180/π: multiply radians by it to get degrees, and divide degrees by it to get
        /// radians.
        /// </summary>
        const double gDegreesInRadian = 57.29577951308232;
        /// <summary>
        /// Dividing a distance in AU by this gives the light travel time in days. It is used below
        /// to take positions at the moment light left Jupiter.
        /// </summary>
        const double gLightSpeedAUDay = 173.14464;

        /// <summary>
        /// Per-moon minute tables shared by the constructor, jovianSatelliteEvents and
        /// calcJupiterPositionAndEvents. Only slots 0 to 3, in gMoonNames order, receive arrays.
        /// </summary>
        readonly gDailyVisibility[] gMoonsDaysVisibility;
        /// <summary>
        /// Lets the multiple-shadow tracker tell the first minute (undefined) apart from a known
        /// previous state, so the first minute logs neither a start nor a finish.
        /// </summary>
        enum triState
        {
            undefined = 0,
            yes = 1,
            no = 2
        }


        readonly EvroRio.Calendar cal = new EvroRio.Calendar();
        /// <summary>
        /// Mean distances of the moons from Jupiter's centre, in the same units as the coordinates
        /// below, where a value under 1 lies within the disk. Index order matches gMoonNames.
        /// </summary>
        private readonly double[] gSemiMajorAxis = { 5.9057, 9.3966, 14.9883, 26.3627 };
        private readonly string[] gMoonNames = { "Io", "Europa", "Ganymede", "Callisto" };

        /// <summary>
        /// Each array has 1441 entries, one per minute indexed hour*60+minute; the scan writes
        /// indexes 0 to 1439. The structs are array elements, so setting their properties in place
        /// changes the stored values, not a copy.
        /// </summary>
        public jupiterMoons()
        {
            try
            {
                gMoonsDaysVisibility = new gDailyVisibility[5];
                for (int i = 0; i <= 3; i++)
                {
                    gMoonsDaysVisibility[i].EventLabelByMinute = new string[1441];
                    gMoonsDaysVisibility[i].VisibilityByMinute = new bool[1441];
                }
            }
            catch (Exception ex)
            {
                // The failure is only reported. The constructor still returns, and any tables not
                // yet created stay null.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// The snapshot uses pDateUT's hour and minute. The event scan covers 00:00 to 23:59 of the
        /// same date whatever its time. All three results come back through the ref parameters.
        /// </summary>
        public void calcJupiterPositionAndEvents(DateTime pDateUT,
                                                     ref JovianDataAndCoordinates pJovianDataAndCoords,
                                                     ref List<JupiterSatsEventList> pJupiterSatsEventList,
                                                     ref gDailyVisibility[] pMoonsDaysVisibility)
        {
            try
            {
                pMoonsDaysVisibility = new gDailyVisibility[5];
                for (int i = 0; i <= 3; i++)
                {
                    pMoonsDaysVisibility[i].EventLabelByMinute = new string[1441];
                    pMoonsDaysVisibility[i].VisibilityByMinute = new bool[1441];
                }
                pJovianDataAndCoords = JovianDataAndPositions(pDateUT);
                // The events scan must run before the next line, because it is what fills
                // gMoonsDaysVisibility.
                pJupiterSatsEventList = jovianSatelliteEvents(pDateUT);
                // Hands the caller the instance's own array, not a copy, replacing the empty
                // tables built above. A later call on this instance rewrites the tables the caller
                // already holds.
                pMoonsDaysVisibility = gMoonsDaysVisibility;
            }
            catch (Exception ex)
            {
                // Errors are reported and swallowed. Ref parameters assigned before the failure
                // keep their new values.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Wraps an angle into [0, 360), or [0, 2π) when pRadians is true, by subtracting whole
        /// turns found with Math.Floor, so negatives wrap upward. For example, −30 gives −30 −
        /// 360·(−1) = 330, and 725 gives 725 − 720 = 5.
        /// </summary>
        private static double range0To360(double pX, bool pRadians = false)
        {
            try
            {
                double range0To360_ = 0;
                range0To360_ = (pRadians == false)
                    ? pX - 360 * Math.Floor(pX / 360)
                    : pX - (2 * Math.PI) * Math.Floor(pX / 2 / Math.PI);

                return range0To360_;
            }
            catch (Exception Ex)
            {
                ValrilinMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod().Name);
                return 0.0;
            }
        }

        /// <summary>
        /// Single-instant snapshot built from the date, hour and minute of pDateUT; seconds are
        /// ignored. It derives Earth–Sun, Jupiter–Sun and Earth–Jupiter distances, a System II
        /// longitude, apparent size and magnitude. It also gives each moon's and shadow's X/Y
        /// offset from Jupiter's centre. jovianSatelliteEvents repeats these same terms per minute,
        /// so a change to the formulas must be made in both places.
        /// </summary>
        private JovianDataAndCoordinates JovianDataAndPositions(DateTime pDateUT)
        {
            const double f1 = 1.071374;
            double[] L = new double[5];
            JovianDataAndCoordinates outRec = new JovianDataAndCoordinates();

            try
            {
                outRec.calcDateTimeUT = pDateUT;

                double D1 = cal.JulianIAUDate(pDateUT.Day, pDateUT.Month, pDateUT.Year) + 2415020.0d;
                // D1 is a day count about epoch 2451545, built from the calendar value plus
                // 2415020, a small fixed offset, and the time of day as a fraction. For example,
                // 18:30 adds 18/24 + 30/1440 = 0.770833.
                D1 = D1 + 0.0007638888888888889d - 2451545d + (pDateUT.Hour / 24d + pDateUT.Minute / 1440d);
                // F0 is a periodic term of at most ±0.329 degrees. It is added into M2 and N1 and
                // subtracted from W1.
                double F0 = range0To360(0.00111588d * D1 + 172.74d);
                F0 = 0.329 * Math.Sin(F0 / gDegreesInRadian);

                // M1 and M2 are reduced to one turn and then turned into radians for Math.Sin and
                // Math.Cos. They drive R1 (Earth–Sun) and R2 (Jupiter–Sun) below.
                double M1 = range0To360(0.9856003d * D1 + 357.529d) / gDegreesInRadian;
                double M2 = range0To360(0.0830853d * D1 + 20.02d + F0) / gDegreesInRadian;
                double W1 = range0To360(0.9025179d * D1 + 66.115d - F0);
                // E1 and E2 are periodic corrections in degrees built from M1 and M2. T1 combines
                // them with W1 into the angle used in the law of cosines, in radians.
                double E1 = 1.915d * Math.Sin(M1) + 0.02d * Math.Sin(2d * M1);
                double E2 = 5.555d * Math.Sin(M2) + 0.168d * Math.Sin(2 * M2);
                double T1 = (W1 + E1 - E2) / gDegreesInRadian;
                double R1 = 1.00014d - 0.01671d * Math.Cos(M1) - 0.00014d * Math.Cos(2 * M1);
                double R2 = 5.20872d - 0.25208d * Math.Cos(M2) - 0.00611d * Math.Cos(2 * M2);
                // Law of cosines on R1, R2 and T1. For example, R2=5.2, R1=1.0 and T1=0 give
                // √(27.04 + 1 − 10.4) = 4.2.
                double L1 = Math.Sqrt(Math.Pow(R2, 2) + Math.Pow(R1, 2) - 2 * R2 * R1 * Math.Cos(T1));


                outRec.EarthSunDist = R1;
                outRec.JupSunDist = R2;
                outRec.EarthJupDist = L1;

                var l_DS = default(double);

                // Law of sines gives the angle at Jupiter between the Sun and Earth directions. It
                // is in radians here and in degrees after the conversion further down.
                l_DS = Math.Asin(R1 / L1 * Math.Sin(T1));
                double N1 = range0To360(0.083091d * D1 + 34.35d + F0 + E2);
                double B0 = 3.12d * Math.Sin((N1 + 42.8d) / gDegreesInRadian);
                double B1 = B0 - 2.22d * Math.Sin(l_DS) * Math.Cos((N1 + 22d) / gDegreesInRadian) - 1.3d * (R2 - L1) / L1
                            * Math.Sin((N1 - 100.5d) / gDegreesInRadian);
                // B0 and B1 are in degrees. sin_DIFF must be taken from their difference before B1
                // is overwritten with its own sine on the next line.
                double sin_DIFF = Math.Sin((B1 - B0) / gDegreesInRadian);
                B1 = Math.Sin(B1 / gDegreesInRadian);

                // Converted to degrees only after its sine has been used in B1, because the later
                // terms add it to angles in degrees.
                l_DS *= gDegreesInRadian;

                // Uses D1 minus the light time L1/gLightSpeedAUDay, so the longitude is the one
                // when the light left Jupiter.
                outRec.systemIILongitude = range0To360(870.1869088d * (D1 - L1 / gLightSpeedAUDay) + 187.23d + l_DS - E2);
                // Apparent size falls as distance grows: L1 = 4.2 gives 196.94 / 4.2 ≈ 46.9.
                outRec.JupiterSize = 196.94d / L1;

                // Law of cosines for the angle at Jupiter between Sun and Earth, in degrees. It
                // feeds the small 0.005·A3 term of mag.
                double A3 = Math.Acos((Math.Pow(R2, 2) + Math.Pow(L1, 2) - Math.Pow(R1, 2)) / (2 * R2 * L1)) * gDegreesInRadian;

                // Math.Log(x)/Math.Log(10) is log10. For example, R2=5.2 and L1=4.2 give −9.4 +
                // 5·1.339 ≈ −2.70 before the A3 term.
                outRec.mag = -9.4d + 5 * Math.Log(R2 * L1) / Math.Log(10) + 0.005d * A3;

                double L2 = D1 - L1 / gLightSpeedAUDay;
                // Z1 to Z4 are one angle per moon, Io to Callisto, in degrees at the
                // light-time-corrected count L2, each shifted by l_DS − E2. V3 and V4 are extra
                // periodic arguments in radians, used for Ganymede and Callisto.
                double Z1 = range0To360(203.4058646d * L2 + 163.8069d + l_DS - E2);
                double Z2 = range0To360(101.2916335d * L2 + 358.414d + l_DS - E2);
                double Z3 = range0To360(50.234518d * L2 + 5.7176d + l_DS - E2);
                double Z4 = range0To360(21.48798d * L2 + 224.8092d + l_DS - E2);
                double V3 = range0To360(50.310482d * (D1 - L1 / gLightSpeedAUDay) + 331.18d) / gDegreesInRadian;
                double V4 = range0To360(21.569231d * (D1 - L1 / gLightSpeedAUDay) + 87.45d) / gDegreesInRadian;
                double sin_DS = Math.Sin(l_DS / gDegreesInRadian);
                double CosDS = Math.Cos(l_DS / gDegreesInRadian);

                // L holds each moon's corrected angle in radians. Io's term depends on Z1−Z2, and
                // Europa's on Z2−Z3.
                L[0] = (Z1 + 0.473d * Math.Sin(2d * (Z1 - Z2) / gDegreesInRadian)) / gDegreesInRadian;
                L[1] = (Z2 + 1.065d * Math.Sin(2d * (Z2 - Z3) / gDegreesInRadian)) / gDegreesInRadian;
                L[2] = (Z3 + 0.165d * Math.Sin(V3)) / gDegreesInRadian;
                L[3] = (Z4 + 0.843d * Math.Sin(V4)) / gDegreesInRadian;
                // Each radius is the mean value from gSemiMajorAxis less a periodic term driven by
                // the same arguments as the matching L.
                double r1 = gSemiMajorAxis[0] - 0.0244d * Math.Cos(2 * (Z1 - Z2) / gDegreesInRadian);
                double r2 = gSemiMajorAxis[1] - 0.0882d * Math.Cos(2 * (Z2 - Z3) / gDegreesInRadian);
                double r3 = gSemiMajorAxis[2] - 0.0216d * Math.Cos(V3);
                double r4 = gSemiMajorAxis[3] - 0.1939d * Math.Cos(V4);

                // X is r·sin(L), and Y is −r·cos(L)·B1 scaled by f1. A moon with L near 0 or π
                // therefore sits near X = 0.
                outRec.ioX = r1 * Math.Sin(L[0]);
                outRec.europaX = r2 * Math.Sin(L[1]);
                outRec.ganymedeX = r3 * Math.Sin(L[2]);
                outRec.callistoX = r4 * Math.Sin(L[3]);

                outRec.ioY = -(r1 * Math.Cos(L[0]) * B1) * f1;
                outRec.europaY = -(r2 * Math.Cos(L[1]) * B1) * f1;
                outRec.ganymedeY = -(r3 * Math.Cos(L[2]) * B1) * f1;
                outRec.callistoY = -(r4 * Math.Cos(L[3]) * B1) * f1;

                // Each shadow point is the moon position shifted by its radius times sin_DS in X,
                // and by CosDS·sin_DIFF in Y. These are the same offsets jovianSatelliteEvents
                // keeps in shadowXs and shadowYs.
                outRec.ioShadowX = (outRec.ioX + -(r1 * sin_DS));
                outRec.ioShadowY = (outRec.ioY + (r1 * CosDS * sin_DIFF) * f1);
                outRec.europaShadowX = (outRec.europaX + -(r2 * sin_DS));
                outRec.europaShadowY = (outRec.europaY + (r2 * CosDS * sin_DIFF) * f1);
                outRec.ganymedeShadowX = (outRec.ganymedeX + -(r3 * sin_DS));
                outRec.ganymedeShadowY = (outRec.ganymedeY + (r3 * CosDS * sin_DIFF) * f1);
                outRec.callistoShadowX = (outRec.callistoX + -(r4 * sin_DS));
                outRec.callistoShadowY = (outRec.callistoY + (r4 * CosDS * sin_DIFF) * f1);

                return outRec;
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                // The partly filled record is returned after reporting. Fields not yet reached
                // stay 0, while calcDateTimeUT may already be set.
                return outRec;
            }
        }

        //==================================================================
        //
        // listing of events
        //
        //==================================================================
        private List<JupiterSatsEventList> jovianSatelliteEvents(DateTime pDateUT)
        {
            // Steps through all 1440 minutes of pDateUT's date, recomputing moon and shadow
            // coordinates with the same terms as JovianDataAndPositions. It classifies each moon's
            // state and logs an event whenever a state starts or ends between consecutive minutes.
            // Events come out in time order. Within one minute they run Io to Callisto, then the
            // multiple-shadow check.
            try
            {
                const double f1 = 1.071374;
                double[] L = new double[4];
                double[] LX = new double[4];
                double[] LY = new double[4];
                double[] dist = new double[4];
                double[] Vr = new double[4];
                double[] Rs = new double[4];
                double[] shadowXs = new double[4];
                double[] shadowYs = new double[4];
                double[] shadowAbsX = new double[4];
                double[] shadowAbsY = new double[4];
                // Flags use 1 for in the state and 2 for not. The last* arrays start at 0, so at
                // 00:00 neither a start nor an end is logged for a state already in progress.
                int[] eclipsed = new int[4];
                int[] lastEclipse = new int[4];
                int[] occulted = new int[4];
                int[] lastOcculted = new int[4];
                int[] transit = new int[4];
                int[] lastTransit = new int[4];
                int[] shadow = new int[4];
                int[] lastShadow = new int[4];

                List<JupiterSatsEventList> jsel = new List<JupiterSatsEventList>();

                // Starts undefined, so the first minute logs neither multiple-shadow message;
                // multipleShadows is reassigned every minute.
                var lastMultipleShadows = triState.undefined;
                triState multipleShadows = triState.no;


                //'==================================================================
                //'
                //' calculates position of Jupiter and four major satellites (Io, Europa,
                //' Ganymede and Callisto) for given instant.
                //'
                //' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                double T4 = cal.JulianIAUDate(pDateUT.Day, pDateUT.Month, pDateUT.Year) + 2415020.0d;


                for (int hour = 0; hour <= 23; hour++)
                {
                    for (int minute = 0; minute <= 59; minute++)
                    {
                        // The date part follows the current culture's short date format. Hour and
                        // minute are always two invariant digits, for example "13:05".
                        var timeString = pDateUT.ToShortDateString() + " " + hour.ToString("00", CultureInfo.InvariantCulture) + ":" + minute.ToString("00", CultureInfo.InvariantCulture);
                        var hrsAndMinutes = hour / 24d + minute / 1440d;
                        // Same day count as D1 in JovianDataAndPositions. For example, minute
                        // 13:05 adds 13/24 + 5/1440 ≈ 0.545139.
                        double D1 = T4 + 0.0007638888888888889d - 2451545d + hrsAndMinutes;

                        double F0 = range0To360(0.00111588d * D1 + 172.74d);
                        F0 = 0.329 * Math.Sin(F0 / gDegreesInRadian);

                        double M1 = range0To360(0.9856003d * D1 + 357.529d) / gDegreesInRadian;
                        double M2 = range0To360(0.0830853d * D1 + 20.02d + F0) / gDegreesInRadian;
                        double W1 = range0To360(0.9025179d * D1 + 66.115d - F0);
                        double E1 = 1.915d * Math.Sin(M1) + 0.02d * Math.Sin(2d * M1);
                        double E2 = 5.555d * Math.Sin(M2) + 0.168d * Math.Sin(2 * M2);
                        double T1 = (W1 + E1 - E2) / gDegreesInRadian;
                        double R1 = 1.00014d - 0.01671d * Math.Cos(M1) - 0.00014d * Math.Cos(2 * M1);
                        double R2 = 5.20872d - 0.25208d * Math.Cos(M2) - 0.00611d * Math.Cos(2 * M2);
                        double L1 = Math.Sqrt(Math.Pow(R2, 2) + Math.Pow(R1, 2) - 2 * R2 * R1 * Math.Cos(T1));

                        // L5 plays the part of l_DS in the snapshot method: radians for the B1
                        // term, then degrees after the conversion below.
                        double L5 = Math.Asin(R1 / L1 * Math.Sin(T1));
                        double N1 = range0To360(0.083091d * D1 + 34.35d + F0 + E2);
                        double B0 = 3.12d * Math.Sin((N1 + 42.8d) / gDegreesInRadian);
                        double B1 = B0 - 2.22d * Math.Sin(L5) * Math.Cos((N1 + 22d) / gDegreesInRadian)
                                    - 1.3d * (R2 - L1) / L1 * Math.Sin((N1 - 100.5d) / gDegreesInRadian);
                        double sin_diff = Math.Sin((B1 - B0) / gDegreesInRadian);
                        B1 = Math.Sin(B1 / gDegreesInRadian);
                        L5 *= gDegreesInRadian;

                        // L2 is the light-time-corrected day count. The Z3, Z4, Z5b and Z6 below
                        // correspond to Z1 to Z4 of JovianDataAndPositions, one per moon from Io
                        // to Callisto.
                        double L2 = D1 - L1 / gLightSpeedAUDay;

                        //... longitudes and mean anomalies... (OMEGA(I), I=1,4) in degrees
                        double Z3 = range0To360(203.4058646d * L2 + 163.8069d + L5 - E2);
                        double Z4 = range0To360(101.2916335d * L2 + 358.414d + L5 - E2);
                        double Z5b = range0To360(50.234518d * L2 + 5.7176d + L5 - E2);
                        double Z6 = range0To360(21.48798d * L2 + 224.8092d + L5 - E2);
                        double V3 = range0To360(50.310482d * (D1 - L1 / gLightSpeedAUDay) + 331.18d) / gDegreesInRadian;
                        double V4 = range0To360(21.569231d * (D1 - L1 / gLightSpeedAUDay) + 87.45d) / gDegreesInRadian;

                        double sin_DS = Math.Sin(L5 / gDegreesInRadian);
                        double CosDS = Math.Cos(L5 / gDegreesInRadian);

                        // Z is wrapped before a small correction is added, so L lies near [0, 2π)
                        // in radians. The state tests below compare these values directly.
                        L[0] = (Z3 + 0.473d * Math.Sin(2d * (Z3 - Z4) / gDegreesInRadian)) / gDegreesInRadian;
                        L[1] = (Z4 + 1.065d * Math.Sin(2d * (Z4 - Z5b) / gDegreesInRadian)) / gDegreesInRadian;
                        L[2] = (Z5b + 0.165d * Math.Sin(V3)) / gDegreesInRadian;
                        L[3] = (Z6 + 0.843d * Math.Sin(V4)) / gDegreesInRadian;

                        double r1 = gSemiMajorAxis[0] - 0.0244d * Math.Cos(2 * (Z3 - Z4) / gDegreesInRadian);
                        double r2 = gSemiMajorAxis[1] - 0.0882d * Math.Cos(2 * (Z4 - Z5b) / gDegreesInRadian);
                        double r3 = gSemiMajorAxis[2] - 0.0216d * Math.Cos(V3);
                        double r4 = gSemiMajorAxis[3] - 0.1939d * Math.Cos(V4);

                        // Moon offsets from Jupiter's centre, in units where the disk radius is 1,
                        // since the tests below treat a distance under 1 as on or behind the disk.
                        LX[0] = r1 * Math.Sin(L[0]);
                        LX[1] = r2 * Math.Sin(L[1]);
                        LX[2] = r3 * Math.Sin(L[2]);
                        LX[3] = r4 * Math.Sin(L[3]);

                        LY[0] = -(r1 * Math.Cos(L[0]) * B1) * f1;
                        LY[1] = -(r2 * Math.Cos(L[1]) * B1) * f1;
                        LY[2] = -(r3 * Math.Cos(L[2]) * B1) * f1;
                        LY[3] = -(r4 * Math.Cos(L[3]) * B1) * f1;

                        //...coordinates of shadows...
                        shadowXs[0] = -(r1 * sin_DS);
                        shadowYs[0] = (r1 * CosDS * sin_diff) * f1;
                        shadowXs[1] = -(r2 * sin_DS);
                        shadowYs[1] = (r2 * CosDS * sin_diff) * f1;
                        shadowXs[2] = -(r3 * sin_DS);
                        shadowYs[2] = (r3 * CosDS * sin_diff) * f1;
                        shadowXs[3] = -(r4 * sin_DS);
                        shadowYs[3] = (r4 * CosDS * sin_diff) * f1;

                        // shadowXs/Ys hold only each shadow's offset from its moon. Adding the
                        // moon's position places the shadow itself, matching the snapshot's shadow
                        // fields.
                        shadowAbsX[0] = LX[0] + shadowXs[0];
                        shadowAbsY[0] = LY[0] + shadowYs[0];
                        shadowAbsX[1] = LX[1] + shadowXs[1];
                        shadowAbsY[1] = LY[1] + shadowYs[1];
                        shadowAbsX[2] = LX[2] + shadowXs[2];
                        shadowAbsY[2] = LY[2] + shadowYs[2];
                        shadowAbsX[3] = LX[3] + shadowXs[3];
                        shadowAbsY[3] = LY[3] + shadowYs[3];

                        // The fixed order 0 to 3 sets the order of same-minute events in the list.
                        var moonNos = new int[4] { 0, 1, 2, 3 };

                        foreach (int MoonNo in moonNos)
                        {

                            // dist is the moon position shifted opposite to its shadow offset. Rs
                            // is the moon's own distance from centre, and Vr the shadow's distance
                            // from centre. Each is compared with the disk radius 1 below.
                            dist[MoonNo] = Math.Sqrt(Math.Pow((LX[MoonNo] - shadowXs[MoonNo]), 2) + Math.Pow((LY[MoonNo] - shadowYs[MoonNo]), 2));
                            Rs[MoonNo] = Math.Sqrt(Math.Pow(LX[MoonNo], 2) + Math.Pow(LY[MoonNo], 2));
                            Vr[MoonNo] = Math.Sqrt(Math.Pow(shadowAbsX[MoonNo], 2) + Math.Pow(shadowAbsY[MoonNo], 2));

                            // Each test pairs a distance under 1 with a window on L in radians:
                            // occultation 2.79–3.49, transit above 5.93 or below 0.35, shadow
                            // above 5.23 or below 1.04, eclipse 1.58–4.71. The same small distance
                            // is therefore read as behind or in front depending on L.
                            occulted[MoonNo] = Rs[MoonNo] < 1.0d & L[MoonNo] > 2.79d & L[MoonNo] < 3.49d ? 1 : 2;
                            transit[MoonNo] = Rs[MoonNo] < 1.0d & (L[MoonNo] > 5.93d | L[MoonNo] < 0.35d) ? 1 : 2;
                            shadow[MoonNo] = Vr[MoonNo] < 1.0d & (L[MoonNo] > 5.23d | L[MoonNo] < 1.04d) ? 1 : 2;
                            eclipsed[MoonNo] = dist[MoonNo] < 1.0d & L[MoonNo] > 1.58d & L[MoonNo] < 4.71d ? 1 : 2;



                            // Each minute first resets the slot to visible with an empty label.
                            // The four ifs then apply in order, so on overlap the later one wins.
                            // For example, a transiting moon whose shadow is also on the disk is
                            // labelled Shd, and an eclipsed, occulted moon Ecl. The index
                            // hour*60+minute maps 13:05 to 785.
                            gMoonsDaysVisibility[MoonNo].CalcDate = pDateUT.Date;
                            gMoonsDaysVisibility[MoonNo].VisibilityByMinute[hour * 60 + minute] = true;
                            gMoonsDaysVisibility[MoonNo].EventLabelByMinute[hour * 60 + minute] = "";
                            if (occulted[MoonNo] == 1)
                            {
                                gMoonsDaysVisibility[MoonNo].VisibilityByMinute[hour * 60 + minute] = false;
                                gMoonsDaysVisibility[MoonNo].EventLabelByMinute[hour * 60 + minute] = "Occ";
                            }
                            if (transit[MoonNo] == 1)
                            {
                                gMoonsDaysVisibility[MoonNo].VisibilityByMinute[hour * 60 + minute] = true;
                                gMoonsDaysVisibility[MoonNo].EventLabelByMinute[hour * 60 + minute] = "Trn";
                            }
                            if (shadow[MoonNo] == 1)
                            {
                                gMoonsDaysVisibility[MoonNo].VisibilityByMinute[hour * 60 + minute] = true;
                                gMoonsDaysVisibility[MoonNo].EventLabelByMinute[hour * 60 + minute] = "Shd";
                            }
                            if (eclipsed[MoonNo] == 1)
                            {
                                gMoonsDaysVisibility[MoonNo].VisibilityByMinute[hour * 60 + minute] = false;
                                gMoonsDaysVisibility[MoonNo].EventLabelByMinute[hour * 60 + minute] = "Ecl";
                            }

                            // Occultation start and end are logged only when the moon is not
                            // eclipsed at that minute, so a change hidden by an eclipse is never
                            // logged.
                            if (occulted[MoonNo] == 1)
                            {
                                if (lastOcculted[MoonNo] == 2 & eclipsed[MoonNo] == 2)
                                {
                                    addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Occ", "Going behind Jupiter");
                                }
                            }
                            else if (lastOcculted[MoonNo] == 1 & eclipsed[MoonNo] == 2)
                            {
                                addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Occ", "Appears from behind Jupiter");
                            }

                            // Mirrors the occultation rule: eclipse changes are logged only when
                            // the moon is not occulted at that minute.
                            if (eclipsed[MoonNo] == 1)
                            {
                                if (lastEclipse[MoonNo] == 2 & occulted[MoonNo] == 2)
                                {
                                    addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Ecl",
                                                    "Starts eclipse by Jupiter's shadow");
                                }
                            }
                            else if (lastEclipse[MoonNo] == 1 & occulted[MoonNo] == 2)
                            {
                                addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Ecl", "Exits eclipse by Jupiter's shadow");
                            }

                            // Transit and shadow events have no such cross-check, so both can be
                            // logged for the same moon in the same minute.
                            if (transit[MoonNo] == 1)
                            {
                                if (lastTransit[MoonNo] == 2)
                                {
                                    addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Trn", "Starts transit across Jupiter");
                                }
                            }
                            else if (lastTransit[MoonNo] == 1)
                            {
                                addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Trn", "Ends transit across Jupiter");
                            }

                            if (shadow[MoonNo] == 1)
                            {
                                if (lastShadow[MoonNo] == 2)
                                {
                                    addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Shd", "Starts to cross Jupiter");
                                }
                            }
                            else if (lastShadow[MoonNo] == 1)
                            {
                                addEventToList(ref jsel, gMoonNames[MoonNo], timeString, "Shd", "Exits Jupiter's disk");
                            }

                            // Saved after all tests so the next minute compares against this one.
                            // These arrays live for one call, so a state still running at 23:59
                            // gets no end event.
                            lastEclipse[MoonNo] = eclipsed[MoonNo];
                            lastOcculted[MoonNo] = occulted[MoonNo];
                            lastTransit[MoonNo] = transit[MoonNo];
                            lastShadow[MoonNo] = shadow[MoonNo];

                        } //moon loop


                        // Any two of the four shadows on the disk count.
                        if (Array.FindAll(shadow, s => s == 1).Length >= 2)
                        {
                            multipleShadows = triState.yes;
                            if (lastMultipleShadows == triState.no)
                            {
                                // Logged with an empty moon name, since the event belongs to no
                                // single moon.
                                addEventToList(ref jsel, "", timeString, "Shd", "Multiple shadows on Jupiter");
                            }
                        }
                        else
                        {
                            multipleShadows = triState.no;
                            if (lastMultipleShadows == triState.yes)
                            {
                                addEventToList(ref jsel, "", timeString, "Shd", "Multiple shadows finished");
                            }
                        }
                        lastMultipleShadows = multipleShadows;
                    }
                }

                // The list can be empty when no state changes during the day; null comes only from
                // the catch.
                return jsel;
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return null;
            }
        }


        /// <summary>
        /// Wraps the constructor, whose parameter order puts the event type before the description.
        /// Errors are reported and that event is skipped, so the scan continues.
        /// </summary>
        private static void addEventToList(ref List<JupiterSatsEventList> pjsel, string pMoonName, string pEventDateTime, string pEventType,
                         string pEventDescr)
        {

            try
            {
                var jsel = new JupiterSatsEventList(pMoonName, pEventDateTime, pEventType, pEventDescr);
                pjsel.Add(jsel);
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Snapshot record from JovianDataAndPositions. Distances share the units of R1, R2 and L1.
        /// Moon and shadow coordinates are offsets from Jupiter's centre in units where the disk
        /// radius is 1.
        /// </summary>
        public struct JovianDataAndCoordinates
        {
            public DateTime calcDateTimeUT { get; set; }
            public double EarthSunDist { get; set; }
            public double JupSunDist { get; set; }
            public double EarthJupDist { get; set; }
            public double systemIILongitude { get; set; }
            public double JupiterSize { get; set; }
            public double mag { get; set; }
            public double ioX { get; set; }
            public double ioY { get; set; }
            public double europaX { get; set; }
            public double europaY { get; set; }
            public double ganymedeX { get; set; }
            public double ganymedeY { get; set; }
            public double callistoX { get; set; }
            public double callistoY { get; set; }
            public double ioShadowX { get; set; }
            public double ioShadowY { get; set; }
            public double europaShadowX { get; set; }
            public double europaShadowY { get; set; }
            public double ganymedeShadowX { get; set; }
            public double ganymedeShadowY { get; set; }
            public double callistoShadowX { get; set; }
            public double callistoShadowY { get; set; }
        }
        /// <summary>
        /// One moon's day: CalcDate is the date scanned. VisibilityByMinute and EventLabelByMinute
        /// are indexed hour*60+minute, with labels empty, Occ, Trn, Shd or Ecl.
        /// </summary>
        public struct gDailyVisibility
        {
            public DateTime CalcDate { get; set; }
            public bool[] VisibilityByMinute { get; set; }
            public string[] EventLabelByMinute { get; set; }
        }
    }
}
