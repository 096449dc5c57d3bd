using System;
using System.Windows.Forms;

namespace GALRITIX.Nexedge
{
    public partial class NexedgeGPS : UserControl
    {
        public NexedgeGPS()
        {
            InitializeComponent();

            // CheckedChanged does not fire during construction, so this call syncs the panel with
            // the box's initial state.
            this.chkEnableGps_CheckedChanged(null, null);
        }

        private void chkEnableGps_CheckedChanged(object sender, EventArgs e)
        {
            gpsPanel.Enabled = chkEnableGps.Checked;
        }

        public bool GPSEnabled
        {
            get { return chkEnableGps.Checked; }
            set { chkEnableGps.Checked = value; }
        }

        public int GPSPollInterval
        {
            get { return (int)spnMinPollRate.Value; }
            // Values outside 1 to 3600 make NumericUpDown throw.
            set { spnMinPollRate.Value = value; }
        }
    }
}
