namespace ValviMex
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public partial class frmPlanets : Form
    {
        internal virtual PictureBox ImgPhase_11
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_11;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_11 != null)
                {
                    _ImgPhase_11.Enter -= imgLabel_0_Enter;
                    _ImgPhase_11.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_11.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_11 = value;
                if (_ImgPhase_11 != null)
                {
                    _ImgPhase_11.Enter += imgLabel_0_Enter;
                    _ImgPhase_11.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_11.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_10
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_10;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_10 != null)
                {
                    _ImgPhase_10.Enter -= imgLabel_0_Enter;
                    _ImgPhase_10.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_10.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_10 = value;
                if (_ImgPhase_10 != null)
                {
                    _ImgPhase_10.Enter += imgLabel_0_Enter;
                    _ImgPhase_10.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_10.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_9
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_9;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_9 != null)
                {
                    _ImgPhase_9.Enter -= imgLabel_0_Enter;
                    _ImgPhase_9.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_9.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_9 = value;
                if (_ImgPhase_9 != null)
                {
                    _ImgPhase_9.Enter += imgLabel_0_Enter;
                    _ImgPhase_9.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_9.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_8
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_8;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_8 != null)
                {
                    _ImgPhase_8.Enter -= imgLabel_0_Enter;
                    _ImgPhase_8.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_8.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_8 = value;
                if (_ImgPhase_8 != null)
                {
                    _ImgPhase_8.Enter += imgLabel_0_Enter;
                    _ImgPhase_8.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_8.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_7
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_7;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_7 != null)
                {
                    _ImgPhase_7.Enter -= imgLabel_0_Enter;
                    _ImgPhase_7.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_7.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_7 = value;
                if (_ImgPhase_7 != null)
                {
                    _ImgPhase_7.Enter += imgLabel_0_Enter;
                    _ImgPhase_7.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_7.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_6
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_6 != null)
                {
                    _ImgPhase_6.Enter -= imgLabel_0_Enter;
                    _ImgPhase_6.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_6.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_6 = value;
                if (_ImgPhase_6 != null)
                {
                    _ImgPhase_6.Enter += imgLabel_0_Enter;
                    _ImgPhase_6.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_6.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_5
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_5 != null)
                {
                    _ImgPhase_5.Enter -= imgLabel_0_Enter;
                    _ImgPhase_5.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_5.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_5 = value;
                if (_ImgPhase_5 != null)
                {
                    _ImgPhase_5.Enter += imgLabel_0_Enter;
                    _ImgPhase_5.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_5.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_4 != null)
                {
                    _ImgPhase_4.Enter -= imgLabel_0_Enter;
                    _ImgPhase_4.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_4.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_4 = value;
                if (_ImgPhase_4 != null)
                {
                    _ImgPhase_4.Enter += imgLabel_0_Enter;
                    _ImgPhase_4.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_4.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_3
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_3 != null)
                {
                    _ImgPhase_3.Enter -= imgLabel_0_Enter;
                    _ImgPhase_3.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_3.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_3 = value;
                if (_ImgPhase_3 != null)
                {
                    _ImgPhase_3.Enter += imgLabel_0_Enter;
                    _ImgPhase_3.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_3.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_2 != null)
                {
                    _ImgPhase_2.Enter -= imgLabel_0_Enter;
                    _ImgPhase_2.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_2.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_2 = value;
                if (_ImgPhase_2 != null)
                {
                    _ImgPhase_2.Enter += imgLabel_0_Enter;
                    _ImgPhase_2.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_2.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual PictureBox ImgPhase_1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ImgPhase_1 != null)
                {
                    _ImgPhase_1.Enter -= imgLabel_0_Enter;
                    _ImgPhase_1.GotFocus -= imgLabel_6_GotFocus;
                    _ImgPhase_1.LostFocus -= imgLabel_LostFocus;
                }
                _ImgPhase_1 = value;
                if (_ImgPhase_1 != null)
                {
                    _ImgPhase_1.Enter += imgLabel_0_Enter;
                    _ImgPhase_1.GotFocus += imgLabel_6_GotFocus;
                    _ImgPhase_1.LostFocus += imgLabel_LostFocus;
                }
            }
        }

        internal virtual TextBox txtMoonAge
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonAge;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _txtMoonAge = value;
        }

        internal virtual Label Label26
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label26;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label26 = value;
        }

        internal virtual Button btnDayMinusOne
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnDayMinusOne;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnDayMinusOne != null)
                {
                    _btnDayMinusOne.Click -= btnDayMinusOne_Click;
                }
                _btnDayMinusOne = value;
                if (_btnDayMinusOne != null)
                {
                    _btnDayMinusOne.Click += btnDayMinusOne_Click;
                }
            }
        }

        internal virtual Button btnDayPlusOne
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnDayPlusOne;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnDayPlusOne != null)
                {
                    _btnDayPlusOne.Click -= btnDayPlusOne_Click;
                }
                _btnDayPlusOne = value;
                if (_btnDayPlusOne != null)
                {
                    _btnDayPlusOne.Click += btnDayPlusOne_Click;
                }
            }
        }

        internal virtual Label Label23
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label23;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label23 = value;
        }

        internal virtual TextBox txtSunSetAstronomical
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunSetAstronomical;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _txtSunSetAstronomical = value;
        }

        internal virtual TextBox txtSunRiseAstronomical
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunRiseAstronomical;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _txtSunRiseAstronomical = value;
        }

        internal virtual Label Label25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label25;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label25 = value;
        }

        internal virtual Label Label24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label24;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label24 = value;
        }

        internal virtual MenuStrip mainMenu
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _mainMenu;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _mainMenu = value;
        }

        internal virtual ToolStripMenuItem UtilitiesMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _UtilitiesMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _UtilitiesMenuItem = value;
        }

        internal virtual ToolStripMenuItem HelpMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _HelpMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _HelpMenuItem = value;
        }

        internal virtual ToolStripMenuItem HelpAstroWorkBenchMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _HelpAstroWorkBenchMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_HelpAstroWorkBenchMenuItem != null)
                {
                    _HelpAstroWorkBenchMenuItem.Click -= HelpAstroWorkBenchMenuItem_Click;
                }
                _HelpAstroWorkBenchMenuItem = value;
                if (_HelpAstroWorkBenchMenuItem != null)
                {
                    _HelpAstroWorkBenchMenuItem.Click += HelpAstroWorkBenchMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem HelpHelpMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _HelpHelpMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_HelpHelpMenuItem != null)
                {
                    _HelpHelpMenuItem.Click -= HelpHelpMenuItem_Click;
                }
                _HelpHelpMenuItem = value;
                if (_HelpHelpMenuItem != null)
                {
                    _HelpHelpMenuItem.Click += HelpHelpMenuItem_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem SettingsToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _SettingsToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_SettingsToolStripMenuItem != null)
                {
                    _SettingsToolStripMenuItem.Click -= SettingsToolStripMenuItem_Click;
                }
                _SettingsToolStripMenuItem = value;
                if (_SettingsToolStripMenuItem != null)
                {
                    _SettingsToolStripMenuItem.Click += SettingsToolStripMenuItem_Click;
                }
            }
        }

        internal virtual CheckBox cbEclipticOuterPlanetsAndEarth
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _cbEclipticOuterPlanetsAndEarth;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_cbEclipticOuterPlanetsAndEarth != null)
                {
                    _cbEclipticOuterPlanetsAndEarth.Click -= cbEclipticOuterPlanetsAndEarth_Click;
                }
                _cbEclipticOuterPlanetsAndEarth = value;
                if (_cbEclipticOuterPlanetsAndEarth != null)
                {
                    _cbEclipticOuterPlanetsAndEarth.Click += cbEclipticOuterPlanetsAndEarth_Click;
                }
            }
        }

        internal virtual RadioButton rbEclipticAllPlanets
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rbEclipticAllPlanets;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _rbEclipticAllPlanets = value;
        }

        internal virtual ToolStripMenuItem AboutToolStripMenuItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _AboutToolStripMenuItem;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_AboutToolStripMenuItem != null)
                {
                    _AboutToolStripMenuItem.Click -= AboutToolStripMenuItem_Click;
                }
                _AboutToolStripMenuItem = value;
                if (_AboutToolStripMenuItem != null)
                {
                    _AboutToolStripMenuItem.Click += AboutToolStripMenuItem_Click;
                }
            }
        }

        internal virtual TabPage tpJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpJupitersMoons;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _tpJupitersMoons = value;
        }

        internal virtual DataGridView GridJupiterEvents
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _GridJupiterEvents;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _GridJupiterEvents = value;
        }

        internal virtual Label Label28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label28;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label28 = value;
        }

        internal virtual TextBox txtJupiterDateUTC
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtJupiterDateUTC;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _txtJupiterDateUTC = value;
        }

        internal virtual PictureBox picJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _picJupitersMoons;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _picJupitersMoons = value;
        }

        internal virtual Label Label29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label29;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _Label29 = value;
        }

        internal virtual TextBox txtJupiterDateLocal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtJupiterDateLocal;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set => _txtJupiterDateLocal = value;
        }

        internal virtual Button btnJupiterAdd1Hr
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterAdd1Hr;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterAdd1Hr != null)
                {
                    _btnJupiterAdd1Hr.Click -= btnJupiterAdd1Hr_Click;
                }
                _btnJupiterAdd1Hr = value;
                if (_btnJupiterAdd1Hr != null)
                {
                    _btnJupiterAdd1Hr.Click += btnJupiterAdd1Hr_Click;
                }
            }
        }

        internal virtual Button btnJupiterAdd1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterAdd1Min;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterAdd1Min != null)
                {
                    _btnJupiterAdd1Min.Click -= btnJupiterAdd1Min_Click;
                }
                _btnJupiterAdd1Min = value;
                if (_btnJupiterAdd1Min != null)
                {
                    _btnJupiterAdd1Min.Click += btnJupiterAdd1Min_Click;
                }
            }
        }

        internal virtual Button btnJupiterMinus1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterMinus1Min;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnJupiterMinus1Min != null)
                {
                    _btnJupiterMinus1Min.Click -= btnJupiterMinus1Min_Click;
                }
                _btnJupiterMinus1Min = value;
                if (_btnJupiterMinus1Min != null)
                {
                    _btnJupiterMinus1Min.Click += btnJupiterMinus1Min_Click;
                }
            }
        }
    }
}
