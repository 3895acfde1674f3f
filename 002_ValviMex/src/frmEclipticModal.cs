using System.Windows.Forms;

namespace ValviMex
{
    /// <summary>
    /// The celestial ecliptic chart, as the Celestial Ecliptic tab shows it, in a larger window.
    /// </summary>
    public partial class frmEclipticModal : Form
    {
        internal PictureBox pbEclipticModal = new PictureBox();

        public frmEclipticModal()
        {
            Text = "Celestial Ecliptic";
            ClientSize = new System.Drawing.Size(1200, 700);
            StartPosition = FormStartPosition.CenterParent;
            pbEclipticModal.Dock = DockStyle.Fill;
            pbEclipticModal.SizeMode = PictureBoxSizeMode.Zoom;
            Controls.Add(pbEclipticModal);
        }
    }
}
