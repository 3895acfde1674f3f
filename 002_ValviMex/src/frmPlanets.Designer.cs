using System.Windows.Forms;

namespace  ValviMex
{
    public partial class frmPlanets : System.Windows.Forms.Form
    {
        #region  Required by the Windows Form Designer 

        internal virtual TextBox txtLatitudeMins
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLatitudeMins;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLatitudeMins != null)
                {
                    _txtLatitudeMins.KeyPress -= txtLongitudeDegs_KeyPress;
                }

                _txtLatitudeMins = value;
                if (_txtLatitudeMins != null)
                {
                    _txtLatitudeMins.KeyPress += txtLongitudeDegs_KeyPress;
                }
            }
        }

        internal virtual ComboBox cbTimeZones
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _cbTimeZones;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_cbTimeZones != null)
                {
                    _cbTimeZones.SelectedIndexChanged -= cbTimeZones_SelectedIndexChanged;
                    _cbTimeZones.KeyPress -= cbTimeZones_KeyPress;
                }

                _cbTimeZones = value;
                if (_cbTimeZones != null)
                {
                    _cbTimeZones.SelectedIndexChanged += cbTimeZones_SelectedIndexChanged;
                    _cbTimeZones.KeyPress += cbTimeZones_KeyPress;
                }
            }
        }

        internal virtual GroupBox GroupBox3
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox3;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        internal virtual Label Label6
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label6;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label6 = value;
            }
        }

        internal virtual TextBox txtJulianDt
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtJulianDt;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtJulianDt != null)
                {
                }

                _txtJulianDt = value;
                if (_txtJulianDt != null)
                {
                }
            }
        }

        internal virtual Label Label5
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label5;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label5 = value;
            }
        }

        internal virtual TextBox txtUTCDate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtUTCDate;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtUTCDate = value;
            }
        }

        internal virtual TextBox txtUTCTime
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtUTCTime;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtUTCTime = value;
            }
        }

        internal virtual CheckBox cbDS
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _cbDS;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _cbDS = value;
            }
        }

        internal virtual Button btnSave
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnSave;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnSave != null)
                {
                    _btnSave.Click -= btnSave_Click;
                }

                _btnSave = value;
                if (_btnSave != null)
                {
                    _btnSave.Click += btnSave_Click;
                }
            }
        }

        internal virtual TextBox txtCalcLatitude
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtCalcLatitude;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtCalcLatitude = value;
            }
        }

        internal virtual TextBox txtCalcLongitude
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtCalcLongitude;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtCalcLongitude = value;
            }
        }

        internal virtual Label Label11
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label11;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label11 = value;
            }
        }

        internal virtual Label Label10
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label10;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label10 = value;
            }
        }

        internal virtual Label Label12
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label12;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label12 = value;
            }
        }

        internal virtual TextBox txtLocalSiderialTime
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLocalSiderialTime;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtLocalSiderialTime = value;
            }
        }

        internal virtual TabControl tcResults
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tcResults;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_tcResults != null)
                {
                }

                _tcResults = value;
                if (_tcResults != null)
                {
                }
            }
        }

        internal virtual TabPage tpEquatorial
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tpEquatorial;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tpEquatorial = value;
            }
        }

        internal virtual TabPage tpEcliptic
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tpEcliptic;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tpEcliptic = value;
            }
        }

        internal virtual TabPage tpCelestial
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tpCelestial;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tpCelestial = value;
            }
        }

        internal virtual PictureBox pbEcliptic
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _pbEcliptic;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _pbEcliptic = value;
            }
        }

        internal virtual PictureBox pbCelestial
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _pbCelestial;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _pbCelestial = value;
            }
        }

        internal virtual GroupBox GroupBox4
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox4;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox4 = value;
            }
        }

        internal virtual DataGridView grdEcliptic
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _grdEcliptic;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _grdEcliptic = value;
            }
        }

        internal virtual RadioButton rbEclipticOuterPlanets
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _rbEclipticOuterPlanets;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_rbEclipticOuterPlanets != null)
                {
                    _rbEclipticOuterPlanets.CheckedChanged -= rbEclipticOuterPlanets_CheckedChanged;
                    _rbEclipticOuterPlanets.Click -= rbEclipticOuterPlanets_Click;
                }

                _rbEclipticOuterPlanets = value;
                if (_rbEclipticOuterPlanets != null)
                {
                    _rbEclipticOuterPlanets.CheckedChanged += rbEclipticOuterPlanets_CheckedChanged;
                    _rbEclipticOuterPlanets.Click += rbEclipticOuterPlanets_Click;
                }
            }
        }

        internal virtual RadioButton rbEclipticInnerPlanets
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _rbEclipticInnerPlanets;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_rbEclipticInnerPlanets != null)
                {
                    _rbEclipticInnerPlanets.Click -= rbEclipticInnerPlanets_Click;
                }

                _rbEclipticInnerPlanets = value;
                if (_rbEclipticInnerPlanets != null)
                {
                    _rbEclipticInnerPlanets.Click += rbEclipticInnerPlanets_Click;
                }
            }
        }

        internal virtual Button btnEclipticAnimate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnEclipticAnimate;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnEclipticAnimate != null)
                {
                    _btnEclipticAnimate.Click -= btnEclipticAnimate_Click;
                }

                _btnEclipticAnimate = value;
                if (_btnEclipticAnimate != null)
                {
                    _btnEclipticAnimate.Click += btnEclipticAnimate_Click;
                }
            }
        }

        internal virtual Timer TmrAnimateHelioEcliptic
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _TmrAnimateHelioEcliptic;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_TmrAnimateHelioEcliptic != null)
                {
                    _TmrAnimateHelioEcliptic.Tick -= TmrAnimateHelioEcliptic_Tick;
                }

                _TmrAnimateHelioEcliptic = value;
                if (_TmrAnimateHelioEcliptic != null)
                {
                    _TmrAnimateHelioEcliptic.Tick += TmrAnimateHelioEcliptic_Tick;
                }
            }
        }

        internal virtual Button btnCelestialWindow
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnCelestialWindow;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCelestialWindow != null)
                {
                    _btnCelestialWindow.Click -= btnCelestialWindow_Click;
                }

                _btnCelestialWindow = value;
                if (_btnCelestialWindow != null)
                {
                    _btnCelestialWindow.Click += btnCelestialWindow_Click;
                }
            }
        }

        internal virtual Button btnCelestialEclipticAnimate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _btnCelestialEclipticAnimate;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCelestialEclipticAnimate != null)
                {
                    _btnCelestialEclipticAnimate.Click -= btnCelestialEclipticAnimate_Click;
                }

                _btnCelestialEclipticAnimate = value;
                if (_btnCelestialEclipticAnimate != null)
                {
                    _btnCelestialEclipticAnimate.Click += btnCelestialEclipticAnimate_Click;
                }
            }
        }

        internal virtual Timer TmrAnimateCelestialEcliptic
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _TmrAnimateCelestialEcliptic;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_TmrAnimateCelestialEcliptic != null)
                {
                    _TmrAnimateCelestialEcliptic.Tick -= TimerAnimateCelestialEcliptic_Tick;
                }

                _TmrAnimateCelestialEcliptic = value;
                if (_TmrAnimateCelestialEcliptic != null)
                {
                    _TmrAnimateCelestialEcliptic.Tick += TimerAnimateCelestialEcliptic_Tick;
                }
            }
        }

        internal virtual Label lblCelestialEclipticCurrDate
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _lblCelestialEclipticCurrDate;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _lblCelestialEclipticCurrDate = value;
            }
        }

        internal virtual TrackBar tbCelestialEclipticAnimSpeed
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tbCelestialEclipticAnimSpeed;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tbCelestialEclipticAnimSpeed = value;
            }
        }

        internal virtual TrackBar TbEclipticAnimationSpeed
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _TbEclipticAnimationSpeed;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TbEclipticAnimationSpeed = value;
            }
        }

        internal virtual PictureBox pbMoonAltAz
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _pbMoonAltAz;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _pbMoonAltAz = value;
            }
        }

        internal virtual Label Label13
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label13;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label13 = value;
            }
        }

        internal virtual TextBox txtMoonRiseSetAzMsg
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMoonRiseSetAzMsg;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMoonRiseSetAzMsg = value;
            }
        }

        internal virtual TabPage tpMonthlyMoon
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _tpMonthlyMoon;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _tpMonthlyMoon = value;
            }
        }

        internal virtual GroupBox FrameMoon
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _FrameMoon;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _FrameMoon = value;
            }
        }

        internal virtual Label Label16
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label16;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label16 = value;
            }
        }

        internal virtual TextBox txtMonthlyMoonAge
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMonthlyMoonAge;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMonthlyMoonAge = value;
            }
        }

        internal virtual TextBox txtMonthlyMoonMsg
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMonthlyMoonMsg;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMonthlyMoonMsg = value;
            }
        }

        internal virtual TextBox txtMonthlyMoonPhase
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtMonthlyMoonPhase;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _txtMonthlyMoonPhase = value;
            }
        }

        internal virtual Label Label20
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label20;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label20 = value;
            }
        }

        internal virtual Label Label21
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label21;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label21 = value;
            }
        }

        internal virtual Label Label22
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label22;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label22 = value;
            }
        }

        internal virtual TextBox txtLabel_30
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLabel_30;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLabel_30 != null)
                {
                    _txtLabel_30.Enter -= txtLabel_0_Enter;
                    _txtLabel_30.GotFocus -= txtLabel_6_GotFocus;
                    _txtLabel_30.LostFocus -= txtLabelMoon_LostFocus;
                }

                _txtLabel_30 = value;
                if (_txtLabel_30 != null)
                {
                    _txtLabel_30.Enter += txtLabel_0_Enter;
                    _txtLabel_30.GotFocus += txtLabel_6_GotFocus;
                    _txtLabel_30.LostFocus += txtLabelMoon_LostFocus;
                }
            }
        }

        internal virtual TextBox txtLabel_29
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLabel_29;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLabel_29 != null)
                {
                    _txtLabel_29.Enter -= txtLabel_0_Enter;
                    _txtLabel_29.GotFocus -= txtLabel_6_GotFocus;
                    _txtLabel_29.LostFocus -= txtLabelMoon_LostFocus;
                }

                _txtLabel_29 = value;
                if (_txtLabel_29 != null)
                {
                    _txtLabel_29.Enter += txtLabel_0_Enter;
                    _txtLabel_29.GotFocus += txtLabel_6_GotFocus;
                    _txtLabel_29.LostFocus += txtLabelMoon_LostFocus;
                }
            }
        }

        internal virtual TextBox txtLabel_28
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLabel_28;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLabel_28 != null)
                {
                    _txtLabel_28.Enter -= txtLabel_0_Enter;
                    _txtLabel_28.GotFocus -= txtLabel_6_GotFocus;
                    _txtLabel_28.LostFocus -= txtLabelMoon_LostFocus;
                }

                _txtLabel_28 = value;
                if (_txtLabel_28 != null)
                {
                    _txtLabel_28.Enter += txtLabel_0_Enter;
                    _txtLabel_28.GotFocus += txtLabel_6_GotFocus;
                    _txtLabel_28.LostFocus += txtLabelMoon_LostFocus;
                }
            }
        }

        internal virtual TextBox txtLabel_27
        {
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _txtLabel_27;
            }

            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_txtLabel_27 != null)
                {
                    _txtLabel_27.Enter -= txtLabel_0_Enter;
                    _txtLabel_27.GotFocus -= txtLabel_6_GotFocus;
                    _txtLabel_27.LostFocus -= txtLabelMoon_LostFocus;
                }

                _txtLabel_27 = value;
                if (_txtLabel_27 != null)
                {
                    _txtLabel_27.Enter += txtLabel_0_Enter;
                    _txtLabel_27.GotFocus += txtLabel_6_GotFocus;
                    _txtLabel_27.LostFocus += txtLabelMoon_LostFocus;
                }
            }
        }
        #endregion
    }
}
