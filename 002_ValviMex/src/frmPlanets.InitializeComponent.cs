/*
 * Creates the planets form's controls, sets their layout and wires their event handlers.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace ValviMex
{
    public partial class frmPlanets : Form
    {
        /// <summary>
        /// Suspends layout during setup so controls are arranged only once at the end.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {

            components = new System.ComponentModel.Container();
            DataGridViewCellStyle dataGridViewCellStyle1 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
            DataGridViewCellStyle dataGridViewCellStyle3 = new DataGridViewCellStyle();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmPlanets));
            _CmdReset = new Button();
            _CmdReset.Click += new EventHandler(CmdReset_Click);
            _txtNoPlanetRise = new TextBox();
            _gbSunToday = new GroupBox();
            _Label25 = new Label();
            _Label24 = new Label();
            _txtSunSetAstronomical = new TextBox();
            _txtSunRiseAstronomical = new TextBox();
            _txtSunSetHorizon = new TextBox();
            _txtSunRiseHorzon = new TextBox();
            _Label4 = new Label();
            _Label3 = new Label();
            _Frame1 = new GroupBox();
            _btnDayMinusOne = new Button();
            _btnDayMinusOne.Click += new EventHandler(btnDayMinusOne_Click);
            _btnDayPlusOne = new Button();
            _btnDayPlusOne.Click += new EventHandler(btnDayPlusOne_Click);
            _cbTimeZones = new ComboBox();
            _cbTimeZones.SelectedIndexChanged += new EventHandler(cbTimeZones_SelectedIndexChanged);
            _cbTimeZones.KeyPress += new KeyPressEventHandler(cbTimeZones_KeyPress);
            _dtpTimeLocal = new DateTimePicker();
            _dtpDateLocal = new DateTimePicker();
            _btnCalculate = new Button();
            _btnCalculate.Click += new EventHandler(btnCalculate_Click);
            _cbDS = new CheckBox();
            _Label7 = new Label();
            _txtLatitudeDegs = new TextBox();
            _txtLatitudeDegs.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _cbLongEastWest = new ComboBox();
            _cbLongEastWest.SelectedIndexChanged += new EventHandler(cbLongEastWest_SelectedIndexChanged);
            _cbLongEastWest.KeyPress += new KeyPressEventHandler(cbLongEastWest_KeyPress);
            _Label1 = new Label();
            _txtLongitudeDegs = new TextBox();
            _txtLongitudeDegs.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _ToolTip1 = new ToolTip(components);
            _btnTest = new Button();
            _grdPlanets2 = new DataGridView();
            _grdPlanets2.RowEnter += new DataGridViewCellEventHandler(grdPlanets2_RowEnter);
            _gbTodaysMoon = new GroupBox();
            _Label8 = new Label();
            _Label2 = new Label();
            _Label23 = new Label();
            _txtMoonAge = new TextBox();
            _Label26 = new Label();
            _txtMoonRiseSetAzMsg = new TextBox();
            _Label13 = new Label();
            _pbMoonAltAz = new PictureBox();
            _txtMoonPhase = new TextBox();
            _Label9 = new Label();
            _txtMoonMsg = new TextBox();
            _txtMoonRiseSetMsg = new TextBox();
            _GroupBox2 = new GroupBox();
            _txtLatitudeSecs = new TextBox();
            _txtLatitudeSecs.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _txtLatitudeMins = new TextBox();
            _txtLatitudeMins.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _cbLatNorthSouth = new ComboBox();
            _cbLatNorthSouth.KeyPress += new KeyPressEventHandler(cbLatNorthSouth_KeyPress);
            _txtLongitudeSecs = new TextBox();
            _txtLongitudeSecs.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _txtLongitudeMins = new TextBox();
            _txtLongitudeMins.KeyPress += new KeyPressEventHandler(txtLongitudeDegs_KeyPress);
            _GroupBox3 = new GroupBox();
            _Label12 = new Label();
            _txtLocalSiderialTime = new TextBox();
            _txtCalcLatitude = new TextBox();
            _txtCalcLongitude = new TextBox();
            _Label11 = new Label();
            _Label10 = new Label();
            _txtUTCTime = new TextBox();
            _Label6 = new Label();
            _txtJulianDt = new TextBox();
            _Label5 = new Label();
            _txtUTCDate = new TextBox();
            _btnSave = new Button();
            _btnSave.Click += new EventHandler(btnSave_Click);
            _tcResults = new TabControl();
            _tpEquatorial = new TabPage();
            _pbPlanetsAltAzGraph = new PictureBox();
            _tpEcliptic = new TabPage();
            _grdEcliptic = new DataGridView();
            _GroupBox4 = new GroupBox();
            _cbEclipticOuterPlanetsAndEarth = new CheckBox();
            _cbEclipticOuterPlanetsAndEarth.Click += new EventHandler(cbEclipticOuterPlanetsAndEarth_Click);
            _TbEclipticAnimationSpeed = new TrackBar();
            _btnEclipticAnimate = new Button();
            _btnEclipticAnimate.Click += new EventHandler(btnEclipticAnimate_Click);
            _rbEclipticAllPlanets = new RadioButton();
            _rbEclipticOuterPlanets = new RadioButton();
            _rbEclipticOuterPlanets.CheckedChanged += new EventHandler(rbEclipticOuterPlanets_CheckedChanged);
            _rbEclipticOuterPlanets.Click += new EventHandler(rbEclipticOuterPlanets_Click);
            _rbEclipticInnerPlanets = new RadioButton();
            _rbEclipticInnerPlanets.Click += new EventHandler(rbEclipticInnerPlanets_Click);
            _pbEcliptic = new PictureBox();
            _tpCelestial = new TabPage();
            _tbCelestialEclipticAnimSpeed = new TrackBar();
            _lblCelestialEclipticCurrDate = new Label();
            _btnCelestialWindow = new Button();
            _btnCelestialWindow.Click += new EventHandler(btnCelestialWindow_Click);
            _btnCelestialEclipticAnimate = new Button();
            _btnCelestialEclipticAnimate.Click += new EventHandler(btnCelestialEclipticAnimate_Click);
            _pbCelestial = new PictureBox();
            _tpMonthlyMoon = new TabPage();
            _lblMonthlyMoonTitle = new Label();
            _FrameMoon = new GroupBox();
            _Label15 = new Label();
            _Label14 = new Label();
            _txtMonthlyMoonRiseSetAz = new TextBox();
            _txtMonthlyMoonRiseSet = new TextBox();
            _Label16 = new Label();
            _txtMonthlyMoonAge = new TextBox();
            _txtMonthlyMoonMsg = new TextBox();
            _txtMonthlyMoonPhase = new TextBox();
            _Label20 = new Label();
            _Label21 = new Label();
            _Label22 = new Label();
            _txtLabel_30 = new TextBox();
            _txtLabel_30.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_30.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_30.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_29 = new TextBox();
            _txtLabel_29.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_29.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_29.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_28 = new TextBox();
            _txtLabel_28.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_28.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_28.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_27 = new TextBox();
            _txtLabel_27.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_27.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_27.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_26 = new TextBox();
            _txtLabel_26.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_26.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_26.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_25 = new TextBox();
            _txtLabel_25.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_25.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_25.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_24 = new TextBox();
            _txtLabel_24.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_24.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_24.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_23 = new TextBox();
            _txtLabel_23.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_23.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_23.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_22 = new TextBox();
            _txtLabel_22.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_22.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_22.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_21 = new TextBox();
            _txtLabel_21.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_21.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_21.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_20 = new TextBox();
            _txtLabel_20.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_20.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_20.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_19 = new TextBox();
            _txtLabel_19.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_19.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_19.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_18 = new TextBox();
            _txtLabel_18.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_18.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_18.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_17 = new TextBox();
            _txtLabel_17.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_17.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_17.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_16 = new TextBox();
            _txtLabel_16.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_16.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_16.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_15 = new TextBox();
            _txtLabel_15.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_15.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_15.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_14 = new TextBox();
            _txtLabel_14.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_14.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_14.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_13 = new TextBox();
            _txtLabel_13.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_13.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_13.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_12 = new TextBox();
            _txtLabel_12.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_12.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_12.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_11 = new TextBox();
            _txtLabel_11.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_11.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_11.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_10 = new TextBox();
            _txtLabel_10.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_10.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_10.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_9 = new TextBox();
            _txtLabel_9.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_9.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_9.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_8 = new TextBox();
            _txtLabel_8.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_8.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_8.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_7 = new TextBox();
            _txtLabel_7.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_7.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_7.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_6 = new TextBox();
            _txtLabel_6.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_6.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_6.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_5 = new TextBox();
            _txtLabel_5.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_5.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_5.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_4 = new TextBox();
            _txtLabel_4.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_4.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_4.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_3 = new TextBox();
            _txtLabel_3.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_3.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_3.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_2 = new TextBox();
            _txtLabel_2.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_2.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_2.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_1 = new TextBox();
            _txtLabel_1.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_1.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_1.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_0 = new TextBox();
            _txtLabel_0.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_0.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_0.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _ImgPhase_0 = new PictureBox();
            _ImgPhase_0.Click += new EventHandler(ImgPhase_0_Click);
            _ImgPhase_0.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_0.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_0.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_30 = new PictureBox();
            _ImgPhase_30.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_30.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_30.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_29 = new PictureBox();
            _ImgPhase_29.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_29.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_29.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_28 = new PictureBox();
            _ImgPhase_28.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_28.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_28.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_27 = new PictureBox();
            _ImgPhase_27.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_27.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_27.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_26 = new PictureBox();
            _ImgPhase_26.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_26.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_26.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_25 = new PictureBox();
            _ImgPhase_25.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_25.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_25.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_24 = new PictureBox();
            _ImgPhase_24.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_24.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_24.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_23 = new PictureBox();
            _ImgPhase_23.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_23.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_23.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_22 = new PictureBox();
            _ImgPhase_22.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_22.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_22.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_21 = new PictureBox();
            _ImgPhase_21.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_21.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_21.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_20 = new PictureBox();
            _ImgPhase_20.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_20.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_20.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_19 = new PictureBox();
            _ImgPhase_19.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_19.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_19.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_18 = new PictureBox();
            _ImgPhase_18.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_18.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_18.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_17 = new PictureBox();
            _ImgPhase_17.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_17.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_17.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_16 = new PictureBox();
            _ImgPhase_16.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_16.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_16.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_15 = new PictureBox();
            _ImgPhase_15.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_15.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_15.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_14 = new PictureBox();
            _ImgPhase_14.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_14.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_14.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_13 = new PictureBox();
            _ImgPhase_13.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_13.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_13.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_12 = new PictureBox();
            _ImgPhase_12.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_12.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_12.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_11 = new PictureBox();
            _ImgPhase_11.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_11.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_11.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_10 = new PictureBox();
            _ImgPhase_10.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_10.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_10.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_9 = new PictureBox();
            _ImgPhase_9.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_9.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_9.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_8 = new PictureBox();
            _ImgPhase_8.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_8.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_8.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_7 = new PictureBox();
            _ImgPhase_7.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_7.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_7.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_6 = new PictureBox();
            _ImgPhase_6.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_6.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_6.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_5 = new PictureBox();
            _ImgPhase_5.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_5.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_5.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_4 = new PictureBox();
            _ImgPhase_4.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_4.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_4.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_3 = new PictureBox();
            _ImgPhase_3.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_3.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_3.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_2 = new PictureBox();
            _ImgPhase_2.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_2.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_2.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_1 = new PictureBox();
            _ImgPhase_1.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_1.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_1.LostFocus += new EventHandler(imgLabel_LostFocus);
            _tpJupitersMoons = new TabPage();
            _TextBox1 = new TextBox();
            _gbJUpiterView = new GroupBox();
            _rgJupiterMirrorView = new RadioButton();
            _rgJupiterMirrorView.Click += new EventHandler(View_Click);
            _rgJupiterInvertedView = new RadioButton();
            _rgJupiterInvertedView.Click += new EventHandler(View_Click);
            _rgJupiterTerrestrialView = new RadioButton();
            _rgJupiterTerrestrialView.Click += new EventHandler(View_Click);
            _GridJupiterEvents = new DataGridView();
            _btnJupiterAdd1Hr = new Button();
            _btnJupiterAdd1Hr.Click += new EventHandler(btnJupiterAdd1Hr_Click);
            _btnJupiterAdd1Min = new Button();
            _btnJupiterAdd1Min.Click += new EventHandler(btnJupiterAdd1Min_Click);
            _btnJupiterMinus1Min = new Button();
            _btnJupiterMinus1Min.Click += new EventHandler(btnJupiterMinus1Min_Click);
            _btnJupiterMinus1Hr = new Button();
            _btnJupiterMinus1Hr.Click += new EventHandler(btnJupiterMinus1Hr_Click);
            _Label29 = new Label();
            _picJupitersMoons = new PictureBox();
            _Label28 = new Label();
            _txtJupiterDateLocal = new TextBox();
            _txtJupiterDateUTC = new TextBox();
            _TmrAnimateHelioEcliptic = new System.Windows.Forms.Timer(components);
            _TmrAnimateHelioEcliptic.Tick += new EventHandler(TmrAnimateHelioEcliptic_Tick);
            _TmrAnimateCelestialEcliptic = new System.Windows.Forms.Timer(components);
            _TmrAnimateCelestialEcliptic.Tick += new EventHandler(TimerAnimateCelestialEcliptic_Tick);
            _mainMenu = new MenuStrip();
            _UtilitiesMenuItem = new ToolStripMenuItem();
            _SettingsToolStripMenuItem = new ToolStripMenuItem();
            _SettingsToolStripMenuItem.Click += new EventHandler(SettingsToolStripMenuItem_Click);
            _HelpMenuItem = new ToolStripMenuItem();
            _HelpHelpMenuItem = new ToolStripMenuItem();
            _HelpHelpMenuItem.Click += new EventHandler(HelpHelpMenuItem_Click);
            _HelpAstroWorkBenchMenuItem = new ToolStripMenuItem();
            _HelpAstroWorkBenchMenuItem.Click += new EventHandler(HelpAstroWorkBenchMenuItem_Click);
            _AboutToolStripMenuItem = new ToolStripMenuItem();
            _AboutToolStripMenuItem.Click += new EventHandler(AboutToolStripMenuItem_Click);
            _gbSunToday.SuspendLayout();
            _Frame1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_grdPlanets2).BeginInit();
            _gbTodaysMoon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_pbMoonAltAz).BeginInit();
            _GroupBox2.SuspendLayout();
            _GroupBox3.SuspendLayout();
            _tcResults.SuspendLayout();
            _tpEquatorial.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_pbPlanetsAltAzGraph).BeginInit();
            _tpEcliptic.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_grdEcliptic).BeginInit();
            _GroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_TbEclipticAnimationSpeed).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_pbEcliptic).BeginInit();
            _tpCelestial.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_tbCelestialEclipticAnimSpeed).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_pbCelestial).BeginInit();
            _tpMonthlyMoon.SuspendLayout();
            _FrameMoon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_0).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_30).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_29).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_28).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_27).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_26).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_25).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_24).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_23).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_22).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_21).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_20).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_19).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_18).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_17).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_16).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_15).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_14).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_13).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_12).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_11).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_10).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_9).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_8).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_7).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_6).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_5).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_4).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_1).BeginInit();
            _tpJupitersMoons.SuspendLayout();
            _gbJUpiterView.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_GridJupiterEvents).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_picJupitersMoons).BeginInit();
            _mainMenu.SuspendLayout();
            base.SuspendLayout();
            // 
            // _CmdReset
            // 
            _CmdReset.BackColor = System.Drawing.SystemColors.Control;
            _CmdReset.ForeColor = System.Drawing.SystemColors.ControlText;
            _CmdReset.Location = new System.Drawing.Point(300, 22);
            _CmdReset.Name = "_CmdReset";
            _CmdReset.Size = new System.Drawing.Size(103, 25);
            _CmdReset.TabIndex = 4;
            _CmdReset.TabStop = false;
            _CmdReset.Text = "&Set to Now";
            _ToolTip1.SetToolTip(_CmdReset, "Reset screen back to today");
            _CmdReset.UseVisualStyleBackColor = false;
            // 
            // _txtNoPlanetRise
            // 
            _txtNoPlanetRise.BackColor = System.Drawing.SystemColors.Control;
            _txtNoPlanetRise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _txtNoPlanetRise.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtNoPlanetRise.Location = new System.Drawing.Point(240, 422);
            _txtNoPlanetRise.Name = "_txtNoPlanetRise";
            _txtNoPlanetRise.ReadOnly = true;
            _txtNoPlanetRise.Size = new System.Drawing.Size(302, 22);
            _txtNoPlanetRise.TabIndex = 26;
            _txtNoPlanetRise.TabStop = false;
            _txtNoPlanetRise.Text = "Planet Does Not Rise Between These Times";
            _txtNoPlanetRise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            _txtNoPlanetRise.Visible = false;
            // 
            // _gbSunToday
            // 
            _gbSunToday.BackColor = System.Drawing.SystemColors.Control;
            _gbSunToday.Controls.Add(_Label25);
            _gbSunToday.Controls.Add(_Label24);
            _gbSunToday.Controls.Add(_txtSunSetAstronomical);
            _gbSunToday.Controls.Add(_txtSunRiseAstronomical);
            _gbSunToday.Controls.Add(_txtSunSetHorizon);
            _gbSunToday.Controls.Add(_txtSunRiseHorzon);
            _gbSunToday.Controls.Add(_Label4);
            _gbSunToday.Controls.Add(_Label3);
            _gbSunToday.ForeColor = System.Drawing.SystemColors.ControlText;
            _gbSunToday.Location = new System.Drawing.Point(808, 124);
            _gbSunToday.Name = "_gbSunToday";
            _gbSunToday.Size = new System.Drawing.Size(193, 99);
            _gbSunToday.TabIndex = 4;
            _gbSunToday.TabStop = false;
            _gbSunToday.Text = "Sun";
            // 
            // _Label25
            // 
            _Label25.BackColor = System.Drawing.SystemColors.Control;
            _Label25.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label25.Location = new System.Drawing.Point(6, 60);
            _Label25.Name = "_Label25";
            _Label25.Size = new System.Drawing.Size(91, 21);
            _Label25.TabIndex = 5;
            _Label25.Text = "Astronomical:";
            // 
            // _Label24
            // 
            _Label24.BackColor = System.Drawing.SystemColors.Control;
            _Label24.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label24.Location = new System.Drawing.Point(6, 38);
            _Label24.Name = "_Label24";
            _Label24.Size = new System.Drawing.Size(65, 21);
            _Label24.TabIndex = 0;
            _Label24.Text = "Horizon:";
            // 
            // _txtSunSetAstronomical
            // 
            _txtSunSetAstronomical.Location = new System.Drawing.Point(145, 60);
            _txtSunSetAstronomical.Name = "_txtSunSetAstronomical";
            _txtSunSetAstronomical.ReadOnly = true;
            _txtSunSetAstronomical.Size = new System.Drawing.Size(43, 22);
            _txtSunSetAstronomical.TabIndex = 7;
            // 
            // _txtSunRiseAstronomical
            // 
            _txtSunRiseAstronomical.Location = new System.Drawing.Point(97, 60);
            _txtSunRiseAstronomical.Name = "_txtSunRiseAstronomical";
            _txtSunRiseAstronomical.ReadOnly = true;
            _txtSunRiseAstronomical.Size = new System.Drawing.Size(42, 22);
            _txtSunRiseAstronomical.TabIndex = 6;
            // 
            // _txtSunSetHorizon
            // 
            _txtSunSetHorizon.Location = new System.Drawing.Point(145, 37);
            _txtSunSetHorizon.Name = "_txtSunSetHorizon";
            _txtSunSetHorizon.ReadOnly = true;
            _txtSunSetHorizon.Size = new System.Drawing.Size(43, 22);
            _txtSunSetHorizon.TabIndex = 4;
            // 
            // _txtSunRiseHorzon
            // 
            _txtSunRiseHorzon.Location = new System.Drawing.Point(97, 37);
            _txtSunRiseHorzon.Name = "_txtSunRiseHorzon";
            _txtSunRiseHorzon.ReadOnly = true;
            _txtSunRiseHorzon.Size = new System.Drawing.Size(42, 22);
            _txtSunRiseHorzon.TabIndex = 3;
            // 
            // _Label4
            // 
            _Label4.BackColor = System.Drawing.SystemColors.Control;
            _Label4.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label4.Location = new System.Drawing.Point(142, 20);
            _Label4.Name = "_Label4";
            _Label4.Size = new System.Drawing.Size(44, 18);
            _Label4.TabIndex = 2;
            _Label4.Text = "Set:";
            // 
            // _Label3
            // 
            _Label3.BackColor = System.Drawing.SystemColors.Control;
            _Label3.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label3.Location = new System.Drawing.Point(94, 20);
            _Label3.Name = "_Label3";
            _Label3.Size = new System.Drawing.Size(47, 21);
            _Label3.TabIndex = 1;
            _Label3.Text = "Rise:";
            // 
            // _Frame1
            // 
            _Frame1.BackColor = System.Drawing.SystemColors.Control;
            _Frame1.Controls.Add(_btnDayMinusOne);
            _Frame1.Controls.Add(_btnDayPlusOne);
            _Frame1.Controls.Add(_cbTimeZones);
            _Frame1.Controls.Add(_dtpTimeLocal);
            _Frame1.Controls.Add(_dtpDateLocal);
            _Frame1.Controls.Add(_CmdReset);
            _Frame1.Controls.Add(_btnCalculate);
            _Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
            _Frame1.Location = new System.Drawing.Point(7, 29);
            _Frame1.Name = "_Frame1";
            _Frame1.Size = new System.Drawing.Size(560, 90);
            _Frame1.TabIndex = 0;
            _Frame1.TabStop = false;
            _Frame1.Text = "Local Date Time and Time Zone";
            // 
            // _btnDayMinusOne
            // 
            _btnDayMinusOne.Location = new System.Drawing.Point(172, 24);
            _btnDayMinusOne.Name = "_btnDayMinusOne";
            _btnDayMinusOne.Size = new System.Drawing.Size(23, 23);
            _btnDayMinusOne.TabIndex = 1;
            _btnDayMinusOne.Text = "-";
            _btnDayMinusOne.UseVisualStyleBackColor = true;
            // 
            // _btnDayPlusOne
            // 
            _btnDayPlusOne.Location = new System.Drawing.Point(195, 24);
            _btnDayPlusOne.Name = "_btnDayPlusOne";
            _btnDayPlusOne.Size = new System.Drawing.Size(23, 23);
            _btnDayPlusOne.TabIndex = 2;
            _btnDayPlusOne.Text = "+";
            _btnDayPlusOne.UseVisualStyleBackColor = true;
            // 
            // _cbTimeZones
            // 
            _cbTimeZones.FormattingEnabled = true;
            _cbTimeZones.Location = new System.Drawing.Point(6, 52);
            _cbTimeZones.Name = "_cbTimeZones";
            _cbTimeZones.Size = new System.Drawing.Size(397, 24);
            _cbTimeZones.TabIndex = 5;
            // 
            // _dtpTimeLocal
            // 
            _dtpTimeLocal.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            _dtpTimeLocal.Location = new System.Drawing.Point(218, 25);
            _dtpTimeLocal.Name = "_dtpTimeLocal";
            _dtpTimeLocal.Size = new System.Drawing.Size(72, 22);
            _dtpTimeLocal.TabIndex = 3;
            // 
            // _dtpDateLocal
            // 
            _dtpDateLocal.Location = new System.Drawing.Point(6, 25);
            _dtpDateLocal.Name = "_dtpDateLocal";
            _dtpDateLocal.Size = new System.Drawing.Size(166, 22);
            _dtpDateLocal.TabIndex = 0;
            // 
            // _btnCalculate
            // 
            _btnCalculate.BackColor = System.Drawing.SystemColors.Control;
            _btnCalculate.ForeColor = System.Drawing.SystemColors.ControlText;
            _btnCalculate.Location = new System.Drawing.Point(418, 21);
            _btnCalculate.Name = "_btnCalculate";
            _btnCalculate.Size = new System.Drawing.Size(128, 55);
            _btnCalculate.TabIndex = 6;
            _btnCalculate.TabStop = false;
            _btnCalculate.Text = "&Calculate";
            _btnCalculate.UseVisualStyleBackColor = false;
            // 
            // _cbDS
            // 
            _cbDS.AutoCheck = false;
            _cbDS.AutoSize = true;
            _cbDS.Location = new System.Drawing.Point(57, 48);
            _cbDS.Name = "_cbDS";
            _cbDS.Size = new System.Drawing.Size(127, 20);
            _cbDS.TabIndex = 11;
            _cbDS.Text = "Daylight Saving?";
            _cbDS.UseVisualStyleBackColor = true;
            // 
            // _Label7
            // 
            _Label7.BackColor = System.Drawing.SystemColors.Control;
            _Label7.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label7.Location = new System.Drawing.Point(11, 54);
            _Label7.Name = "_Label7";
            _Label7.Size = new System.Drawing.Size(71, 20);
            _Label7.TabIndex = 5;
            _Label7.Text = "Latitude:";
            // 
            // _txtLatitudeDegs
            // 
            _txtLatitudeDegs.Location = new System.Drawing.Point(88, 53);
            _txtLatitudeDegs.MaxLength = 2;
            _txtLatitudeDegs.Name = "_txtLatitudeDegs";
            _txtLatitudeDegs.Size = new System.Drawing.Size(37, 22);
            _txtLatitudeDegs.TabIndex = 6;
            _txtLatitudeDegs.Text = "0";
            // 
            // _cbLongEastWest
            // 
            _cbLongEastWest.FormattingEnabled = true;
            _cbLongEastWest.Items.AddRange(new object[] { "East", "West" });
            _cbLongEastWest.Location = new System.Drawing.Point(215, 21);
            _cbLongEastWest.Name = "_cbLongEastWest";
            _cbLongEastWest.Size = new System.Drawing.Size(70, 24);
            _cbLongEastWest.TabIndex = 4;
            _cbLongEastWest.Text = "East";
            // 
            // _Label1
            // 
            _Label1.BackColor = System.Drawing.SystemColors.Control;
            _Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label1.Location = new System.Drawing.Point(11, 23);
            _Label1.Name = "_Label1";
            _Label1.Size = new System.Drawing.Size(71, 20);
            _Label1.TabIndex = 0;
            _Label1.Text = "Longitude:";
            // 
            // _txtLongitudeDegs
            // 
            _txtLongitudeDegs.Location = new System.Drawing.Point(88, 22);
            _txtLongitudeDegs.MaxLength = 3;
            _txtLongitudeDegs.Name = "_txtLongitudeDegs";
            _txtLongitudeDegs.Size = new System.Drawing.Size(37, 22);
            _txtLongitudeDegs.TabIndex = 1;
            _txtLongitudeDegs.Text = "0";
            // 
            // _btnTest
            // 
            _btnTest.BackColor = System.Drawing.SystemColors.Control;
            _btnTest.ForeColor = System.Drawing.SystemColors.ControlText;
            _btnTest.Location = new System.Drawing.Point(809, 586);
            _btnTest.Name = "_btnTest";
            _btnTest.Size = new System.Drawing.Size(84, 42);
            _btnTest.TabIndex = 40;
            _btnTest.TabStop = false;
            _btnTest.Text = "&Test";
            _ToolTip1.SetToolTip(_btnTest, "Reset screen back to today");
            _btnTest.UseVisualStyleBackColor = false;
            _btnTest.Visible = false;
            // 
            // _grdPlanets2
            // 
            _grdPlanets2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = DataGridViewTriState.False;
            _grdPlanets2.DefaultCellStyle = dataGridViewCellStyle1;
            _grdPlanets2.Location = new System.Drawing.Point(6, 6);
            _grdPlanets2.Name = "_grdPlanets2";
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _grdPlanets2.RowsDefaultCellStyle = dataGridViewCellStyle2;
            _grdPlanets2.RowTemplate.DefaultCellStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _grdPlanets2.Size = new System.Drawing.Size(769, 259);
            _grdPlanets2.TabIndex = 0;
            // 
            // _gbTodaysMoon
            // 
            _gbTodaysMoon.BackColor = System.Drawing.SystemColors.Control;
            _gbTodaysMoon.Controls.Add(_Label8);
            _gbTodaysMoon.Controls.Add(_Label2);
            _gbTodaysMoon.Controls.Add(_Label23);
            _gbTodaysMoon.Controls.Add(_txtMoonAge);
            _gbTodaysMoon.Controls.Add(_Label26);
            _gbTodaysMoon.Controls.Add(_txtMoonRiseSetAzMsg);
            _gbTodaysMoon.Controls.Add(_Label13);
            _gbTodaysMoon.Controls.Add(_pbMoonAltAz);
            _gbTodaysMoon.Controls.Add(_txtMoonPhase);
            _gbTodaysMoon.Controls.Add(_Label9);
            _gbTodaysMoon.Controls.Add(_txtMoonMsg);
            _gbTodaysMoon.Controls.Add(_txtMoonRiseSetMsg);
            _gbTodaysMoon.ForeColor = System.Drawing.SystemColors.ControlText;
            _gbTodaysMoon.Location = new System.Drawing.Point(809, 234);
            _gbTodaysMoon.Name = "_gbTodaysMoon";
            _gbTodaysMoon.Size = new System.Drawing.Size(193, 278);
            _gbTodaysMoon.TabIndex = 7;
            _gbTodaysMoon.TabStop = false;
            _gbTodaysMoon.Text = "Moon";
            // 
            // _Label8
            // 
            _Label8.BackColor = System.Drawing.SystemColors.Control;
            _Label8.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label8.Location = new System.Drawing.Point(8, 74);
            _Label8.Name = "_Label8";
            _Label8.Size = new System.Drawing.Size(26, 21);
            _Label8.TabIndex = 55;
            _Label8.Text = "Az:";
            // 
            // _Label2
            // 
            _Label2.BackColor = System.Drawing.SystemColors.Control;
            _Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label2.Location = new System.Drawing.Point(8, 49);
            _Label2.Name = "_Label2";
            _Label2.Size = new System.Drawing.Size(26, 21);
            _Label2.TabIndex = 54;
            _Label2.Text = "LT:";
            // 
            // _Label23
            // 
            _Label23.BackColor = System.Drawing.SystemColors.Control;
            _Label23.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label23.Location = new System.Drawing.Point(3, 251);
            _Label23.Name = "_Label23";
            _Label23.Size = new System.Drawing.Size(184, 21);
            _Label23.TabIndex = 53;
            _Label23.Text = "Centred on midnight Local";
            _Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // _txtMoonAge
            // 
            _txtMoonAge.Location = new System.Drawing.Point(136, 103);
            _txtMoonAge.Name = "_txtMoonAge";
            _txtMoonAge.ReadOnly = true;
            _txtMoonAge.Size = new System.Drawing.Size(42, 22);
            _txtMoonAge.TabIndex = 12;
            // 
            // _Label26
            // 
            _Label26.BackColor = System.Drawing.SystemColors.Control;
            _Label26.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label26.Location = new System.Drawing.Point(103, 106);
            _Label26.Name = "_Label26";
            _Label26.Size = new System.Drawing.Size(43, 21);
            _Label26.TabIndex = 11;
            _Label26.Text = "Age:";
            // 
            // _txtMoonRiseSetAzMsg
            // 
            _txtMoonRiseSetAzMsg.Location = new System.Drawing.Point(40, 71);
            _txtMoonRiseSetAzMsg.Name = "_txtMoonRiseSetAzMsg";
            _txtMoonRiseSetAzMsg.ReadOnly = true;
            _txtMoonRiseSetAzMsg.Size = new System.Drawing.Size(143, 22);
            _txtMoonRiseSetAzMsg.TabIndex = 4;
            // 
            // _Label13
            // 
            _Label13.BackColor = System.Drawing.SystemColors.Control;
            _Label13.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label13.Location = new System.Drawing.Point(17, 148);
            _Label13.Name = "_Label13";
            _Label13.Size = new System.Drawing.Size(154, 21);
            _Label13.TabIndex = 13;
            _Label13.Text = "Moon Alt / Az for 24 Hrs";
            // 
            // _pbMoonAltAz
            // 
            _pbMoonAltAz.Location = new System.Drawing.Point(3, 169);
            _pbMoonAltAz.Name = "_pbMoonAltAz";
            _pbMoonAltAz.Size = new System.Drawing.Size(184, 79);
            _pbMoonAltAz.TabIndex = 45;
            _pbMoonAltAz.TabStop = false;
            // 
            // _txtMoonPhase
            // 
            _txtMoonPhase.Location = new System.Drawing.Point(55, 103);
            _txtMoonPhase.Name = "_txtMoonPhase";
            _txtMoonPhase.ReadOnly = true;
            _txtMoonPhase.Size = new System.Drawing.Size(42, 22);
            _txtMoonPhase.TabIndex = 10;
            // 
            // _Label9
            // 
            _Label9.BackColor = System.Drawing.SystemColors.Control;
            _Label9.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label9.Location = new System.Drawing.Point(6, 106);
            _Label9.Name = "_Label9";
            _Label9.Size = new System.Drawing.Size(47, 21);
            _Label9.TabIndex = 9;
            _Label9.Text = "Phase:";
            // 
            // _txtMoonMsg
            // 
            _txtMoonMsg.Location = new System.Drawing.Point(6, 21);
            _txtMoonMsg.Name = "_txtMoonMsg";
            _txtMoonMsg.ReadOnly = true;
            _txtMoonMsg.Size = new System.Drawing.Size(177, 22);
            _txtMoonMsg.TabIndex = 0;
            // 
            // _txtMoonRiseSetMsg
            // 
            _txtMoonRiseSetMsg.Location = new System.Drawing.Point(40, 46);
            _txtMoonRiseSetMsg.Name = "_txtMoonRiseSetMsg";
            _txtMoonRiseSetMsg.ReadOnly = true;
            _txtMoonRiseSetMsg.Size = new System.Drawing.Size(143, 22);
            _txtMoonRiseSetMsg.TabIndex = 2;
            // 
            // _GroupBox2
            // 
            _GroupBox2.Controls.Add(_txtLatitudeSecs);
            _GroupBox2.Controls.Add(_txtLatitudeMins);
            _GroupBox2.Controls.Add(_cbLatNorthSouth);
            _GroupBox2.Controls.Add(_txtLongitudeSecs);
            _GroupBox2.Controls.Add(_txtLongitudeMins);
            _GroupBox2.Controls.Add(_cbLongEastWest);
            _GroupBox2.Controls.Add(_Label7);
            _GroupBox2.Controls.Add(_txtLongitudeDegs);
            _GroupBox2.Controls.Add(_txtLatitudeDegs);
            _GroupBox2.Controls.Add(_Label1);
            _GroupBox2.Location = new System.Drawing.Point(573, 29);
            _GroupBox2.Name = "_GroupBox2";
            _GroupBox2.Size = new System.Drawing.Size(304, 90);
            _GroupBox2.TabIndex = 1;
            _GroupBox2.TabStop = false;
            _GroupBox2.Text = "Location (Degs, Mins, Secs)";
            // 
            // _txtLatitudeSecs
            // 
            _txtLatitudeSecs.Location = new System.Drawing.Point(168, 53);
            _txtLatitudeSecs.MaxLength = 2;
            _txtLatitudeSecs.Name = "_txtLatitudeSecs";
            _txtLatitudeSecs.Size = new System.Drawing.Size(37, 22);
            _txtLatitudeSecs.TabIndex = 8;
            _txtLatitudeSecs.Text = "0";
            // 
            // _txtLatitudeMins
            // 
            _txtLatitudeMins.Location = new System.Drawing.Point(128, 53);
            _txtLatitudeMins.MaxLength = 2;
            _txtLatitudeMins.Name = "_txtLatitudeMins";
            _txtLatitudeMins.Size = new System.Drawing.Size(37, 22);
            _txtLatitudeMins.TabIndex = 7;
            _txtLatitudeMins.Text = "0";
            // 
            // _cbLatNorthSouth
            // 
            _cbLatNorthSouth.AutoCompleteCustomSource.AddRange(new string[] { "North", "South" });
            _cbLatNorthSouth.FormattingEnabled = true;
            _cbLatNorthSouth.Items.AddRange(new object[] { "North", "South" });
            _cbLatNorthSouth.Location = new System.Drawing.Point(215, 53);
            _cbLatNorthSouth.Name = "_cbLatNorthSouth";
            _cbLatNorthSouth.Size = new System.Drawing.Size(70, 24);
            _cbLatNorthSouth.TabIndex = 9;
            _cbLatNorthSouth.Text = "North";
            // 
            // _txtLongitudeSecs
            // 
            _txtLongitudeSecs.Location = new System.Drawing.Point(168, 22);
            _txtLongitudeSecs.MaxLength = 2;
            _txtLongitudeSecs.Name = "_txtLongitudeSecs";
            _txtLongitudeSecs.Size = new System.Drawing.Size(37, 22);
            _txtLongitudeSecs.TabIndex = 3;
            _txtLongitudeSecs.Text = "0";
            // 
            // _txtLongitudeMins
            // 
            _txtLongitudeMins.Location = new System.Drawing.Point(128, 22);
            _txtLongitudeMins.MaxLength = 2;
            _txtLongitudeMins.Name = "_txtLongitudeMins";
            _txtLongitudeMins.Size = new System.Drawing.Size(37, 22);
            _txtLongitudeMins.TabIndex = 2;
            _txtLongitudeMins.Text = "0";
            // 
            // _GroupBox3
            // 
            _GroupBox3.Controls.Add(_Label12);
            _GroupBox3.Controls.Add(_txtLocalSiderialTime);
            _GroupBox3.Controls.Add(_txtCalcLatitude);
            _GroupBox3.Controls.Add(_txtCalcLongitude);
            _GroupBox3.Controls.Add(_Label11);
            _GroupBox3.Controls.Add(_Label10);
            _GroupBox3.Controls.Add(_cbDS);
            _GroupBox3.Controls.Add(_txtUTCTime);
            _GroupBox3.Controls.Add(_Label6);
            _GroupBox3.Controls.Add(_txtJulianDt);
            _GroupBox3.Controls.Add(_Label5);
            _GroupBox3.Controls.Add(_txtUTCDate);
            _GroupBox3.Location = new System.Drawing.Point(11, 124);
            _GroupBox3.Name = "_GroupBox3";
            _GroupBox3.Size = new System.Drawing.Size(793, 72);
            _GroupBox3.TabIndex = 3;
            _GroupBox3.TabStop = false;
            _GroupBox3.Text = "Calculated Quanta";
            // 
            // _Label12
            // 
            _Label12.AutoSize = true;
            _Label12.Location = new System.Drawing.Point(253, 48);
            _Label12.Name = "_Label12";
            _Label12.Size = new System.Drawing.Size(35, 16);
            _Label12.TabIndex = 4;
            _Label12.Text = "LST:";
            // 
            // _txtLocalSiderialTime
            // 
            _txtLocalSiderialTime.Location = new System.Drawing.Point(299, 45);
            _txtLocalSiderialTime.Name = "_txtLocalSiderialTime";
            _txtLocalSiderialTime.ReadOnly = true;
            _txtLocalSiderialTime.Size = new System.Drawing.Size(104, 22);
            _txtLocalSiderialTime.TabIndex = 6;
            // 
            // _txtCalcLatitude
            // 
            _txtCalcLatitude.Location = new System.Drawing.Point(501, 45);
            _txtCalcLatitude.MaxLength = 100;
            _txtCalcLatitude.Name = "_txtCalcLatitude";
            _txtCalcLatitude.ReadOnly = true;
            _txtCalcLatitude.Size = new System.Drawing.Size(93, 22);
            _txtCalcLatitude.TabIndex = 10;
            _txtCalcLatitude.TabStop = false;
            // 
            // _txtCalcLongitude
            // 
            _txtCalcLongitude.Location = new System.Drawing.Point(501, 19);
            _txtCalcLongitude.MaxLength = 100;
            _txtCalcLongitude.Name = "_txtCalcLongitude";
            _txtCalcLongitude.ReadOnly = true;
            _txtCalcLongitude.Size = new System.Drawing.Size(93, 22);
            _txtCalcLongitude.TabIndex = 9;
            // 
            // _Label11
            // 
            _Label11.AutoSize = true;
            _Label11.Location = new System.Drawing.Point(425, 47);
            _Label11.Name = "_Label11";
            _Label11.Size = new System.Drawing.Size(57, 16);
            _Label11.TabIndex = 8;
            _Label11.Text = "Latitude:";
            // 
            // _Label10
            // 
            _Label10.AutoSize = true;
            _Label10.Location = new System.Drawing.Point(425, 22);
            _Label10.Name = "_Label10";
            _Label10.Size = new System.Drawing.Size(69, 16);
            _Label10.TabIndex = 7;
            _Label10.Text = "Longitude:";
            // 
            // _txtUTCTime
            // 
            _txtUTCTime.Location = new System.Drawing.Point(149, 19);
            _txtUTCTime.Name = "_txtUTCTime";
            _txtUTCTime.ReadOnly = true;
            _txtUTCTime.Size = new System.Drawing.Size(62, 22);
            _txtUTCTime.TabIndex = 2;
            // 
            // _Label6
            // 
            _Label6.AutoSize = true;
            _Label6.Location = new System.Drawing.Point(251, 22);
            _Label6.Name = "_Label6";
            _Label6.Size = new System.Drawing.Size(45, 16);
            _Label6.TabIndex = 3;
            _Label6.Text = "Julian:";
            // 
            // _txtJulianDt
            // 
            _txtJulianDt.Location = new System.Drawing.Point(299, 19);
            _txtJulianDt.Name = "_txtJulianDt";
            _txtJulianDt.ReadOnly = true;
            _txtJulianDt.Size = new System.Drawing.Size(104, 22);
            _txtJulianDt.TabIndex = 5;
            // 
            // _Label5
            // 
            _Label5.AutoSize = true;
            _Label5.Location = new System.Drawing.Point(12, 22);
            _Label5.Name = "_Label5";
            _Label5.Size = new System.Drawing.Size(38, 16);
            _Label5.TabIndex = 0;
            _Label5.Text = "UTC:";
            // 
            // _txtUTCDate
            // 
            _txtUTCDate.Location = new System.Drawing.Point(57, 19);
            _txtUTCDate.Name = "_txtUTCDate";
            _txtUTCDate.ReadOnly = true;
            _txtUTCDate.Size = new System.Drawing.Size(86, 22);
            _txtUTCDate.TabIndex = 1;
            // 
            // _btnSave
            // 
            _btnSave.BackColor = System.Drawing.SystemColors.Control;
            _btnSave.ForeColor = System.Drawing.SystemColors.ControlText;
            _btnSave.Location = new System.Drawing.Point(883, 34);
            _btnSave.Name = "_btnSave";
            _btnSave.Size = new System.Drawing.Size(118, 55);
            _btnSave.TabIndex = 2;
            _btnSave.TabStop = false;
            _btnSave.Text = "Save TZ and Location &Values";
            _btnSave.UseVisualStyleBackColor = false;
            // 
            // _tcResults
            // 
            _tcResults.Controls.Add(_tpEquatorial);
            _tcResults.Controls.Add(_tpEcliptic);
            _tcResults.Controls.Add(_tpCelestial);
            _tcResults.Controls.Add(_tpMonthlyMoon);
            _tcResults.Controls.Add(_tpJupitersMoons);
            _tcResults.Location = new System.Drawing.Point(11, 202);
            _tcResults.Name = "_tcResults";
            _tcResults.SelectedIndex = 0;
            _tcResults.Size = new System.Drawing.Size(789, 458);
            _tcResults.TabIndex = 0;
            // 
            // _tpEquatorial
            // 
            _tpEquatorial.BackColor = System.Drawing.SystemColors.Control;
            _tpEquatorial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _tpEquatorial.Controls.Add(_grdPlanets2);
            _tpEquatorial.Controls.Add(_pbPlanetsAltAzGraph);
            _tpEquatorial.Location = new System.Drawing.Point(4, 25);
            _tpEquatorial.Name = "_tpEquatorial";
            _tpEquatorial.Padding = new System.Windows.Forms.Padding(3);
            _tpEquatorial.Size = new System.Drawing.Size(781, 429);
            _tpEquatorial.TabIndex = 0;
            _tpEquatorial.Text = "Geocentric Equatorial && Horizontal";
            // 
            // _pbPlanetsAltAzGraph
            // 
            _pbPlanetsAltAzGraph.Location = new System.Drawing.Point(6, 268);
            _pbPlanetsAltAzGraph.Margin = new System.Windows.Forms.Padding(0);
            _pbPlanetsAltAzGraph.Name = "_pbPlanetsAltAzGraph";
            _pbPlanetsAltAzGraph.Size = new System.Drawing.Size(769, 155);
            _pbPlanetsAltAzGraph.TabIndex = 38;
            _pbPlanetsAltAzGraph.TabStop = false;
            // 
            // _tpEcliptic
            // 
            _tpEcliptic.BackColor = System.Drawing.SystemColors.Control;
            _tpEcliptic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _tpEcliptic.Controls.Add(_grdEcliptic);
            _tpEcliptic.Controls.Add(_GroupBox4);
            _tpEcliptic.Controls.Add(_pbEcliptic);
            _tpEcliptic.Location = new System.Drawing.Point(4, 25);
            _tpEcliptic.Name = "_tpEcliptic";
            _tpEcliptic.Padding = new System.Windows.Forms.Padding(3);
            _tpEcliptic.Size = new System.Drawing.Size(781, 429);
            _tpEcliptic.TabIndex = 1;
            _tpEcliptic.Text = "Heliocentric Ecliptic";
            // 
            // _grdEcliptic
            // 
            _grdEcliptic.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _grdEcliptic.Location = new System.Drawing.Point(558, 3);
            _grdEcliptic.Name = "_grdEcliptic";
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _grdEcliptic.RowsDefaultCellStyle = dataGridViewCellStyle3;
            _grdEcliptic.RowTemplate.DefaultCellStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _grdEcliptic.Size = new System.Drawing.Size(217, 268);
            _grdEcliptic.TabIndex = 0;
            // 
            // _GroupBox4
            // 
            _GroupBox4.Controls.Add(_cbEclipticOuterPlanetsAndEarth);
            _GroupBox4.Controls.Add(_TbEclipticAnimationSpeed);
            _GroupBox4.Controls.Add(_btnEclipticAnimate);
            _GroupBox4.Controls.Add(_rbEclipticAllPlanets);
            _GroupBox4.Controls.Add(_rbEclipticOuterPlanets);
            _GroupBox4.Controls.Add(_rbEclipticInnerPlanets);
            _GroupBox4.Location = new System.Drawing.Point(557, 277);
            _GroupBox4.Name = "_GroupBox4";
            _GroupBox4.Size = new System.Drawing.Size(217, 143);
            _GroupBox4.TabIndex = 1;
            _GroupBox4.TabStop = false;
            _GroupBox4.Text = "Ecliptic Parameters";
            // 
            // _cbEclipticOuterPlanetsAndEarth
            // 
            _cbEclipticOuterPlanetsAndEarth.AutoSize = true;
            _cbEclipticOuterPlanetsAndEarth.Checked = true;
            _cbEclipticOuterPlanetsAndEarth.CheckState = System.Windows.Forms.CheckState.Checked;
            _cbEclipticOuterPlanetsAndEarth.Location = new System.Drawing.Point(120, 54);
            _cbEclipticOuterPlanetsAndEarth.Name = "_cbEclipticOuterPlanetsAndEarth";
            _cbEclipticOuterPlanetsAndEarth.Size = new System.Drawing.Size(67, 20);
            _cbEclipticOuterPlanetsAndEarth.TabIndex = 2;
            _cbEclipticOuterPlanetsAndEarth.Text = "+ Earth";
            _cbEclipticOuterPlanetsAndEarth.UseVisualStyleBackColor = true;
            // 
            // _TbEclipticAnimationSpeed
            // 
            _TbEclipticAnimationSpeed.Location = new System.Drawing.Point(127, 110);
            _TbEclipticAnimationSpeed.Maximum = 20;
            _TbEclipticAnimationSpeed.Minimum = 1;
            _TbEclipticAnimationSpeed.Name = "_TbEclipticAnimationSpeed";
            _TbEclipticAnimationSpeed.Size = new System.Drawing.Size(83, 45);
            _TbEclipticAnimationSpeed.TabIndex = 5;
            _TbEclipticAnimationSpeed.Value = 3;
            // 
            // _btnEclipticAnimate
            // 
            _btnEclipticAnimate.Location = new System.Drawing.Point(6, 111);
            _btnEclipticAnimate.Name = "_btnEclipticAnimate";
            _btnEclipticAnimate.Size = new System.Drawing.Size(116, 23);
            _btnEclipticAnimate.TabIndex = 4;
            _btnEclipticAnimate.Tag = "Start";
            _btnEclipticAnimate.Text = "Start Animation";
            _btnEclipticAnimate.UseVisualStyleBackColor = true;
            // 
            // _rbEclipticAllPlanets
            // 
            _rbEclipticAllPlanets.AutoSize = true;
            _rbEclipticAllPlanets.Location = new System.Drawing.Point(9, 78);
            _rbEclipticAllPlanets.Name = "_rbEclipticAllPlanets";
            _rbEclipticAllPlanets.Size = new System.Drawing.Size(88, 20);
            _rbEclipticAllPlanets.TabIndex = 3;
            _rbEclipticAllPlanets.TabStop = true;
            _rbEclipticAllPlanets.Text = "All Planets";
            _rbEclipticAllPlanets.UseVisualStyleBackColor = true;
            _rbEclipticAllPlanets.Visible = false;
            // 
            // _rbEclipticOuterPlanets
            // 
            _rbEclipticOuterPlanets.AutoSize = true;
            _rbEclipticOuterPlanets.Location = new System.Drawing.Point(9, 52);
            _rbEclipticOuterPlanets.Name = "_rbEclipticOuterPlanets";
            _rbEclipticOuterPlanets.Size = new System.Drawing.Size(105, 20);
            _rbEclipticOuterPlanets.TabIndex = 1;
            _rbEclipticOuterPlanets.TabStop = true;
            _rbEclipticOuterPlanets.Text = "Outer Planets";
            _rbEclipticOuterPlanets.UseVisualStyleBackColor = true;
            // 
            // _rbEclipticInnerPlanets
            // 
            _rbEclipticInnerPlanets.AutoSize = true;
            _rbEclipticInnerPlanets.Checked = true;
            _rbEclipticInnerPlanets.Location = new System.Drawing.Point(9, 26);
            _rbEclipticInnerPlanets.Name = "_rbEclipticInnerPlanets";
            _rbEclipticInnerPlanets.Size = new System.Drawing.Size(102, 20);
            _rbEclipticInnerPlanets.TabIndex = 0;
            _rbEclipticInnerPlanets.TabStop = true;
            _rbEclipticInnerPlanets.Text = "Inner Planets";
            _rbEclipticInnerPlanets.UseVisualStyleBackColor = true;
            // 
            // _pbEcliptic
            // 
            _pbEcliptic.BackColor = System.Drawing.Color.Black;
            _pbEcliptic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _pbEcliptic.Location = new System.Drawing.Point(7, 3);
            _pbEcliptic.Name = "_pbEcliptic";
            _pbEcliptic.Size = new System.Drawing.Size(545, 417);
            _pbEcliptic.TabIndex = 0;
            _pbEcliptic.TabStop = false;
            // 
            // _tpCelestial
            // 
            _tpCelestial.BackColor = System.Drawing.SystemColors.Control;
            _tpCelestial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _tpCelestial.Controls.Add(_tbCelestialEclipticAnimSpeed);
            _tpCelestial.Controls.Add(_lblCelestialEclipticCurrDate);
            _tpCelestial.Controls.Add(_btnCelestialWindow);
            _tpCelestial.Controls.Add(_btnCelestialEclipticAnimate);
            _tpCelestial.Controls.Add(_pbCelestial);
            _tpCelestial.Location = new System.Drawing.Point(4, 24);
            _tpCelestial.Name = "_tpCelestial";
            _tpCelestial.Padding = new System.Windows.Forms.Padding(3);
            _tpCelestial.Size = new System.Drawing.Size(781, 430);
            _tpCelestial.TabIndex = 2;
            _tpCelestial.Text = "Celestial Ecliptic";
            // 
            // _tbCelestialEclipticAnimSpeed
            // 
            _tbCelestialEclipticAnimSpeed.Location = new System.Drawing.Point(141, 186);
            _tbCelestialEclipticAnimSpeed.Maximum = 20;
            _tbCelestialEclipticAnimSpeed.Minimum = 1;
            _tbCelestialEclipticAnimSpeed.Name = "_tbCelestialEclipticAnimSpeed";
            _tbCelestialEclipticAnimSpeed.Size = new System.Drawing.Size(104, 45);
            _tbCelestialEclipticAnimSpeed.TabIndex = 8;
            _tbCelestialEclipticAnimSpeed.Value = 3;
            // 
            // _lblCelestialEclipticCurrDate
            // 
            _lblCelestialEclipticCurrDate.AutoSize = true;
            _lblCelestialEclipticCurrDate.Location = new System.Drawing.Point(251, 188);
            _lblCelestialEclipticCurrDate.Name = "_lblCelestialEclipticCurrDate";
            _lblCelestialEclipticCurrDate.Size = new System.Drawing.Size(0, 16);
            _lblCelestialEclipticCurrDate.TabIndex = 7;
            // 
            // _btnCelestialWindow
            // 
            _btnCelestialWindow.Location = new System.Drawing.Point(609, 186);
            _btnCelestialWindow.Name = "_btnCelestialWindow";
            _btnCelestialWindow.Size = new System.Drawing.Size(166, 28);
            _btnCelestialWindow.TabIndex = 0;
            _btnCelestialWindow.Text = "Launch in New Window";
            _btnCelestialWindow.UseVisualStyleBackColor = true;
            // 
            // _btnCelestialEclipticAnimate
            // 
            _btnCelestialEclipticAnimate.Location = new System.Drawing.Point(7, 186);
            _btnCelestialEclipticAnimate.Name = "_btnCelestialEclipticAnimate";
            _btnCelestialEclipticAnimate.Size = new System.Drawing.Size(116, 28);
            _btnCelestialEclipticAnimate.TabIndex = 5;
            _btnCelestialEclipticAnimate.Tag = "Start";
            _btnCelestialEclipticAnimate.Text = "Start Animation";
            _btnCelestialEclipticAnimate.UseVisualStyleBackColor = true;
            // 
            // _pbCelestial
            // 
            _pbCelestial.BackColor = System.Drawing.Color.Black;
            _pbCelestial.Image = (System.Drawing.Image)resources.GetObject("_pbCelestial.Image");
            _pbCelestial.Location = new System.Drawing.Point(7, 6);
            _pbCelestial.Name = "_pbCelestial";
            _pbCelestial.Size = new System.Drawing.Size(768, 179);
            _pbCelestial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _pbCelestial.TabIndex = 1;
            _pbCelestial.TabStop = false;
            // 
            // _tpMonthlyMoon
            // 
            _tpMonthlyMoon.BackColor = System.Drawing.SystemColors.Control;
            _tpMonthlyMoon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _tpMonthlyMoon.Controls.Add(_lblMonthlyMoonTitle);
            _tpMonthlyMoon.Controls.Add(_FrameMoon);
            _tpMonthlyMoon.Controls.Add(_txtLabel_30);
            _tpMonthlyMoon.Controls.Add(_txtLabel_29);
            _tpMonthlyMoon.Controls.Add(_txtLabel_28);
            _tpMonthlyMoon.Controls.Add(_txtLabel_27);
            _tpMonthlyMoon.Controls.Add(_txtLabel_26);
            _tpMonthlyMoon.Controls.Add(_txtLabel_25);
            _tpMonthlyMoon.Controls.Add(_txtLabel_24);
            _tpMonthlyMoon.Controls.Add(_txtLabel_23);
            _tpMonthlyMoon.Controls.Add(_txtLabel_22);
            _tpMonthlyMoon.Controls.Add(_txtLabel_21);
            _tpMonthlyMoon.Controls.Add(_txtLabel_20);
            _tpMonthlyMoon.Controls.Add(_txtLabel_19);
            _tpMonthlyMoon.Controls.Add(_txtLabel_18);
            _tpMonthlyMoon.Controls.Add(_txtLabel_17);
            _tpMonthlyMoon.Controls.Add(_txtLabel_16);
            _tpMonthlyMoon.Controls.Add(_txtLabel_15);
            _tpMonthlyMoon.Controls.Add(_txtLabel_14);
            _tpMonthlyMoon.Controls.Add(_txtLabel_13);
            _tpMonthlyMoon.Controls.Add(_txtLabel_12);
            _tpMonthlyMoon.Controls.Add(_txtLabel_11);
            _tpMonthlyMoon.Controls.Add(_txtLabel_10);
            _tpMonthlyMoon.Controls.Add(_txtLabel_9);
            _tpMonthlyMoon.Controls.Add(_txtLabel_8);
            _tpMonthlyMoon.Controls.Add(_txtLabel_7);
            _tpMonthlyMoon.Controls.Add(_txtLabel_6);
            _tpMonthlyMoon.Controls.Add(_txtLabel_5);
            _tpMonthlyMoon.Controls.Add(_txtLabel_4);
            _tpMonthlyMoon.Controls.Add(_txtLabel_3);
            _tpMonthlyMoon.Controls.Add(_txtLabel_2);
            _tpMonthlyMoon.Controls.Add(_txtLabel_1);
            _tpMonthlyMoon.Controls.Add(_txtLabel_0);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_0);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_30);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_29);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_28);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_27);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_26);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_25);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_24);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_23);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_22);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_21);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_20);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_19);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_18);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_17);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_16);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_15);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_14);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_13);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_12);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_11);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_10);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_9);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_8);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_7);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_6);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_5);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_4);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_3);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_2);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_1);
            _tpMonthlyMoon.Location = new System.Drawing.Point(4, 24);
            _tpMonthlyMoon.Name = "_tpMonthlyMoon";
            _tpMonthlyMoon.Size = new System.Drawing.Size(781, 430);
            _tpMonthlyMoon.TabIndex = 3;
            _tpMonthlyMoon.Text = "Monthly Moon";
            // 
            // _lblMonthlyMoonTitle
            // 
            _lblMonthlyMoonTitle.AutoSize = true;
            _lblMonthlyMoonTitle.Location = new System.Drawing.Point(4, 8);
            _lblMonthlyMoonTitle.Name = "_lblMonthlyMoonTitle";
            _lblMonthlyMoonTitle.Size = new System.Drawing.Size(177, 16);
            _lblMonthlyMoonTitle.TabIndex = 164;
            _lblMonthlyMoonTitle.Text = "Moon Data for MMMM YYYY";
            // 
            // _FrameMoon
            // 
            _FrameMoon.BackColor = System.Drawing.SystemColors.Control;
            _FrameMoon.Controls.Add(_Label15);
            _FrameMoon.Controls.Add(_Label14);
            _FrameMoon.Controls.Add(_txtMonthlyMoonRiseSetAz);
            _FrameMoon.Controls.Add(_txtMonthlyMoonRiseSet);
            _FrameMoon.Controls.Add(_Label16);
            _FrameMoon.Controls.Add(_txtMonthlyMoonAge);
            _FrameMoon.Controls.Add(_txtMonthlyMoonMsg);
            _FrameMoon.Controls.Add(_txtMonthlyMoonPhase);
            _FrameMoon.Controls.Add(_Label20);
            _FrameMoon.Controls.Add(_Label21);
            _FrameMoon.Controls.Add(_Label22);
            _FrameMoon.ForeColor = System.Drawing.SystemColors.ControlText;
            _FrameMoon.Location = new System.Drawing.Point(7, 304);
            _FrameMoon.Name = "_FrameMoon";
            _FrameMoon.Size = new System.Drawing.Size(755, 86);
            _FrameMoon.TabIndex = 132;
            _FrameMoon.TabStop = false;
            _FrameMoon.Text = "Moon Data for (click on a date field above)";
            // 
            // _Label15
            // 
            _Label15.BackColor = System.Drawing.SystemColors.Control;
            _Label15.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label15.Location = new System.Drawing.Point(8, 51);
            _Label15.Name = "_Label15";
            _Label15.Size = new System.Drawing.Size(60, 18);
            _Label15.TabIndex = 73;
            _Label15.Text = "Azimuth:";
            // 
            // _Label14
            // 
            _Label14.BackColor = System.Drawing.SystemColors.Control;
            _Label14.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label14.Location = new System.Drawing.Point(8, 24);
            _Label14.Name = "_Label14";
            _Label14.Size = new System.Drawing.Size(50, 18);
            _Label14.TabIndex = 72;
            _Label14.Text = "Times:";
            // 
            // _txtMonthlyMoonRiseSetAz
            // 
            _txtMonthlyMoonRiseSetAz.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonRiseSetAz.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonRiseSetAz.Location = new System.Drawing.Point(67, 50);
            _txtMonthlyMoonRiseSetAz.Multiline = true;
            _txtMonthlyMoonRiseSetAz.Name = "_txtMonthlyMoonRiseSetAz";
            _txtMonthlyMoonRiseSetAz.ReadOnly = true;
            _txtMonthlyMoonRiseSetAz.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonRiseSetAz.TabIndex = 71;
            _txtMonthlyMoonRiseSetAz.TabStop = false;
            // 
            // _txtMonthlyMoonRiseSet
            // 
            _txtMonthlyMoonRiseSet.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonRiseSet.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonRiseSet.Location = new System.Drawing.Point(67, 23);
            _txtMonthlyMoonRiseSet.Multiline = true;
            _txtMonthlyMoonRiseSet.Name = "_txtMonthlyMoonRiseSet";
            _txtMonthlyMoonRiseSet.ReadOnly = true;
            _txtMonthlyMoonRiseSet.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonRiseSet.TabIndex = 70;
            _txtMonthlyMoonRiseSet.TabStop = false;
            // 
            // _Label16
            // 
            _Label16.BackColor = System.Drawing.SystemColors.Control;
            _Label16.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label16.Location = new System.Drawing.Point(435, 23);
            _Label16.Name = "_Label16";
            _Label16.Size = new System.Drawing.Size(48, 16);
            _Label16.TabIndex = 60;
            _Label16.Text = "Notes";
            // 
            // _txtMonthlyMoonAge
            // 
            _txtMonthlyMoonAge.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonAge.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonAge.Location = new System.Drawing.Point(330, 23);
            _txtMonthlyMoonAge.Name = "_txtMonthlyMoonAge";
            _txtMonthlyMoonAge.ReadOnly = true;
            _txtMonthlyMoonAge.Size = new System.Drawing.Size(46, 22);
            _txtMonthlyMoonAge.TabIndex = 69;
            _txtMonthlyMoonAge.TabStop = false;
            // 
            // _txtMonthlyMoonMsg
            // 
            _txtMonthlyMoonMsg.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonMsg.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonMsg.Location = new System.Drawing.Point(486, 22);
            _txtMonthlyMoonMsg.Multiline = true;
            _txtMonthlyMoonMsg.Name = "_txtMonthlyMoonMsg";
            _txtMonthlyMoonMsg.ReadOnly = true;
            _txtMonthlyMoonMsg.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonMsg.TabIndex = 53;
            _txtMonthlyMoonMsg.TabStop = false;
            // 
            // _txtMonthlyMoonPhase
            // 
            _txtMonthlyMoonPhase.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonPhase.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonPhase.Location = new System.Drawing.Point(330, 51);
            _txtMonthlyMoonPhase.Name = "_txtMonthlyMoonPhase";
            _txtMonthlyMoonPhase.ReadOnly = true;
            _txtMonthlyMoonPhase.Size = new System.Drawing.Size(48, 22);
            _txtMonthlyMoonPhase.TabIndex = 51;
            _txtMonthlyMoonPhase.TabStop = false;
            // 
            // _Label20
            // 
            _Label20.BackColor = System.Drawing.SystemColors.Control;
            _Label20.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label20.Location = new System.Drawing.Point(283, 23);
            _Label20.Name = "_Label20";
            _Label20.Size = new System.Drawing.Size(39, 18);
            _Label20.TabIndex = 64;
            _Label20.Text = "Age:";
            // 
            // _Label21
            // 
            _Label21.BackColor = System.Drawing.SystemColors.Control;
            _Label21.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label21.Location = new System.Drawing.Point(376, 23);
            _Label21.Name = "_Label21";
            _Label21.Size = new System.Drawing.Size(38, 18);
            _Label21.TabIndex = 63;
            _Label21.Text = "days";
            // 
            // _Label22
            // 
            _Label22.BackColor = System.Drawing.SystemColors.Control;
            _Label22.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label22.Location = new System.Drawing.Point(272, 54);
            _Label22.Name = "_Label22";
            _Label22.Size = new System.Drawing.Size(50, 18);
            _Label22.TabIndex = 62;
            _Label22.Text = "Phase:";
            // 
            // _txtLabel_30
            // 
            _txtLabel_30.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_30.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_30.Location = new System.Drawing.Point(485, 194);
            _txtLabel_30.Name = "_txtLabel_30";
            _txtLabel_30.ReadOnly = true;
            _txtLabel_30.Size = new System.Drawing.Size(57, 22);
            _txtLabel_30.TabIndex = 131;
            // 
            // _txtLabel_29
            // 
            _txtLabel_29.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_29.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_29.Location = new System.Drawing.Point(425, 194);
            _txtLabel_29.Name = "_txtLabel_29";
            _txtLabel_29.ReadOnly = true;
            _txtLabel_29.Size = new System.Drawing.Size(57, 22);
            _txtLabel_29.TabIndex = 130;
            // 
            // _txtLabel_28
            // 
            _txtLabel_28.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_28.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_28.Location = new System.Drawing.Point(365, 194);
            _txtLabel_28.Name = "_txtLabel_28";
            _txtLabel_28.ReadOnly = true;
            _txtLabel_28.Size = new System.Drawing.Size(57, 22);
            _txtLabel_28.TabIndex = 129;
            // 
            // _txtLabel_27
            // 
            _txtLabel_27.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_27.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_27.Location = new System.Drawing.Point(305, 194);
            _txtLabel_27.Name = "_txtLabel_27";
            _txtLabel_27.ReadOnly = true;
            _txtLabel_27.Size = new System.Drawing.Size(57, 22);
            _txtLabel_27.TabIndex = 128;
            // 
            // _txtLabel_26
            // 
            _txtLabel_26.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_26.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_26.Location = new System.Drawing.Point(245, 194);
            _txtLabel_26.Name = "_txtLabel_26";
            _txtLabel_26.ReadOnly = true;
            _txtLabel_26.Size = new System.Drawing.Size(57, 22);
            _txtLabel_26.TabIndex = 127;
            // 
            // _txtLabel_25
            // 
            _txtLabel_25.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_25.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_25.Location = new System.Drawing.Point(185, 194);
            _txtLabel_25.Name = "_txtLabel_25";
            _txtLabel_25.ReadOnly = true;
            _txtLabel_25.Size = new System.Drawing.Size(57, 22);
            _txtLabel_25.TabIndex = 126;
            // 
            // _txtLabel_24
            // 
            _txtLabel_24.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_24.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_24.Location = new System.Drawing.Point(125, 194);
            _txtLabel_24.Name = "_txtLabel_24";
            _txtLabel_24.ReadOnly = true;
            _txtLabel_24.Size = new System.Drawing.Size(57, 22);
            _txtLabel_24.TabIndex = 125;
            // 
            // _txtLabel_23
            // 
            _txtLabel_23.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_23.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_23.Location = new System.Drawing.Point(65, 194);
            _txtLabel_23.Name = "_txtLabel_23";
            _txtLabel_23.ReadOnly = true;
            _txtLabel_23.Size = new System.Drawing.Size(57, 22);
            _txtLabel_23.TabIndex = 124;
            // 
            // _txtLabel_22
            // 
            _txtLabel_22.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_22.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_22.Location = new System.Drawing.Point(5, 194);
            _txtLabel_22.Name = "_txtLabel_22";
            _txtLabel_22.ReadOnly = true;
            _txtLabel_22.Size = new System.Drawing.Size(57, 22);
            _txtLabel_22.TabIndex = 123;
            // 
            // _txtLabel_21
            // 
            _txtLabel_21.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_21.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_21.Location = new System.Drawing.Point(605, 111);
            _txtLabel_21.Name = "_txtLabel_21";
            _txtLabel_21.ReadOnly = true;
            _txtLabel_21.Size = new System.Drawing.Size(57, 22);
            _txtLabel_21.TabIndex = 122;
            // 
            // _txtLabel_20
            // 
            _txtLabel_20.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_20.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_20.Location = new System.Drawing.Point(545, 111);
            _txtLabel_20.Name = "_txtLabel_20";
            _txtLabel_20.ReadOnly = true;
            _txtLabel_20.Size = new System.Drawing.Size(57, 22);
            _txtLabel_20.TabIndex = 121;
            // 
            // _txtLabel_19
            // 
            _txtLabel_19.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_19.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_19.Location = new System.Drawing.Point(485, 111);
            _txtLabel_19.Name = "_txtLabel_19";
            _txtLabel_19.ReadOnly = true;
            _txtLabel_19.Size = new System.Drawing.Size(57, 22);
            _txtLabel_19.TabIndex = 120;
            // 
            // _txtLabel_18
            // 
            _txtLabel_18.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_18.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_18.Location = new System.Drawing.Point(425, 111);
            _txtLabel_18.Name = "_txtLabel_18";
            _txtLabel_18.ReadOnly = true;
            _txtLabel_18.Size = new System.Drawing.Size(57, 22);
            _txtLabel_18.TabIndex = 119;
            // 
            // _txtLabel_17
            // 
            _txtLabel_17.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_17.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_17.Location = new System.Drawing.Point(365, 111);
            _txtLabel_17.Name = "_txtLabel_17";
            _txtLabel_17.ReadOnly = true;
            _txtLabel_17.Size = new System.Drawing.Size(57, 22);
            _txtLabel_17.TabIndex = 118;
            // 
            // _txtLabel_16
            // 
            _txtLabel_16.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_16.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_16.Location = new System.Drawing.Point(305, 111);
            _txtLabel_16.Name = "_txtLabel_16";
            _txtLabel_16.ReadOnly = true;
            _txtLabel_16.Size = new System.Drawing.Size(57, 22);
            _txtLabel_16.TabIndex = 117;
            // 
            // _txtLabel_15
            // 
            _txtLabel_15.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_15.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_15.Location = new System.Drawing.Point(245, 111);
            _txtLabel_15.Name = "_txtLabel_15";
            _txtLabel_15.ReadOnly = true;
            _txtLabel_15.Size = new System.Drawing.Size(57, 22);
            _txtLabel_15.TabIndex = 116;
            // 
            // _txtLabel_14
            // 
            _txtLabel_14.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_14.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_14.Location = new System.Drawing.Point(185, 111);
            _txtLabel_14.Name = "_txtLabel_14";
            _txtLabel_14.ReadOnly = true;
            _txtLabel_14.Size = new System.Drawing.Size(57, 22);
            _txtLabel_14.TabIndex = 115;
            // 
            // _txtLabel_13
            // 
            _txtLabel_13.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_13.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_13.Location = new System.Drawing.Point(125, 111);
            _txtLabel_13.Name = "_txtLabel_13";
            _txtLabel_13.ReadOnly = true;
            _txtLabel_13.Size = new System.Drawing.Size(57, 22);
            _txtLabel_13.TabIndex = 114;
            // 
            // _txtLabel_12
            // 
            _txtLabel_12.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_12.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_12.Location = new System.Drawing.Point(65, 111);
            _txtLabel_12.Name = "_txtLabel_12";
            _txtLabel_12.ReadOnly = true;
            _txtLabel_12.Size = new System.Drawing.Size(57, 22);
            _txtLabel_12.TabIndex = 113;
            // 
            // _txtLabel_11
            // 
            _txtLabel_11.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_11.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_11.Location = new System.Drawing.Point(5, 111);
            _txtLabel_11.Name = "_txtLabel_11";
            _txtLabel_11.ReadOnly = true;
            _txtLabel_11.Size = new System.Drawing.Size(57, 22);
            _txtLabel_11.TabIndex = 112;
            // 
            // _txtLabel_10
            // 
            _txtLabel_10.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_10.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_10.Location = new System.Drawing.Point(605, 33);
            _txtLabel_10.Name = "_txtLabel_10";
            _txtLabel_10.ReadOnly = true;
            _txtLabel_10.Size = new System.Drawing.Size(57, 22);
            _txtLabel_10.TabIndex = 111;
            // 
            // _txtLabel_9
            // 
            _txtLabel_9.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_9.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_9.Location = new System.Drawing.Point(545, 33);
            _txtLabel_9.Name = "_txtLabel_9";
            _txtLabel_9.ReadOnly = true;
            _txtLabel_9.Size = new System.Drawing.Size(57, 22);
            _txtLabel_9.TabIndex = 110;
            // 
            // _txtLabel_8
            // 
            _txtLabel_8.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_8.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_8.Location = new System.Drawing.Point(485, 33);
            _txtLabel_8.Name = "_txtLabel_8";
            _txtLabel_8.ReadOnly = true;
            _txtLabel_8.Size = new System.Drawing.Size(57, 22);
            _txtLabel_8.TabIndex = 109;
            // 
            // _txtLabel_7
            // 
            _txtLabel_7.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_7.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_7.Location = new System.Drawing.Point(425, 33);
            _txtLabel_7.Name = "_txtLabel_7";
            _txtLabel_7.ReadOnly = true;
            _txtLabel_7.Size = new System.Drawing.Size(57, 22);
            _txtLabel_7.TabIndex = 108;
            // 
            // _txtLabel_6
            // 
            _txtLabel_6.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_6.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_6.Location = new System.Drawing.Point(365, 33);
            _txtLabel_6.Name = "_txtLabel_6";
            _txtLabel_6.ReadOnly = true;
            _txtLabel_6.Size = new System.Drawing.Size(57, 22);
            _txtLabel_6.TabIndex = 107;
            // 
            // _txtLabel_5
            // 
            _txtLabel_5.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_5.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_5.Location = new System.Drawing.Point(305, 33);
            _txtLabel_5.Name = "_txtLabel_5";
            _txtLabel_5.ReadOnly = true;
            _txtLabel_5.Size = new System.Drawing.Size(57, 22);
            _txtLabel_5.TabIndex = 106;
            // 
            // _txtLabel_4
            // 
            _txtLabel_4.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_4.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_4.Location = new System.Drawing.Point(245, 33);
            _txtLabel_4.Name = "_txtLabel_4";
            _txtLabel_4.ReadOnly = true;
            _txtLabel_4.Size = new System.Drawing.Size(57, 22);
            _txtLabel_4.TabIndex = 105;
            // 
            // _txtLabel_3
            // 
            _txtLabel_3.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_3.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_3.Location = new System.Drawing.Point(185, 33);
            _txtLabel_3.Name = "_txtLabel_3";
            _txtLabel_3.ReadOnly = true;
            _txtLabel_3.Size = new System.Drawing.Size(57, 22);
            _txtLabel_3.TabIndex = 104;
            // 
            // _txtLabel_2
            // 
            _txtLabel_2.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_2.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_2.Location = new System.Drawing.Point(125, 33);
            _txtLabel_2.Name = "_txtLabel_2";
            _txtLabel_2.ReadOnly = true;
            _txtLabel_2.Size = new System.Drawing.Size(57, 22);
            _txtLabel_2.TabIndex = 103;
            // 
            // _txtLabel_1
            // 
            _txtLabel_1.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_1.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_1.Location = new System.Drawing.Point(65, 33);
            _txtLabel_1.Name = "_txtLabel_1";
            _txtLabel_1.ReadOnly = true;
            _txtLabel_1.Size = new System.Drawing.Size(57, 22);
            _txtLabel_1.TabIndex = 102;
            // 
            // _txtLabel_0
            // 
            _txtLabel_0.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_0.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_0.Location = new System.Drawing.Point(5, 33);
            _txtLabel_0.Name = "_txtLabel_0";
            _txtLabel_0.ReadOnly = true;
            _txtLabel_0.Size = new System.Drawing.Size(57, 22);
            _txtLabel_0.TabIndex = 101;
            // 
            // _ImgPhase_0
            // 
            _ImgPhase_0.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_0.Location = new System.Drawing.Point(5, 52);
            _ImgPhase_0.Name = "_ImgPhase_0";
            _ImgPhase_0.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_0.TabIndex = 133;
            _ImgPhase_0.TabStop = false;
            // 
            // _ImgPhase_30
            // 
            _ImgPhase_30.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_30.Location = new System.Drawing.Point(485, 213);
            _ImgPhase_30.Name = "_ImgPhase_30";
            _ImgPhase_30.Size = new System.Drawing.Size(58, 57);
            _ImgPhase_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_30.TabIndex = 134;
            _ImgPhase_30.TabStop = false;
            // 
            // _ImgPhase_29
            // 
            _ImgPhase_29.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_29.Location = new System.Drawing.Point(425, 213);
            _ImgPhase_29.Name = "_ImgPhase_29";
            _ImgPhase_29.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_29.TabIndex = 135;
            _ImgPhase_29.TabStop = false;
            // 
            // _ImgPhase_28
            // 
            _ImgPhase_28.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_28.Location = new System.Drawing.Point(365, 213);
            _ImgPhase_28.Name = "_ImgPhase_28";
            _ImgPhase_28.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_28.TabIndex = 136;
            _ImgPhase_28.TabStop = false;
            // 
            // _ImgPhase_27
            // 
            _ImgPhase_27.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_27.Location = new System.Drawing.Point(305, 213);
            _ImgPhase_27.Name = "_ImgPhase_27";
            _ImgPhase_27.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_27.TabIndex = 137;
            _ImgPhase_27.TabStop = false;
            // 
            // _ImgPhase_26
            // 
            _ImgPhase_26.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_26.Location = new System.Drawing.Point(245, 213);
            _ImgPhase_26.Name = "_ImgPhase_26";
            _ImgPhase_26.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_26.TabIndex = 138;
            _ImgPhase_26.TabStop = false;
            // 
            // _ImgPhase_25
            // 
            _ImgPhase_25.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_25.Location = new System.Drawing.Point(185, 213);
            _ImgPhase_25.Name = "_ImgPhase_25";
            _ImgPhase_25.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_25.TabIndex = 139;
            _ImgPhase_25.TabStop = false;
            // 
            // _ImgPhase_24
            // 
            _ImgPhase_24.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_24.Location = new System.Drawing.Point(125, 213);
            _ImgPhase_24.Name = "_ImgPhase_24";
            _ImgPhase_24.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_24.TabIndex = 140;
            _ImgPhase_24.TabStop = false;
            // 
            // _ImgPhase_23
            // 
            _ImgPhase_23.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_23.Location = new System.Drawing.Point(65, 213);
            _ImgPhase_23.Name = "_ImgPhase_23";
            _ImgPhase_23.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_23.TabIndex = 141;
            _ImgPhase_23.TabStop = false;
            // 
            // _ImgPhase_22
            // 
            _ImgPhase_22.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_22.Location = new System.Drawing.Point(5, 213);
            _ImgPhase_22.Name = "_ImgPhase_22";
            _ImgPhase_22.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_22.TabIndex = 142;
            _ImgPhase_22.TabStop = false;
            // 
            // _ImgPhase_21
            // 
            _ImgPhase_21.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_21.Location = new System.Drawing.Point(605, 130);
            _ImgPhase_21.Name = "_ImgPhase_21";
            _ImgPhase_21.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_21.TabIndex = 143;
            _ImgPhase_21.TabStop = false;
            // 
            // _ImgPhase_20
            // 
            _ImgPhase_20.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_20.Location = new System.Drawing.Point(545, 130);
            _ImgPhase_20.Name = "_ImgPhase_20";
            _ImgPhase_20.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_20.TabIndex = 144;
            _ImgPhase_20.TabStop = false;
            // 
            // _ImgPhase_19
            // 
            _ImgPhase_19.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_19.Location = new System.Drawing.Point(485, 130);
            _ImgPhase_19.Name = "_ImgPhase_19";
            _ImgPhase_19.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_19.TabIndex = 145;
            _ImgPhase_19.TabStop = false;
            // 
            // _ImgPhase_18
            // 
            _ImgPhase_18.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_18.Location = new System.Drawing.Point(425, 130);
            _ImgPhase_18.Name = "_ImgPhase_18";
            _ImgPhase_18.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_18.TabIndex = 146;
            _ImgPhase_18.TabStop = false;
            // 
            // _ImgPhase_17
            // 
            _ImgPhase_17.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_17.Location = new System.Drawing.Point(365, 130);
            _ImgPhase_17.Name = "_ImgPhase_17";
            _ImgPhase_17.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_17.TabIndex = 147;
            _ImgPhase_17.TabStop = false;
            // 
            // _ImgPhase_16
            // 
            _ImgPhase_16.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_16.Location = new System.Drawing.Point(305, 130);
            _ImgPhase_16.Name = "_ImgPhase_16";
            _ImgPhase_16.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_16.TabIndex = 148;
            _ImgPhase_16.TabStop = false;
            // 
            // _ImgPhase_15
            // 
            _ImgPhase_15.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_15.Location = new System.Drawing.Point(245, 130);
            _ImgPhase_15.Name = "_ImgPhase_15";
            _ImgPhase_15.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_15.TabIndex = 149;
            _ImgPhase_15.TabStop = false;
            // 
            // _ImgPhase_14
            // 
            _ImgPhase_14.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_14.Location = new System.Drawing.Point(185, 130);
            _ImgPhase_14.Name = "_ImgPhase_14";
            _ImgPhase_14.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_14.TabIndex = 150;
            _ImgPhase_14.TabStop = false;
            // 
            // _ImgPhase_13
            // 
            _ImgPhase_13.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_13.Location = new System.Drawing.Point(125, 130);
            _ImgPhase_13.Name = "_ImgPhase_13";
            _ImgPhase_13.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_13.TabIndex = 151;
            _ImgPhase_13.TabStop = false;
            // 
            // _ImgPhase_12
            // 
            _ImgPhase_12.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_12.Location = new System.Drawing.Point(65, 130);
            _ImgPhase_12.Name = "_ImgPhase_12";
            _ImgPhase_12.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_12.TabIndex = 152;
            _ImgPhase_12.TabStop = false;
            // 
            // _ImgPhase_11
            // 
            _ImgPhase_11.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_11.Location = new System.Drawing.Point(5, 130);
            _ImgPhase_11.Name = "_ImgPhase_11";
            _ImgPhase_11.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_11.TabIndex = 153;
            _ImgPhase_11.TabStop = false;
            // 
            // _ImgPhase_10
            // 
            _ImgPhase_10.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_10.Location = new System.Drawing.Point(605, 52);
            _ImgPhase_10.Name = "_ImgPhase_10";
            _ImgPhase_10.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_10.TabIndex = 154;
            _ImgPhase_10.TabStop = false;
            // 
            // _ImgPhase_9
            // 
            _ImgPhase_9.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_9.Location = new System.Drawing.Point(545, 52);
            _ImgPhase_9.Name = "_ImgPhase_9";
            _ImgPhase_9.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_9.TabIndex = 155;
            _ImgPhase_9.TabStop = false;
            // 
            // _ImgPhase_8
            // 
            _ImgPhase_8.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_8.Location = new System.Drawing.Point(485, 52);
            _ImgPhase_8.Name = "_ImgPhase_8";
            _ImgPhase_8.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_8.TabIndex = 156;
            _ImgPhase_8.TabStop = false;
            // 
            // _ImgPhase_7
            // 
            _ImgPhase_7.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_7.Location = new System.Drawing.Point(425, 52);
            _ImgPhase_7.Name = "_ImgPhase_7";
            _ImgPhase_7.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_7.TabIndex = 157;
            _ImgPhase_7.TabStop = false;
            // 
            // _ImgPhase_6
            // 
            _ImgPhase_6.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_6.Location = new System.Drawing.Point(365, 52);
            _ImgPhase_6.Name = "_ImgPhase_6";
            _ImgPhase_6.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_6.TabIndex = 158;
            _ImgPhase_6.TabStop = false;
            // 
            // _ImgPhase_5
            // 
            _ImgPhase_5.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_5.Location = new System.Drawing.Point(305, 52);
            _ImgPhase_5.Name = "_ImgPhase_5";
            _ImgPhase_5.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_5.TabIndex = 159;
            _ImgPhase_5.TabStop = false;
            // 
            // _ImgPhase_4
            // 
            _ImgPhase_4.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_4.Location = new System.Drawing.Point(245, 52);
            _ImgPhase_4.Name = "_ImgPhase_4";
            _ImgPhase_4.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_4.TabIndex = 160;
            _ImgPhase_4.TabStop = false;
            // 
            // _ImgPhase_3
            // 
            _ImgPhase_3.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_3.Location = new System.Drawing.Point(185, 52);
            _ImgPhase_3.Name = "_ImgPhase_3";
            _ImgPhase_3.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_3.TabIndex = 161;
            _ImgPhase_3.TabStop = false;
            // 
            // _ImgPhase_2
            // 
            _ImgPhase_2.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_2.Location = new System.Drawing.Point(125, 52);
            _ImgPhase_2.Name = "_ImgPhase_2";
            _ImgPhase_2.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_2.TabIndex = 162;
            _ImgPhase_2.TabStop = false;
            // 
            // _ImgPhase_1
            // 
            _ImgPhase_1.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            _ImgPhase_1.Location = new System.Drawing.Point(65, 52);
            _ImgPhase_1.Name = "_ImgPhase_1";
            _ImgPhase_1.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            _ImgPhase_1.TabIndex = 163;
            _ImgPhase_1.TabStop = false;
            // 
            // _tpJupitersMoons
            // 
            _tpJupitersMoons.BackColor = System.Drawing.SystemColors.Control;
            _tpJupitersMoons.Controls.Add(_TextBox1);
            _tpJupitersMoons.Controls.Add(_gbJUpiterView);
            _tpJupitersMoons.Controls.Add(_GridJupiterEvents);
            _tpJupitersMoons.Controls.Add(_btnJupiterAdd1Hr);
            _tpJupitersMoons.Controls.Add(_btnJupiterAdd1Min);
            _tpJupitersMoons.Controls.Add(_btnJupiterMinus1Min);
            _tpJupitersMoons.Controls.Add(_btnJupiterMinus1Hr);
            _tpJupitersMoons.Controls.Add(_Label29);
            _tpJupitersMoons.Controls.Add(_picJupitersMoons);
            _tpJupitersMoons.Controls.Add(_Label28);
            _tpJupitersMoons.Controls.Add(_txtJupiterDateLocal);
            _tpJupitersMoons.Controls.Add(_txtJupiterDateUTC);
            _tpJupitersMoons.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _tpJupitersMoons.Location = new System.Drawing.Point(4, 24);
            _tpJupitersMoons.Name = "_tpJupitersMoons";
            _tpJupitersMoons.Size = new System.Drawing.Size(781, 430);
            _tpJupitersMoons.TabIndex = 4;
            _tpJupitersMoons.Text = "Jupiters Moons";
            // 
            // _TextBox1
            // 
            _TextBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            _TextBox1.Location = new System.Drawing.Point(485, 246);
            _TextBox1.Multiline = true;
            _TextBox1.Name = "_TextBox1";
            _TextBox1.ReadOnly = true;
            _TextBox1.Size = new System.Drawing.Size(289, 77);
            _TextBox1.TabIndex = 2;
            _TextBox1.Text = resources.GetString("_TextBox1.Text");
            // 
            // _gbJUpiterView
            // 
            _gbJUpiterView.Controls.Add(_rgJupiterMirrorView);
            _gbJUpiterView.Controls.Add(_rgJupiterInvertedView);
            _gbJUpiterView.Controls.Add(_rgJupiterTerrestrialView);
            _gbJUpiterView.Location = new System.Drawing.Point(485, 197);
            _gbJUpiterView.Name = "_gbJUpiterView";
            _gbJUpiterView.Size = new System.Drawing.Size(290, 43);
            _gbJUpiterView.TabIndex = 0;
            _gbJUpiterView.TabStop = false;
            _gbJUpiterView.Text = "View";
            // 
            // _rgJupiterMirrorView
            // 
            _rgJupiterMirrorView.AutoSize = true;
            _rgJupiterMirrorView.Checked = true;
            _rgJupiterMirrorView.Location = new System.Drawing.Point(208, 16);
            _rgJupiterMirrorView.Name = "_rgJupiterMirrorView";
            _rgJupiterMirrorView.Size = new System.Drawing.Size(59, 20);
            _rgJupiterMirrorView.TabIndex = 2;
            _rgJupiterMirrorView.TabStop = true;
            _rgJupiterMirrorView.Text = "Mirror";
            _rgJupiterMirrorView.UseVisualStyleBackColor = true;
            // 
            // _rgJupiterInvertedView
            // 
            _rgJupiterInvertedView.AutoSize = true;
            _rgJupiterInvertedView.Location = new System.Drawing.Point(116, 16);
            _rgJupiterInvertedView.Name = "_rgJupiterInvertedView";
            _rgJupiterInvertedView.Size = new System.Drawing.Size(73, 20);
            _rgJupiterInvertedView.TabIndex = 1;
            _rgJupiterInvertedView.TabStop = true;
            _rgJupiterInvertedView.Text = "Inverted";
            _rgJupiterInvertedView.UseVisualStyleBackColor = true;
            // 
            // _rgJupiterTerrestrialView
            // 
            _rgJupiterTerrestrialView.AutoSize = true;
            _rgJupiterTerrestrialView.Location = new System.Drawing.Point(12, 16);
            _rgJupiterTerrestrialView.Name = "_rgJupiterTerrestrialView";
            _rgJupiterTerrestrialView.Size = new System.Drawing.Size(86, 20);
            _rgJupiterTerrestrialView.TabIndex = 0;
            _rgJupiterTerrestrialView.TabStop = true;
            _rgJupiterTerrestrialView.Text = "Terrestrial";
            _rgJupiterTerrestrialView.UseVisualStyleBackColor = true;
            // 
            // _GridJupiterEvents
            // 
            _GridJupiterEvents.AllowUserToAddRows = false;
            _GridJupiterEvents.AllowUserToDeleteRows = false;
            _GridJupiterEvents.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _GridJupiterEvents.Location = new System.Drawing.Point(11, 199);
            _GridJupiterEvents.Name = "_GridJupiterEvents";
            _GridJupiterEvents.ReadOnly = true;
            _GridJupiterEvents.Size = new System.Drawing.Size(468, 226);
            _GridJupiterEvents.TabIndex = 1;
            // 
            // _btnJupiterAdd1Hr
            // 
            _btnJupiterAdd1Hr.Location = new System.Drawing.Point(236, 7);
            _btnJupiterAdd1Hr.Name = "_btnJupiterAdd1Hr";
            _btnJupiterAdd1Hr.Size = new System.Drawing.Size(65, 23);
            _btnJupiterAdd1Hr.TabIndex = 55;
            _btnJupiterAdd1Hr.Text = "+1 Hr";
            _btnJupiterAdd1Hr.UseVisualStyleBackColor = true;
            // 
            // _btnJupiterAdd1Min
            // 
            _btnJupiterAdd1Min.Location = new System.Drawing.Point(162, 7);
            _btnJupiterAdd1Min.Name = "_btnJupiterAdd1Min";
            _btnJupiterAdd1Min.Size = new System.Drawing.Size(65, 23);
            _btnJupiterAdd1Min.TabIndex = 54;
            _btnJupiterAdd1Min.Text = "+10 Min";
            _btnJupiterAdd1Min.UseVisualStyleBackColor = true;
            // 
            // _btnJupiterMinus1Min
            // 
            _btnJupiterMinus1Min.Location = new System.Drawing.Point(88, 7);
            _btnJupiterMinus1Min.Name = "_btnJupiterMinus1Min";
            _btnJupiterMinus1Min.Size = new System.Drawing.Size(65, 23);
            _btnJupiterMinus1Min.TabIndex = 53;
            _btnJupiterMinus1Min.Text = "-10 Min";
            _btnJupiterMinus1Min.UseVisualStyleBackColor = true;
            // 
            // _btnJupiterMinus1Hr
            // 
            _btnJupiterMinus1Hr.Location = new System.Drawing.Point(14, 7);
            _btnJupiterMinus1Hr.Name = "_btnJupiterMinus1Hr";
            _btnJupiterMinus1Hr.Size = new System.Drawing.Size(65, 23);
            _btnJupiterMinus1Hr.TabIndex = 52;
            _btnJupiterMinus1Hr.Text = "-1 Hr";
            _btnJupiterMinus1Hr.UseVisualStyleBackColor = true;
            // 
            // _Label29
            // 
            _Label29.AutoSize = true;
            _Label29.Location = new System.Drawing.Point(314, 11);
            _Label29.Name = "_Label29";
            _Label29.Size = new System.Drawing.Size(43, 16);
            _Label29.TabIndex = 51;
            _Label29.Text = "Local:";
            // 
            // _picJupitersMoons
            // 
            _picJupitersMoons.BackColor = System.Drawing.Color.Black;
            _picJupitersMoons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            _picJupitersMoons.Location = new System.Drawing.Point(11, 35);
            _picJupitersMoons.Name = "_picJupitersMoons";
            _picJupitersMoons.Size = new System.Drawing.Size(767, 158);
            _picJupitersMoons.TabIndex = 49;
            _picJupitersMoons.TabStop = false;
            // 
            // _Label28
            // 
            _Label28.AutoSize = true;
            _Label28.Location = new System.Drawing.Point(510, 11);
            _Label28.Name = "_Label28";
            _Label28.Size = new System.Drawing.Size(38, 16);
            _Label28.TabIndex = 48;
            _Label28.Text = "UTC:";
            // 
            // _txtJupiterDateLocal
            // 
            _txtJupiterDateLocal.Location = new System.Drawing.Point(358, 8);
            _txtJupiterDateLocal.Name = "_txtJupiterDateLocal";
            _txtJupiterDateLocal.ReadOnly = true;
            _txtJupiterDateLocal.Size = new System.Drawing.Size(144, 22);
            _txtJupiterDateLocal.TabIndex = 50;
            // 
            // _txtJupiterDateUTC
            // 
            _txtJupiterDateUTC.Location = new System.Drawing.Point(549, 8);
            _txtJupiterDateUTC.Name = "_txtJupiterDateUTC";
            _txtJupiterDateUTC.ReadOnly = true;
            _txtJupiterDateUTC.Size = new System.Drawing.Size(144, 22);
            _txtJupiterDateUTC.TabIndex = 47;
            // 
            // _TmrAnimateHelioEcliptic
            // 
            _TmrAnimateHelioEcliptic.Interval = 1000;
            // 
            // _TmrAnimateCelestialEcliptic
            // 
            _TmrAnimateCelestialEcliptic.Interval = 1000;
            // 
            // _mainMenu
            // 
            _mainMenu.BackColor = System.Drawing.Color.SkyBlue;
            _mainMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { _UtilitiesMenuItem, _HelpMenuItem });
            _mainMenu.Location = new System.Drawing.Point(0, 0);
            _mainMenu.Name = "_mainMenu";
            _mainMenu.Size = new System.Drawing.Size(1007, 24);
            _mainMenu.TabIndex = 48;
            // 
            // _UtilitiesMenuItem
            // 
            _UtilitiesMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { _SettingsToolStripMenuItem });
            _UtilitiesMenuItem.Name = "_UtilitiesMenuItem";
            _UtilitiesMenuItem.Size = new System.Drawing.Size(58, 20);
            _UtilitiesMenuItem.Text = "Utilities";
            // 
            // _SettingsToolStripMenuItem
            // 
            _SettingsToolStripMenuItem.Name = "_SettingsToolStripMenuItem";
            _SettingsToolStripMenuItem.Size = new System.Drawing.Size(116, 22);
            _SettingsToolStripMenuItem.Text = "Settings";
            // 
            // _HelpMenuItem
            // 
            _HelpMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { _HelpHelpMenuItem, _HelpAstroWorkBenchMenuItem, _AboutToolStripMenuItem });
            _HelpMenuItem.Name = "_HelpMenuItem";
            _HelpMenuItem.Size = new System.Drawing.Size(44, 20);
            _HelpMenuItem.Text = "Help";
            // 
            // _HelpHelpMenuItem
            // 
            _HelpHelpMenuItem.Name = "_HelpHelpMenuItem";
            _HelpHelpMenuItem.Size = new System.Drawing.Size(209, 22);
            _HelpHelpMenuItem.Text = "Help (pdf)";
            // 
            // _HelpAstroWorkBenchMenuItem
            // 
            _HelpAstroWorkBenchMenuItem.Name = "_HelpAstroWorkBenchMenuItem";
            _HelpAstroWorkBenchMenuItem.Size = new System.Drawing.Size(209, 22);
            _HelpAstroWorkBenchMenuItem.Text = "AstroWorkBench web site";
            // 
            // _AboutToolStripMenuItem
            // 
            _AboutToolStripMenuItem.Name = "_AboutToolStripMenuItem";
            _AboutToolStripMenuItem.Size = new System.Drawing.Size(209, 22);
            _AboutToolStripMenuItem.Text = "About";
            // 
            // frmPlanets
            // 
            AutoScaleBaseSize = new System.Drawing.Size(6, 15);
            BackColor = System.Drawing.SystemColors.Control;
            ClientSize = new System.Drawing.Size(1007, 665);
            Controls.Add(_tcResults);
            Controls.Add(_btnSave);
            Controls.Add(_GroupBox3);
            Controls.Add(_GroupBox2);
            Controls.Add(_gbTodaysMoon);
            Controls.Add(_btnTest);
            Controls.Add(_txtNoPlanetRise);
            Controls.Add(_Frame1);
            Controls.Add(_gbSunToday);
            Controls.Add(_mainMenu);
            Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            ForeColor = System.Drawing.SystemColors.ControlText;
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            HelpButton = true;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            MainMenuStrip = _mainMenu;
            MaximizeBox = false;
            Name = "frmPlanets";
            Text = "VALRILIN Solar System";
            _gbSunToday.ResumeLayout(false);
            _gbSunToday.PerformLayout();
            _Frame1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_grdPlanets2).EndInit();
            _gbTodaysMoon.ResumeLayout(false);
            _gbTodaysMoon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_pbMoonAltAz).EndInit();
            _GroupBox2.ResumeLayout(false);
            _GroupBox2.PerformLayout();
            _GroupBox3.ResumeLayout(false);
            _GroupBox3.PerformLayout();
            _tcResults.ResumeLayout(false);
            _tpEquatorial.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_pbPlanetsAltAzGraph).EndInit();
            _tpEcliptic.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_grdEcliptic).EndInit();
            _GroupBox4.ResumeLayout(false);
            _GroupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_TbEclipticAnimationSpeed).EndInit();
            ((System.ComponentModel.ISupportInitialize)_pbEcliptic).EndInit();
            _tpCelestial.ResumeLayout(false);
            _tpCelestial.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_tbCelestialEclipticAnimSpeed).EndInit();
            ((System.ComponentModel.ISupportInitialize)_pbCelestial).EndInit();
            _tpMonthlyMoon.ResumeLayout(false);
            _tpMonthlyMoon.PerformLayout();
            _FrameMoon.ResumeLayout(false);
            _FrameMoon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_0).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_30).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_29).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_28).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_27).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_26).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_25).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_24).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_23).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_22).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_21).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_20).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_19).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_18).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_17).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_16).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_15).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_14).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_13).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_12).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_11).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_10).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_9).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_8).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_7).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_6).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_5).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_4).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_3).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_2).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_1).EndInit();
            _tpJupitersMoons.ResumeLayout(false);
            _tpJupitersMoons.PerformLayout();
            _gbJUpiterView.ResumeLayout(false);
            _gbJUpiterView.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_GridJupiterEvents).EndInit();
            ((System.ComponentModel.ISupportInitialize)_picJupitersMoons).EndInit();
            _mainMenu.ResumeLayout(false);
            _mainMenu.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
