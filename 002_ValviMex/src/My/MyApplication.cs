/*
 * Starts the Windows Forms program through the Visual Basic application framework. Main sets the
 * text rendering default, then runs the shared MyApplication instance. Its constructor sets the
 * startup behaviour, and OnCreateMainForm supplies frmPlanets as the main window.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using Microsoft.VisualBasic.ApplicationServices;

namespace ValviMex.My
{
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    [EditorBrowsable(EditorBrowsableState.Never)]
    internal class MyApplication : WindowsFormsApplicationBase
    {
        [DebuggerStepThrough()]
        public MyApplication() : base(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        {
            // False lets several copies of the program run at the same time.
            IsSingleInstance = false;
            EnableVisualStyles = true;
            SaveMySettingsOnExit = true;
            // The program ends when the main form closes, even if other forms are still open.
            ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses;
        }
        [DebuggerStepThrough()]
        protected override void OnCreateMainForm()
        {
            // Read through MyProject.Forms, so code that reads MyProject.Forms.frmPlanets on this
            // thread gets this same window.
            MainForm = MyProject.Forms.frmPlanets;
        }
        [STAThread()]
        [DebuggerHidden()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static void Main(string[] Args)
        {
            // Must run before any window is created, which is why it comes before Run.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(UseCompatibleTextRendering);
            MyProject.Application.Run(Args);
        }
    }
}
