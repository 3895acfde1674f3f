/*
 * Copies three animation step counts from application settings into the number boxes when the form
 * loads. The Save button writes them back and saves at once. Any exception in either handler is
 * reported through ValrilinMsg.MsgFatal with the handler's name.
 */
using System;
using System.Reflection;
using EvroRio;

namespace ValviMex
{
    public partial class frmSettings
    {
        public frmSettings()
        {
            InitializeComponent();
        }

        private void frmSettings_Load(object sender, EventArgs e)
        {
            try
            {
                // A stored value outside a box's Minimum and Maximum (1 to 10 for inner planets)
                // throws; the catch then skips the boxes that follow.
                nudInnerPlanetAnimationDays.Value = (decimal)My.MySettingsProperty.Settings.HelioAnimateInnerPlanetsDays;
                nudOuterPlanetAnimationDays.Value = (decimal)My.MySettingsProperty.Settings.HelioAnimateOuterPlanetsDays;
                nudCelestialEclipticAnimationDays.Value = (decimal)My.MySettingsProperty.Settings.celestialEclipticAnimateDays;
            }
            catch (Exception ex)
            {
                // GetCurrentMethod().Name yields "frmSettings_Load" here, naming the handler in
                // the message.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSettingsSave_Click(object sender, EventArgs e)
        {
            try
            {
                // Math.Round uses banker's rounding, so a value like 2.5 becomes 2 before the cast
                // to int.
                My.MySettingsProperty.Settings.HelioAnimateInnerPlanetsDays = (int)Math.Round(nudInnerPlanetAnimationDays.Value);
                My.MySettingsProperty.Settings.HelioAnimateOuterPlanetsDays = (int)Math.Round(nudOuterPlanetAnimationDays.Value);
                My.MySettingsProperty.Settings.celestialEclipticAnimateDays = (int)Math.Round(nudCelestialEclipticAnimationDays.Value);
                // Saves immediately; MyApplication's SaveMySettingsOnExit saves again when the
                // program exits.
                My.MySettingsProperty.Settings.Save();
            }
            catch (Exception ex)
            {
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
