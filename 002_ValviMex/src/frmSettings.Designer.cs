using System;
using System.Diagnostics;

namespace ValviMex
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class frmSettings : System.Windows.Forms.Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private System.ComponentModel.IContainer components;

        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.NumericUpDown nudInnerPlanetAnimationDays;
        internal System.Windows.Forms.NumericUpDown nudOuterPlanetAnimationDays;
        internal System.Windows.Forms.NumericUpDown nudCelestialEclipticAnimationDays;
        internal System.Windows.Forms.Button btnSettingsSave;
        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Label1 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            Label3 = new System.Windows.Forms.Label();
            nudInnerPlanetAnimationDays = new System.Windows.Forms.NumericUpDown();
            nudOuterPlanetAnimationDays = new System.Windows.Forms.NumericUpDown();
            nudCelestialEclipticAnimationDays = new System.Windows.Forms.NumericUpDown();
            btnSettingsSave = new System.Windows.Forms.Button();
            btnSettingsSave.Click += new EventHandler(btnSettingsSave_Click);
            ((System.ComponentModel.ISupportInitialize)nudInnerPlanetAnimationDays).BeginInit();
            ((System.ComponentModel.ISupportInitialize)nudOuterPlanetAnimationDays).BeginInit();
            ((System.ComponentModel.ISupportInitialize)nudCelestialEclipticAnimationDays).BeginInit();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(3, 9);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(315, 16);
            Label1.TabIndex = 0;
            Label1.Text = "Heliocentric animation step in days for inner planets:\r\n";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(3, 68);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(247, 16);
            Label2.TabIndex = 1;
            Label2.Text = "Celestial ecliptic animation step in days::";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(3, 37);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(316, 16);
            Label3.TabIndex = 2;
            Label3.Text = "Heliocentric animation step in days for outer planets:\r\n";
            // 
            // nudInnerPlanetAnimationDays
            // 
            nudInnerPlanetAnimationDays.Location = new System.Drawing.Point(330, 8);
            nudInnerPlanetAnimationDays.Maximum = new decimal(new int[] { 10, 0, 0, 0 });
            nudInnerPlanetAnimationDays.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudInnerPlanetAnimationDays.Name = "nudInnerPlanetAnimationDays";
            nudInnerPlanetAnimationDays.Size = new System.Drawing.Size(40, 22);
            nudInnerPlanetAnimationDays.TabIndex = 3;
            nudInnerPlanetAnimationDays.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // nudOuterPlanetAnimationDays
            // 
            nudOuterPlanetAnimationDays.Location = new System.Drawing.Point(330, 37);
            nudOuterPlanetAnimationDays.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudOuterPlanetAnimationDays.Name = "nudOuterPlanetAnimationDays";
            nudOuterPlanetAnimationDays.Size = new System.Drawing.Size(40, 22);
            nudOuterPlanetAnimationDays.TabIndex = 4;
            nudOuterPlanetAnimationDays.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // nudCelestialEclipticAnimationDays
            // 
            nudCelestialEclipticAnimationDays.Location = new System.Drawing.Point(330, 66);
            nudCelestialEclipticAnimationDays.Maximum = new decimal(new int[] { 10, 0, 0, 0 });
            nudCelestialEclipticAnimationDays.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudCelestialEclipticAnimationDays.Name = "nudCelestialEclipticAnimationDays";
            nudCelestialEclipticAnimationDays.Size = new System.Drawing.Size(40, 22);
            nudCelestialEclipticAnimationDays.TabIndex = 5;
            nudCelestialEclipticAnimationDays.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // btnSettingsSave
            // 
            btnSettingsSave.Location = new System.Drawing.Point(287, 179);
            btnSettingsSave.Name = "btnSettingsSave";
            btnSettingsSave.Size = new System.Drawing.Size(83, 34);
            btnSettingsSave.TabIndex = 8;
            btnSettingsSave.Text = "Save";
            btnSettingsSave.UseVisualStyleBackColor = true;
            // 
            // frmSettings
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(8.0f, 16.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(377, 219);
            Controls.Add(btnSettingsSave);
            Controls.Add(nudCelestialEclipticAnimationDays);
            Controls.Add(nudOuterPlanetAnimationDays);
            Controls.Add(nudInnerPlanetAnimationDays);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(Label1);
            Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            Margin = new System.Windows.Forms.Padding(4);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmSettings";
            Text = "VALRILIN Solar System Settings";
            ((System.ComponentModel.ISupportInitialize)nudInnerPlanetAnimationDays).EndInit();
            ((System.ComponentModel.ISupportInitialize)nudOuterPlanetAnimationDays).EndInit();
            ((System.ComponentModel.ISupportInitialize)nudCelestialEclipticAnimationDays).EndInit();
            Load += new EventHandler(frmSettings_Load);
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
