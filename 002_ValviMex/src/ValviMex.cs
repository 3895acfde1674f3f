/*
 * Loads the planet catalogue from DAL/planets.xml and turns it into planetList objects.
 * GetAllXMLDataAsDataTable reads the XML into a DataSet and returns its first table.
 * GetAllPlanetsAsDataTable filters out rows named Moon and sorts by nbr through a DataView, unless
 * the Moon is requested. GetAllPlanetsList then maps each remaining row to a planetList, choosing
 * a gTypes.ePlanet value from the upper-cased name. Each of the three dal methods reports a
 * failure through ValrilinMsg.MsgFatal and rethrows it, so one bad file produces up to three
 * reports before the exception reaches the caller.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Data;
using System.Reflection;
using System.Globalization;

using EvroRio;

namespace ValviMex
{
    /// <summary>
    /// Plain data holder for one catalogue row. The constructor fills only the catalogue values;
    /// every other property starts at 0 or null until some caller assigns it.
    /// </summary>
    public class planetList
    {
        private int _nbr;
        private string _name;
        private gTypes.ePlanet _eName;
        private float _sunMinDist;
        private float _sunMaxDist;
        private float _minDiameter;
        private float _maxDiameter;
        private float _maxmagnitude;
        private string _notes;
        /// <summary>
        /// The position, rise/set, brightness and heliocentric values from here on are not set in
        /// this file. Each numeric value and its string form, such as ra and raStr, are stored
        /// separately, so setting one leaves the other unchanged.
        /// </summary>
        private float _ra;
        private float _dec;
        private string _raStr;
        private string _decStr;
        private float _riseTime;
        private string _riseTimeStr;
        private float _setTime;
        private string _setTimeStr;
        private string _Magnitude;
        private double _size;
        private string _sizeStr;
        private string _phase;
        private string _distanceAu;
        private string _pcntMaxSize;
        private double _HelioEclipticLong;
        private double _HelioEclipticLat;
        private double _HelioEclipticDist;

        public int nbr
        {
            get => _nbr;
            set => _nbr = value;
        } //the nbr of the planet
        public string name
        {
            get => _name;
            set => _name = value;
        } //the name of the planet
        public gTypes.ePlanet eName
        {
            get => _eName;
            set => _eName = value;
        } //the name of the planet
        public float sunMinDist
        {
            get => _sunMinDist;
            set => _sunMinDist = value;
        }
        public float sunMaxDist
        {
            get => _sunMaxDist;
            set => _sunMaxDist = value;
        }
        public float minDiameter
        {
            get => _minDiameter;
            set => _minDiameter = value;
        }
        public float maxDiameter
        {
            get => _maxDiameter;
            set => _maxDiameter = value;
        }
        public float maxmagnitude
        {
            get => _maxmagnitude;
            set => _maxmagnitude = value;
        }
        public string notes
        {
            get => _notes;
            set => _notes = value;
        }
        public string raStr
        {
            get => _raStr;
            set => _raStr = value;
        }
        public string decStr
        {
            get => _decStr;
            set => _decStr = value;
        }
        public float dec
        {
            get => _dec;
            set => _dec = value;
        }
        public float ra
        {
            get => _ra;
            set => _ra = value;
        }
        public float riseTime
        {
            get => _riseTime;
            set => _riseTime = value;
        }
        public float setTime
        {
            get => _setTime;
            set => _setTime = value;
        }
        public string riseTimeStr
        {
            get => _riseTimeStr;
            set => _riseTimeStr = value;
        }
        public string setTimeStr
        {
            get => _setTimeStr;
            set => _setTimeStr = value;
        }
        public string Magnitude
        {
            get => _Magnitude;
            set => _Magnitude = value;
        }
        public double size
        {
            get => _size;
            set => _size = value;
        }
        public string sizeStr
        {
            get => _sizeStr;
            set => _sizeStr = value;
        }
        public string phase
        {
            get => _phase;
            set => _phase = value;
        }
        public string distanceAu
        {
            get => _distanceAu;
            set => _distanceAu = value;
        }
        public string pcntMaxSize
        {
            get => _pcntMaxSize;
            set => _pcntMaxSize = value;
        }
        public double helioEclipticLong
        {
            get => _HelioEclipticLong;
            set => _HelioEclipticLong = value;
        }
        public double helioEclipticLat
        {
            get => _HelioEclipticLat;
            set => _HelioEclipticLat = value;
        }
        public double helioEclipticDist
        {
            get => _HelioEclipticDist;
            set => _HelioEclipticDist = value;
        }


        //this is the constructor
        public planetList(int pNbr, string pName, gTypes.ePlanet peName, float psunMinDist, float psunMaxDist, float pminDiameter,
                           float pmaxDiameter, float pmaxmagnitude, string pnotes)
        {
            // Assigns through the properties, which store straight into the backing fields, so the
            // result is the same as setting each property afterwards.
            nbr = pNbr;
            name = pName;
            eName = peName;
            sunMinDist = psunMinDist;
            sunMaxDist = psunMaxDist;
            minDiameter = pminDiameter;
            maxDiameter = pmaxDiameter;
            maxmagnitude = pmaxmagnitude;
            notes = pnotes;
        }

    }
    /// <summary>
    /// Static-only access to the XML catalogue. It keeps no state, so every call rereads the file.
    /// </summary>
    public sealed class dal
    {
        /// <summary>
        /// Builds a fresh list on each call, in the row order of the filtered table. The Moon never
        /// appears, and entries follow the nbr sort.
        /// </summary>
        public static List<planetList> GetAllPlanetsList()
        {
            try
            {
                var planets = new List<planetList>();

                // Declared outside the loop, so a row whose name matches no case keeps the
                // previous row's value, or All if it is the first row.
                gTypes.ePlanet eName = gTypes.ePlanet.All;
                var theDataTable = GetAllPlanetsAsDataTable(false);
                foreach (DataRow theRow in theDataTable.Rows)
                {
                    // Invariant upper-casing ignores letter case without depending on the current
                    // culture, so 'jupiter' and 'JUPITER' both map to Jupiter.
                    switch (theRow["name"].ToString().ToUpper(System.Globalization.CultureInfo.InvariantCulture))
                    {
                        case "SUN":
                            eName = gTypes.ePlanet.Sun;
                            break;
                        case "MERCURY":
                            eName = gTypes.ePlanet.Mercury;
                            break;
                        case "VENUS":
                            eName = gTypes.ePlanet.Venus;
                            break;
                        case "EARTH":
                            eName = gTypes.ePlanet.Earth;
                            break;
                        case "MARS":
                            eName = gTypes.ePlanet.Mars;
                            break;
                        case "JUPITER":
                            eName = gTypes.ePlanet.Jupiter;
                            break;
                        case "SATURN":
                            eName = gTypes.ePlanet.Saturn;
                            break;
                        case "URANUS":
                            eName = gTypes.ePlanet.Uranus;
                            break;
                        case "NEPTUNE":
                            eName = gTypes.ePlanet.Neptune;
                            break;
                        case "PLUTO":
                            eName = gTypes.ePlanet.Pluto;
                            break;
                    }
                    //loop through each row, populating a list of planet objects
                    planetList thePlanet = new planetList(Conversions.ToInteger(theRow["nbr"]), Conversions.ToString(theRow["name"]), eName,
                                                           Conversions.ToSingle(theRow["sun_min_dist"]),
                                                           Conversions.ToSingle(theRow["sun_max_dist"]),
                                                           Conversions.ToSingle(theRow["min_diam"]),
                                                           Conversions.ToSingle(theRow["max_diam"]), Conversions.ToSingle(theRow["max_mag"]),
                                                           Conversions.ToString(theRow["notes"]));
                    // Each column value goes through VB Conversions. A column absent from the
                    // table makes the row indexer throw, which aborts the whole load rather than
                    // skipping the row.
                    planets.Add(thePlanet);
                }

                return planets;
            }
            catch (Exception ex)
            {
                // Reports the error under this method's name, then the bare throw rethrows it with
                // its original stack trace kept.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                throw;
            }
        }

        /// <summary>
        /// With pIncludeMoon false, returns a copy holding only rows whose name is not Moon, sorted
        /// by nbr. With true, returns the table exactly as read, unfiltered and unsorted.
        /// </summary>
        private static DataTable GetAllPlanetsAsDataTable(bool pIncludeMoon)
        {
            try
            {
                var theDataTable = GetAllXMLDataAsDataTable("DAL/planets.xml");

                // In DataView filter syntax, string literals take single quotes, and <> excludes
                // just the rows whose name equals Moon.
                string filterExpression = "name <> 'Moon'";

                using (var dv = new DataView(theDataTable, filterExpression, "nbr", DataViewRowState.CurrentRows))
                {
                    // ToTable copies the view's rows into a new table, so the result stays usable
                    // after the using block disposes the view.
                    DataTable dt = dv.ToTable();

                    // return items
                    if (pIncludeMoon)
                    {
                        // The filtered copy has already been built by this point; passing true
                        // just returns the original table instead.
                        return theDataTable;
                    }
                    return dt;
                }
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                throw;
            }
        }

        /// <summary>
        /// Reads a whole XML file and returns only the first table the DataSet builds. A relative
        /// path such as DAL/planets.xml is resolved against the process's current directory. A file
        /// that yields no tables makes Tables[0] throw, which is reported and rethrown.
        /// </summary>
        private static DataTable GetAllXMLDataAsDataTable(string pXMLFile)
        {
            try
            {
                using (var dataSet = new DataSet())
                {
                    //Read the file.
                    dataSet.ReadXml(pXMLFile);
                    return dataSet.Tables[0];
                }
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                throw;
            }
        }
    }
}
