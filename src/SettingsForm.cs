using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using GALRITIX.Attachments;
using GALRITIX.Nexedge;
using GALRITIX.Properties;
using IPAddressControlLib;
using TurboVUi;

namespace GALRITIX
{
  public partial class SettingsForm : Form
  {
    private string targetIp = "";
    private string targetMac = "";
    /// <summary>
    /// A value of -1 means the version has not been read yet. HasAdminWebLogging treats that as a
    /// version too old for the feature.
    /// </summary>
    private int majVers = -1;
    private int minVers = -1;
    private int buildVers = -1;
    /// <summary>
    /// This field is static, so the count is shared by every SettingsForm instance and is not reset
    /// when a new form is built.
    /// </summary>
    public static int badPasswordCount;
    /// <summary>
    /// Maps each control to its help text. Entries are only added through AddControlDesc, so every
    /// key also has the MouseMove handler attached.
    /// </summary>
    private Dictionary<Control, string> descriptionHash = new Dictionary<Control, string>();
    private RadioConnectionType radioType;
    private string exportedLicenseKey;
    private string importedLicenseKey;
    private GALRITIXGetSettingsResponse lastDisplayedSettings;
    private bool EnhancedUIAvailable;
    private bool EnhancedUILicensed;
    private Control lastControlDescription;
    private bool _rebootRequired;

    private bool HasAdminWebLogging
    {
      get
      {
        // Compares the gateway version piece by piece, so only 8.3.15 and later pass. For example,
        // 8.3.14 gives false, while 8.3.15, 8.4.0 and 9.0.0 give true. While the version fields
        // still hold -1, the result is false.
        return majVers > 8 || majVers >= 8 && minVers > 3 || majVers >= 8 && minVers == 3 && buildVers >= 15;
      }
    }

    public SettingsForm()
    {
      exportedLicenseKey = "";
      importedLicenseKey = "";
      // The designer controls must exist before the help text, handlers and combo items below are
      // attached to them.
      InitializeComponent();
      try
      {
        string buildVersion = TurboVUi_Gateway_Client.BuildVersion;
      }
      catch { }
      tabControl.TabPages.Clear();
      AddControlDesc(panel1, "");
      foreach (TabPage tabPage in tabControl.TabPages)
        AddControlDesc(tabPage, "");
      // Each description below is tied to one control instance and is shown when the mouse
      // moves over that control.
      AddControlDesc(nameTxt, "This is the five word description label of the gateway");
      AddControlDesc(ntpTextBox, "This is the time protocol server to use when syncing the gateway time");
      AddControlDesc(zoneChannelAliasesControl1.ZonesChannelsTree, "Add channel and zone aliases here");
      AddControlDesc(zoneChannelAliasesControl1.VisibleCheckBox, "This setting lets you hide specific channels");
      AddControlDesc(ipaddressTxt, "This is the IP address of the gateway");
      AddControlDesc(subnetTxt, "This is the subnet mask of your network");
      AddControlDesc(gatewayTxt, "This is the gateway address of your network");
      AddControlDesc(dhcpCheckBox, "Click on this checkbox to enable or disable DHCP on the gateway. If this is disabled then IP information must be provided above.");
      AddControlDesc(dnsServerTxt, "This is the Domain Name Server (DNS) the gateway will use");
      // The stated minimums are only help text. Nothing in this constructor enforces them on
      // the NumericUpDown controls.
      AddControlDesc(caiNetwork, "The duration that Mars voice must be detected during the delay phase before the delay ends, minimum = 2");
      AddControlDesc(caiGroupNetwork, "The delay after receiving a Mars long preamble before attempting to get confirmation, minimum = 2");
      AddControlDesc(arsPort, "The duration of no Mars voice detection during the hang phase before the hang ends, minimum = 2");
      AddControlDesc(tmsPort, "The delay after we end transmitting a Mars call before starting for detection of a confirmation, minimum = 2");
      AddControlDesc(GPSEnabled, "Enables or disables the GPS receiver inside the gateway. If enabled, it will parse GPS messages coming in on each attached radio's data port over RS-232, but the radios must be properly configured for this to have any value.");
      AddControlDesc(minPollRate, "Consider a registered subscriber unreachable if no position has been received in this number of minutes.");
      AddControlDesc(ARSRefreshRate, "Delay before repeating location requests for subscriber units. Specified in seconds.  Set to zero to disable sending location requests.");
      AddControlDesc(rtpCboFrameSize, "This controls the size of audio frames used for RTP call transport. The default frame size is 40 milliseconds.");
      // Items appear in the combo box in the order they are added here, so their indexes
      // follow this order.
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.PCMU, "PCMU (u-law 8khz)"));
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.G722, "G722 (IMA ADPCM 16khz)  audio only"));
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.dynamic_rxtxms, "Dyn. for TX/RX 48ms"));
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.dynamic_rxtx80ms, "Dyn. for TX/RX 80ms"));
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.dynamic_tx80ms, "Dyn. for TX 80ms"));
      rtpFormat.Items.Add(new RTPFormat(RTPEncodingType.dynamic_PCMU, "Dynamic PCMU (u-law 8khz)"));
      // Each frame size pairs a numeric value with its display text. The "20 ms (forced)" entry is
      // a separate item with its own value of 0, distinct from the plain 20 ms entry.
      rtpCboFrameSize.Items.Add(new RTPFrameSize(20, "20 ms"));
      rtpCboFrameSize.Items.Add(new RTPFrameSize(40, "40 ms"));
      rtpCboFrameSize.Items.Add(new RTPFrameSize(0, "20 ms (forced)"));
    }

    public SettingsForm(string sourceIP, GALRITIXGetSettingsResponse resp, ImageFetcher imageFetcher)
      : this()
    {
      targetIp = sourceIP;
      // This line runs outside the try block. If the response or its NetworkInfo is null, the
      // exception leaves the constructor instead of being reported through DisplayError.
      targetMac = resp.NetworkInfo.MACAddress;
      Text = targetIp + " - MAC: " + targetMac;
      try
      {
        // Any exception from filling in the controls is caught below and reported as a single
        // generic message.
        DisplayGALRITIXSettings(resp, imageFetcher);
      }
      catch
      {
        DisplayError("Unknown error reading gateway");
        // After a failed display, writing back to the gateway is disabled, so values that were not
        // fully loaded cannot be sent from this form.
        writeSettingsToolStripMenuItem1.Enabled = false;
      }
      Icon warningIcon = Resources.warningIcon;
      // Without the resource icon, the warning provider keeps the icon it already has.
      if (warningIcon == null)
        return;
      warningProvider.Icon = warningIcon;
    }

    private void AddControlDesc(Control ctrl, string desc)
    {
      descriptionHash[ctrl] = desc;
      ctrl.MouseMove += new MouseEventHandler(control_MouseMove);
    }

    private void DisplayError(string err)
    {
      toolStripStatusLabel1.Text = "Error: " + err;
      // MessageBoxIcon.Hand is the standard error icon. The call blocks until the user closes the
      // box.
      MessageBox.Show(this, err, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
    }
  }
}
