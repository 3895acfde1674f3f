using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using ValviMex;

namespace ValviMexTests
{
    /// <summary>
    /// Runs a test on its own STA thread against frmPlanets as the program starts it (shown, so
    /// Load runs Startup and Calculate), in the program's output folder. The test host reads no
    /// ValviMex.exe.config, so unless pKeepSettings the window starts from the default settings,
    /// as at a first start, with this machine's Europe/London as the saved zone.
    /// </summary>
    internal static class FormHost
    {
        public static void Run(Action<frmPlanets> test, bool pKeepSettings = false)
        {
            if (!pKeepSettings)
            {
                ValviMex.My.MySettingsProperty.Settings.Reset();
                ValviMex.My.MySettingsProperty.Settings.TZID = "Europe/London";
            }
            Exception failure = null;
            var thread = new Thread(() =>
            {
                Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
                var form = ValviMex.My.MyProject.Forms.frmPlanets;
                try
                {
                    form.Show();
                    Application.DoEvents();
                    test(form);
                }
                catch (Exception ex)
                {
                    failure = ex;
                }
                finally
                {
                    ValviMex.My.MyProject.Forms.frmPlanets = null;
                }
            });
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            thread.Join();
            if (failure != null)
                throw new Exception(failure.Message, failure);
        }

        /// <summary>
        /// Does pAction, which opens a modal window, and closes each window that opens meanwhile;
        /// returns the titles and any message text of the windows it closed.
        /// </summary>
        public static List<string> CloseModal(Action pAction, Action<Form> pBeforeClose = null)
        {
            var seen = new List<string>();
            var known = Application.OpenForms.Cast<Form>().ToList();
            var timer = new System.Windows.Forms.Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                foreach (var f in Application.OpenForms.Cast<Form>().Where(f => !known.Contains(f) && f.Visible).ToList())
                {
                    var text = f.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)?.GetValue(f);
                    seen.Add(f.Text + "|" + text);
                    pBeforeClose?.Invoke(f);
                    f.DialogResult = DialogResult.OK;
                    f.Close();
                }
            };
            timer.Start();
            pAction();
            timer.Stop();
            return seen;
        }

        /// <summary>
        /// Lets the window's timers and queued events run for pMilliseconds.
        /// </summary>
        public static void Pump(int pMilliseconds)
        {
            var until = DateTime.Now.AddMilliseconds(pMilliseconds);
            while (DateTime.Now < until)
            {
                Application.DoEvents();
                Thread.Sleep(20);
            }
        }
    }
}
