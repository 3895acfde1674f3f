/*
 * Holds the state and controls of the main astronomy form, which works out Sun, Moon, planet and
 * Jupiter data for a chosen place and time. The constructor builds the controls first and then
 * subscribes the form's Load and Activated handlers. Date and time values move through paired
 * local and UTC fields, with gTZ holding the offset between them. Place and per-object results
 * pass through the latitude, longitude and alt-az arrays, and the moon lists and matrix are shared
 * between methods of this class. Each wrapping control property moves its event handlers from the
 * old control to the new one whenever a control is assigned.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

using EvroRio;
using VALRILINPlanetsVSOP87Lib;
using VALRILINSunLib;

namespace ValviMex
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class frmPlanets : System.Windows.Forms.Form
    {

        /// <summary>
        /// Container for designer components. It stays null if no component ever needs one, which
        /// is why Dispose checks it before use.
        /// </summary>
        private System.ComponentModel.IContainer components;

        // These variables control UTC date/Time format and calculationDate range

        private const string gUTCDateFormat = "dd MMM yyyy";
        /// <summary>
        /// Custom DateTime format for UTC times: 24-hour clock with zero-padded hours, minutes and
        /// seconds. It has no AM/PM marker, so hours 00 to 23 are unambiguous.
        /// </summary>
        private const string gUTCTimeFormat = "HH:mm:ss";
        /// <summary>
        /// Lower bound of the allowed calculation years. Because these are const ints, any code
        /// that compares against them gets the values baked in when it is built.
        /// </summary>
        private const int gMinYear = 1900;
        /// <summary>
        /// Upper bound paired with gMinYear. A change to either bound means rebuilding everything
        /// that reads them, since const values are copied into each use.
        /// </summary>
        private const int gMaxYear = 2100;

        // These variables are used to transfer between the Local and UTC DateTime Values

        private DateTime gLocalDateTime;
        /// <summary>
        /// UTC counterpart of gLocalDateTime. The two are kept as separate fields rather than
        /// derived on each read, so any code that changes one must also update the other, or they
        /// will no longer describe the same instant.
        /// </summary>
        private DateTime gUTCDateTime;
        /// <summary>
        /// Jupiter has its own local/UTC pair, apart from gLocalDateTime and gUTCDateTime. The
        /// Jupiter view can therefore hold a different instant than the main calculation date
        /// without disturbing it.
        /// </summary>
        private DateTime gLocalJupiterDateTime;
        /// <summary>
        /// UTC half of the Jupiter pair. It must be kept in step with gLocalJupiterDateTime in the
        /// same way as the main pair.
        /// </summary>
        private DateTime gUTCJupiterDateTime;
        private TimeSpan gTZ;   // this contains the time difference between Local and UTC DateTimes

        // These variables are used to transfer between Sun and AltAzChart
        private double gLatitude;
        /// <summary>
        /// Longitude is kept as a double next to gLatitude. The East/West and North/South combo
        /// boxes give the hemisphere, so the degree, minute and second boxes alone are not the full
        /// position.
        /// </summary>
        private double gLongitude;
        /// <summary>
        /// A 24 by 3 rectangular float array held as System.Array. Readers must use
        /// GetValue/SetValue or cast it to float[,]. Indexes run 0 to 23 and 0 to 2, and every
        /// element starts at 0.
        /// </summary>
        private Array gAltAzarrayPlanet = Array.CreateInstance(typeof(float), 24, 3);
        /// <summary>
        /// Same shape as gAltAzarrayPlanet but a separate instance, so planet and moon results
        /// never overwrite each other.
        /// </summary>
        private Array gAltAzarrayMoon = Array.CreateInstance(typeof(float), 24, 3);

        /// <summary>
        /// These four helpers are created once per form when the instance is built. Being readonly,
        /// the references can't be swapped later, but the objects' own state may still change
        /// between calls.
        /// </summary>
        private readonly Sun sun = new Sun();
        /// <summary>
        /// One controller serves the whole form for the lifetime of the instance. Methods that
        /// share it see whatever state earlier calls left behind.
        /// </summary>
        private readonly VSOP87Controller ctl = new VSOP87Controller();
        private readonly Calculations calc = new Calculations();
        private readonly RiseSet rs = new RiseSet();

        /// <summary>
        /// These graph fields get no initial value, so they are null until assigned. Code that
        /// draws through them must run only after that assignment.
        /// </summary>
        private altAzGraph gPlanetAltAzGraph;
        private altAzGraph gMoonAltAzGraph;

        /// <summary>
        /// Like the graph fields, these three drawing helpers start as null and must be assigned
        /// before first use.
        /// </summary>
        private drawHelioEclipticType drawHelioCentric;
        private drawPlanetsEcliptic drawPlanetsOnEcliptic;
        private drawJupiterAndMoons drawJupiterSystem;

        /// <summary>
        /// Starts as an empty list. Code that indexes it relies on it having been filled first, or
        /// it will throw ArgumentOutOfRangeException.
        /// </summary>
        private readonly List<TextBox> _MoonMonthlytxtLabels = new List<TextBox>();
        /// <summary>
        /// Picture-box counterpart of _MoonMonthlytxtLabels. It also starts empty, so indexing it
        /// before it is filled throws.
        /// </summary>
        private readonly List<PictureBox> _MoonMonthlyimgPhases = new List<PictureBox>();

        // matrix storing the Monthly Moon Data   1 - info label 2-> usable data
        private readonly string[,] _MoonMonthlyData = new string[32, 6];

        // Constructor
        public frmPlanets()
        {
            // InitializeComponent runs first, so all control fields exist before any handler that
            // touches them can fire.
            InitializeComponent();
            // Activated fires each time the form becomes the active window, not just once. Its
            // handler may therefore run many times over the form's life, while Load fires once,
            // before first display.
            Activated += new EventHandler(frmPlanets_Activated);
            Load += new EventHandler(frmPlanets_Load);
        }

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // disposing is true when Dispose() is called explicitly, and false from a finalizer.
            // Managed components are released only in the first case, and the null check covers a
            // form that never created its container.
            if (disposing && components is not null)
            {
                components.Dispose();
            }
            // Always reached, so the base Form releases its window handle and child controls
            // whether or not components existed.
            base.Dispose(disposing);
        }

        #region Controls and their event wiring

        /// <summary>
        /// Backing field for CmdReset. Assigning the field directly skips the handler wiring that
        /// the property setter performs.
        /// </summary>
        private System.Windows.Forms.Button _CmdReset;

        /// <summary>
        /// Wrapping properties like this one rewire events when a new control is assigned. The
        /// Synchronized option makes each accessor lock on the form instance for the duration of
        /// the get or set.
        /// </summary>
        internal virtual System.Windows.Forms.Button CmdReset
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _CmdReset;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_CmdReset is not null)
                {
                    // The Click handler is detached from the outgoing button first. Otherwise the
                    // old button would still call CmdReset_Click after it is replaced.
                    _CmdReset.Click -= CmdReset_Click;
                }

                _CmdReset = value;
                if (_CmdReset is not null)
                {
                    // Subscribing only after the old handler is removed means assigning the same
                    // button twice leaves exactly one Click subscription.
                    _CmdReset.Click += CmdReset_Click;
                }
            }
        }

        private System.Windows.Forms.TextBox _txtNoPlanetRise;

        /// <summary>
        /// This property stores the value and wires no events. Swapping the text box changes
        /// nothing about event handling.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtNoPlanetRise
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtNoPlanetRise;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtNoPlanetRise = value;
            }
        }

        private System.Windows.Forms.GroupBox _gbSunToday;

        internal virtual System.Windows.Forms.GroupBox gbSunToday
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _gbSunToday;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _gbSunToday = value;
            }
        }

        private System.Windows.Forms.Label _Label4;

        internal virtual System.Windows.Forms.Label Label4
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label4;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private System.Windows.Forms.Label _Label3;

        internal virtual System.Windows.Forms.Label Label3
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label3;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private System.Windows.Forms.GroupBox _Frame1;

        internal virtual System.Windows.Forms.GroupBox Frame1
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Frame1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Frame1 = value;
            }
        }

        private System.Windows.Forms.DataGridView _grdPlanets2;

        /// <summary>
        /// Setting this property moves the RowEnter subscription to the new grid.
        /// grdPlanets2_RowEnter then runs whenever the current row changes on whichever grid is
        /// assigned at that moment.
        /// </summary>
        internal virtual System.Windows.Forms.DataGridView grdPlanets2
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _grdPlanets2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_grdPlanets2 is not null)
                {
                    // RowEnter is removed from the previous grid before replacement, so a
                    // discarded grid cannot keep raising row events into this form.
                    _grdPlanets2.RowEnter -= grdPlanets2_RowEnter;
                }

                _grdPlanets2 = value;
                if (_grdPlanets2 is not null)
                {
                    _grdPlanets2.RowEnter += grdPlanets2_RowEnter;
                }
            }
        }

        private System.Windows.Forms.PictureBox _pbPlanetsAltAzGraph;

        internal virtual System.Windows.Forms.PictureBox pbPlanetsAltAzGraph
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _pbPlanetsAltAzGraph;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _pbPlanetsAltAzGraph = value;
            }
        }

        private System.Windows.Forms.TextBox _txtSunSetHorizon;

        internal virtual System.Windows.Forms.TextBox txtSunSetHorizon
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtSunSetHorizon;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtSunSetHorizon = value;
            }
        }

        private System.Windows.Forms.TextBox _txtSunRiseHorzon;

        internal virtual System.Windows.Forms.TextBox txtSunRiseHorzon
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtSunRiseHorzon;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtSunRiseHorzon = value;
            }
        }

        private System.Windows.Forms.Button _btnCalculate;

        /// <summary>
        /// Same detach-then-attach pattern as CmdReset. btnCalculate_Click follows whichever button
        /// is currently assigned.
        /// </summary>
        internal virtual System.Windows.Forms.Button btnCalculate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnCalculate;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCalculate is not null)
                {
                    _btnCalculate.Click -= btnCalculate_Click;
                }

                _btnCalculate = value;
                if (_btnCalculate is not null)
                {
                    _btnCalculate.Click += btnCalculate_Click;
                }
            }
        }

        private System.Windows.Forms.DateTimePicker _dtpTimeLocal;

        internal virtual System.Windows.Forms.DateTimePicker dtpTimeLocal
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _dtpTimeLocal;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _dtpTimeLocal = value;
            }
        }

        private System.Windows.Forms.DateTimePicker _dtpDateLocal;

        internal virtual System.Windows.Forms.DateTimePicker dtpDateLocal
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _dtpDateLocal;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _dtpDateLocal = value;
            }
        }

        private System.Windows.Forms.Label _Label1;

        internal virtual System.Windows.Forms.Label Label1
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label1;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private System.Windows.Forms.TextBox _txtLongitudeDegs;

        internal virtual System.Windows.Forms.TextBox txtLongitudeDegs
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLongitudeDegs;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // txtLongitudeDegs_KeyPress is shared. The same handler is attached to the
                // latitude degrees, longitude minutes and seconds, and latitude seconds boxes, so
                // it must act on the sender rather than assume this particular box.
                if (_txtLongitudeDegs is not null)
                {
                    _txtLongitudeDegs.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLongitudeDegs = value;
                if (_txtLongitudeDegs is not null)
                {
                    _txtLongitudeDegs.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        private System.Windows.Forms.ComboBox _cbLongEastWest;

        /// <summary>
        /// This combo box carries two handlers, SelectedIndexChanged and KeyPress. Both are removed
        /// from the old control before either is added to the new one.
        /// </summary>
        internal virtual System.Windows.Forms.ComboBox cbLongEastWest
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _cbLongEastWest;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_cbLongEastWest is not null)
                {
                    _cbLongEastWest.SelectedIndexChanged -= cbLongEastWest_SelectedIndexChanged;
                    // KeyPress is detached alongside SelectedIndexChanged, so neither event keeps
                    // reaching this form from a replaced combo box.
                    _cbLongEastWest.KeyPress -= cbLongEastWest_KeyPress;
                }

                _cbLongEastWest = value;
                if (_cbLongEastWest is not null)
                {
                    _cbLongEastWest.SelectedIndexChanged += cbLongEastWest_SelectedIndexChanged;
                    _cbLongEastWest.KeyPress += cbLongEastWest_KeyPress;
                }
            }
        }

        private System.Windows.Forms.Button _btnTest;

        internal virtual System.Windows.Forms.Button btnTest
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnTest;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTest is not null)
                {
                }

                _btnTest = value;
                if (_btnTest is not null)
                {
                }
            }
        }

        private System.Windows.Forms.Label _Label7;

        internal virtual System.Windows.Forms.Label Label7
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label7;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }

        private System.Windows.Forms.TextBox _txtLatitudeDegs;

        /// <summary>
        /// Latitude degrees use the longitude KeyPress handler. Any change to
        /// txtLongitudeDegs_KeyPress also changes how this box handles keystrokes.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtLatitudeDegs
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLatitudeDegs;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLatitudeDegs is not null)
                {
                    // The shared handler is detached from the old latitude box here, so it is
                    // never subscribed twice when the box is reassigned.
                    _txtLatitudeDegs.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLatitudeDegs = value;
                if (_txtLatitudeDegs is not null)
                {
                    _txtLatitudeDegs.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        private System.Windows.Forms.GroupBox _gbTodaysMoon;

        internal virtual System.Windows.Forms.GroupBox gbTodaysMoon
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _gbTodaysMoon;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _gbTodaysMoon = value;
            }
        }

        private System.Windows.Forms.TextBox _txtMoonMsg;

        internal virtual System.Windows.Forms.TextBox txtMoonMsg
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMoonMsg;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMoonMsg = value;
            }
        }

        private System.Windows.Forms.TextBox _txtMoonRiseSetMsg;

        internal virtual System.Windows.Forms.TextBox txtMoonRiseSetMsg
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMoonRiseSetMsg;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMoonRiseSetMsg = value;
            }
        }

        private System.Windows.Forms.TextBox _txtMoonPhase;

        internal virtual System.Windows.Forms.TextBox txtMoonPhase
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMoonPhase;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMoonPhase = value;
            }
        }

        private System.Windows.Forms.Label _Label9;

        internal virtual System.Windows.Forms.Label Label9
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label9;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label9 = value;
            }
        }

        private System.Windows.Forms.GroupBox _GroupBox2;

        internal virtual System.Windows.Forms.GroupBox GroupBox2
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox2;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        private System.Windows.Forms.ComboBox _cbLatNorthSouth;

        /// <summary>
        /// Unlike cbLongEastWest, this combo box gets only a KeyPress handler from its setter.
        /// Changing its selection raises nothing into this class through the property.
        /// </summary>
        internal virtual System.Windows.Forms.ComboBox cbLatNorthSouth
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _cbLatNorthSouth;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_cbLatNorthSouth is not null)
                {
                    _cbLatNorthSouth.KeyPress -= cbLatNorthSouth_KeyPress;
                }

                _cbLatNorthSouth = value;
                if (_cbLatNorthSouth is not null)
                {
                    _cbLatNorthSouth.KeyPress += cbLatNorthSouth_KeyPress;
                }
            }
        }

        private System.Windows.Forms.TextBox _txtLongitudeSecs;

        /// <summary>
        /// Longitude seconds share txtLongitudeDegs_KeyPress with the other coordinate boxes, so
        /// they follow the same keystroke handling.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtLongitudeSecs
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLongitudeSecs;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLongitudeSecs is not null)
                {
                    _txtLongitudeSecs.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLongitudeSecs = value;
                if (_txtLongitudeSecs is not null)
                {
                    _txtLongitudeSecs.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        private System.Windows.Forms.TextBox _txtLongitudeMins;

        /// <summary>
        /// Longitude minutes are wired to the same shared KeyPress handler, through the same
        /// detach-then-attach steps.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtLongitudeMins
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLongitudeMins;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLongitudeMins is not null)
                {
                    _txtLongitudeMins.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLongitudeMins = value;
                if (_txtLongitudeMins is not null)
                {
                    _txtLongitudeMins.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        private System.Windows.Forms.TextBox _txtLatitudeSecs;

        /// <summary>
        /// Latitude seconds are the fifth box wired to txtLongitudeDegs_KeyPress.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox txtLatitudeSecs
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLatitudeSecs;
            }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLatitudeSecs is not null)
                {
                    _txtLatitudeSecs.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLatitudeSecs = value;
                if (_txtLatitudeSecs is not null)
                {
                    _txtLatitudeSecs.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        /// <summary>
        /// From here on the controls are plain fields with no wrapping property, so nothing in this
        /// class moves their event subscriptions when a field is reassigned. That includes
        /// _txtLatitudeMins, which, unlike the other coordinate boxes, gets no KeyPress wiring from
        /// a setter here.
        /// </summary>
        private System.Windows.Forms.TextBox _txtLatitudeMins;
        private System.Windows.Forms.ComboBox _cbTimeZones;
        private System.Windows.Forms.GroupBox _GroupBox3;
        private System.Windows.Forms.Label _Label6;
        private System.Windows.Forms.TextBox _txtJulianDt;
        private System.Windows.Forms.Label _Label5;
        private System.Windows.Forms.TextBox _txtUTCDate;
        private System.Windows.Forms.TextBox _txtUTCTime;
        private System.Windows.Forms.CheckBox _cbDS;
        private System.Windows.Forms.Button _btnSave;
        private System.Windows.Forms.TextBox _txtCalcLatitude;
        private System.Windows.Forms.TextBox _txtCalcLongitude;
        private System.Windows.Forms.Label _Label11;
        private System.Windows.Forms.Label _Label10;
        private System.Windows.Forms.Label _Label12;
        private System.Windows.Forms.TextBox _txtLocalSiderialTime;
        /// <summary>
        /// Tab host for the result pages declared below: equatorial, ecliptic, celestial, monthly
        /// Moon and Jupiter's moons.
        /// </summary>
        private System.Windows.Forms.TabControl _tcResults;
        private System.Windows.Forms.TabPage _tpEquatorial;
        private System.Windows.Forms.TabPage _tpEcliptic;
        private System.Windows.Forms.TabPage _tpCelestial;
        private System.Windows.Forms.PictureBox _pbEcliptic;
        private System.Windows.Forms.PictureBox _pbCelestial;
        private System.Windows.Forms.GroupBox _GroupBox4;
        private System.Windows.Forms.DataGridView _grdEcliptic;
        private System.Windows.Forms.RadioButton _rbEclipticOuterPlanets;
        private System.Windows.Forms.RadioButton _rbEclipticInnerPlanets;
        private System.Windows.Forms.Button _btnEclipticAnimate;
        /// <summary>
        /// A Windows Forms Timer raises Tick on the UI thread. Tick handlers can update controls
        /// directly, but a long handler will freeze the form while it runs.
        /// </summary>
        private System.Windows.Forms.Timer _TmrAnimateHelioEcliptic;
        private System.Windows.Forms.Button _btnCelestialWindow;
        private System.Windows.Forms.Button _btnCelestialEclipticAnimate;
        /// <summary>
        /// A second, separate timer, so the heliocentric and celestial-ecliptic animations can each
        /// be started and stopped on their own.
        /// </summary>
        private System.Windows.Forms.Timer _TmrAnimateCelestialEcliptic;
        private System.Windows.Forms.Label _lblCelestialEclipticCurrDate;
        /// <summary>
        /// Speed slider for the celestial-ecliptic animation, kept apart from
        /// _TbEclipticAnimationSpeed, which serves the other animation.
        /// </summary>
        private System.Windows.Forms.TrackBar _tbCelestialEclipticAnimSpeed;
        private System.Windows.Forms.TrackBar _TbEclipticAnimationSpeed;
        private System.Windows.Forms.PictureBox _pbMoonAltAz;
        private System.Windows.Forms.Label _Label13;
        private System.Windows.Forms.TextBox _txtMoonRiseSetAzMsg;
        private System.Windows.Forms.TabPage _tpMonthlyMoon;
        private System.Windows.Forms.GroupBox _FrameMoon;
        private System.Windows.Forms.Label _Label16;
        private System.Windows.Forms.TextBox _txtMonthlyMoonAge;
        private System.Windows.Forms.TextBox _txtMonthlyMoonMsg;
        private System.Windows.Forms.TextBox _txtMonthlyMoonPhase;
        private System.Windows.Forms.Label _Label20;
        private System.Windows.Forms.Label _Label21;
        private System.Windows.Forms.Label _Label22;
        /// <summary>
        /// Thirty-one text boxes, _txtLabel_0 through _txtLabel_30, are declared from here, indexed
        /// 0 to 30. They are declared in descending order, which has no effect on how they are
        /// created or laid out.
        /// </summary>
        private System.Windows.Forms.TextBox _txtLabel_30;
        private System.Windows.Forms.TextBox _txtLabel_29;
        private System.Windows.Forms.TextBox _txtLabel_28;
        private System.Windows.Forms.TextBox _txtLabel_27;
        private System.Windows.Forms.TextBox _txtLabel_26;
        private System.Windows.Forms.TextBox _txtLabel_25;
        private System.Windows.Forms.TextBox _txtLabel_24;
        private System.Windows.Forms.TextBox _txtLabel_23;
        private System.Windows.Forms.TextBox _txtLabel_22;
        private System.Windows.Forms.TextBox _txtLabel_21;
        private System.Windows.Forms.TextBox _txtLabel_20;
        private System.Windows.Forms.TextBox _txtLabel_19;
        private System.Windows.Forms.TextBox _txtLabel_18;
        private System.Windows.Forms.TextBox _txtLabel_17;
        private System.Windows.Forms.TextBox _txtLabel_16;
        private System.Windows.Forms.TextBox _txtLabel_15;
        private System.Windows.Forms.TextBox _txtLabel_14;
        private System.Windows.Forms.TextBox _txtLabel_13;
        private System.Windows.Forms.TextBox _txtLabel_12;
        private System.Windows.Forms.TextBox _txtLabel_11;
        private System.Windows.Forms.TextBox _txtLabel_10;
        private System.Windows.Forms.TextBox _txtLabel_9;
        private System.Windows.Forms.TextBox _txtLabel_8;
        private System.Windows.Forms.TextBox _txtLabel_7;
        private System.Windows.Forms.TextBox _txtLabel_6;
        private System.Windows.Forms.TextBox _txtLabel_5;
        private System.Windows.Forms.TextBox _txtLabel_4;
        private System.Windows.Forms.TextBox _txtLabel_3;
        private System.Windows.Forms.TextBox _txtLabel_2;
        private System.Windows.Forms.TextBox _txtLabel_1;
        private System.Windows.Forms.TextBox _txtLabel_0;
        /// <summary>
        /// Thirty-one phase picture boxes, _ImgPhase_0 through _ImgPhase_30, match the 31 text
        /// boxes by suffix. _ImgPhase_0 is declared first here, and the others follow in descending
        /// order.
        /// </summary>
        private System.Windows.Forms.PictureBox _ImgPhase_0;
        private System.Windows.Forms.PictureBox _ImgPhase_30;
        private System.Windows.Forms.PictureBox _ImgPhase_29;
        private System.Windows.Forms.PictureBox _ImgPhase_28;
        private System.Windows.Forms.PictureBox _ImgPhase_27;
        private System.Windows.Forms.PictureBox _ImgPhase_26;
        private System.Windows.Forms.PictureBox _ImgPhase_25;
        private System.Windows.Forms.PictureBox _ImgPhase_24;
        private System.Windows.Forms.PictureBox _ImgPhase_23;
        private System.Windows.Forms.PictureBox _ImgPhase_22;
        private System.Windows.Forms.PictureBox _ImgPhase_21;
        private System.Windows.Forms.PictureBox _ImgPhase_20;
        private System.Windows.Forms.PictureBox _ImgPhase_19;
        private System.Windows.Forms.PictureBox _ImgPhase_18;
        private System.Windows.Forms.PictureBox _ImgPhase_17;
        private System.Windows.Forms.PictureBox _ImgPhase_16;
        private System.Windows.Forms.PictureBox _ImgPhase_15;
        private System.Windows.Forms.PictureBox _ImgPhase_14;
        private System.Windows.Forms.PictureBox _ImgPhase_13;
        private System.Windows.Forms.PictureBox _ImgPhase_12;
        private System.Windows.Forms.PictureBox _ImgPhase_11;
        private System.Windows.Forms.PictureBox _ImgPhase_10;
        private System.Windows.Forms.PictureBox _ImgPhase_9;
        private System.Windows.Forms.PictureBox _ImgPhase_8;
        private System.Windows.Forms.PictureBox _ImgPhase_7;
        private System.Windows.Forms.PictureBox _ImgPhase_6;
        private System.Windows.Forms.PictureBox _ImgPhase_5;
        private System.Windows.Forms.PictureBox _ImgPhase_4;
        private System.Windows.Forms.PictureBox _ImgPhase_3;
        private System.Windows.Forms.PictureBox _ImgPhase_2;
        private System.Windows.Forms.PictureBox _ImgPhase_1;
        private System.Windows.Forms.TextBox _txtMoonAge;
        private System.Windows.Forms.Label _Label26;
        /// <summary>
        /// Paired day-step buttons. As plain fields, any Click wiring for them is not done by a
        /// property setter in this class.
        /// </summary>
        private System.Windows.Forms.Button _btnDayMinusOne;
        private System.Windows.Forms.Button _btnDayPlusOne;
        private System.Windows.Forms.Label _Label23;
        private System.Windows.Forms.TextBox _txtSunSetAstronomical;
        private System.Windows.Forms.TextBox _txtSunRiseAstronomical;
        private System.Windows.Forms.Label _Label25;
        private System.Windows.Forms.Label _Label24;
        /// <summary>
        /// The main menu strip, with the utility, help, settings and about items declared around
        /// it.
        /// </summary>
        private System.Windows.Forms.MenuStrip _mainMenu;
        private System.Windows.Forms.ToolStripMenuItem _UtilitiesMenuItem;
        private System.Windows.Forms.ToolStripMenuItem _HelpMenuItem;
        private System.Windows.Forms.ToolStripMenuItem _HelpAstroWorkBenchMenuItem;
        private System.Windows.Forms.ToolStripMenuItem _HelpHelpMenuItem;
        private System.Windows.Forms.ToolStripMenuItem _SettingsToolStripMenuItem;
        private System.Windows.Forms.CheckBox _cbEclipticOuterPlanetsAndEarth;
        /// <summary>
        /// Third ecliptic radio button, next to the inner- and outer-planet choices. Radio buttons
        /// in the same container clear each other, so only one of them can be checked at a time.
        /// </summary>
        private System.Windows.Forms.RadioButton _rbEclipticAllPlanets;
        private System.Windows.Forms.ToolStripMenuItem _AboutToolStripMenuItem;
        private System.Windows.Forms.TabPage _tpJupitersMoons;
        /// <summary>
        /// Grid for Jupiter event rows, shown on the Jupiter's moons tab together with
        /// _picJupitersMoons and the Jupiter date boxes.
        /// </summary>
        private System.Windows.Forms.DataGridView _GridJupiterEvents;
        private System.Windows.Forms.Label _Label28;
        private System.Windows.Forms.TextBox _txtJupiterDateUTC;
        private System.Windows.Forms.PictureBox _picJupitersMoons;
        private System.Windows.Forms.Label _Label29;
        private System.Windows.Forms.TextBox _txtJupiterDateLocal;
        /// <summary>
        /// Jupiter step buttons: one hour forward, and one minute forward or back. Being plain
        /// fields, they get no handler wiring from a property setter here.
        /// </summary>
        private System.Windows.Forms.Button _btnJupiterAdd1Hr;
        private System.Windows.Forms.Button _btnJupiterAdd1Min;
        private System.Windows.Forms.Button _btnJupiterMinus1Min;
        #endregion
    }
}
