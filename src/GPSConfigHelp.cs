using System;
using System.Windows.Forms;

namespace GALRITIX
{
    /// <summary>
    /// Help on setting up the radios' GPS reporting, opened by the GPS tab's "What is Location Server?" link.
    /// </summary>
    public partial class GPSConfigHelp : Form
    {
        public GPSConfigHelp()
        {
            InitializeComponent();
        }
    }
}
