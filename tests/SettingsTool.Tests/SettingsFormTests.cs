/*
 * Builds settings windows from responses made in code, then checks the tabs shown, the field
 * values and the settings object that a write would send. Mototrbo gives a MOTOTRBO response with
 * every optional feature set. Form builds the window inside AnswerDialogs and demands that no
 * dialog opened. Sent calls the window's private GetGALRITIXSettingsFromForm. Only the last test
 * talks to the network, and it expects no gateway to answer.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX;
using GALRITIX.Nexedge;
using TurboVUi;
using Xunit;

namespace SettingsTool.Tests;

/// <summary>The settings window on settings objects that the tests build.</summary>
public class SettingsFormTests {
    /// <summary>
    /// Each call makes a new object, so one test's edits never reach another test's response.
    /// </summary>
    private static GALRITIXGetSettingsResponse Mototrbo() => new GALRITIXGetSettingsResponse {
        RadioType = RadioConnectionType.RCT_MOTOTRBO_CAPACITY_PLUS, Name = "North site", SoftwareVersion = "8.3.15",
        NetworkInfo = new NetworkInfo { IpAddress = "10.1.2.3", Subnet = "255.255.255.0", Gateway = "10.1.2.1", DNSServer = "10.1.2.1", MACAddress = "02:00:00:00:00:09" },
        NTPServer = "ntp.example", ARSRefreshRate = 30, GPSMinPollRate = 60, ServerPort = TurboVUiEndPoint.DefaultPort,
        Accounts = new[] { new GALRITIXUserAccount("op1", "pw1") }, CanConfigRadioAliases = true,
        RadioAliases = new[] { new GALRITIXRadioAlias(101, "Truck 1") },
        EnhancedUIAvailable = true, EnhancedUILicensed = true, EnhancedUITitle = "Ops",
        HasRTPOption = true, HasMultiSpeakOption = true, HasPermPatchFeature = true, LicenseKey = "KEY-1",
        PermPatchConnections = new[] { "A+B" }, PermPatchStatuses = new[] { new PermPatchStatus { Id = 0, Status = "up" } },
        RTPSettings = new RTPSettings { RTPEnabled = true, Desintations = new[] { new RTPDestination("10.1.2.9:5004", RTPEncodingType.G722, false, 0) } },
    };

    private static SettingsForm Form(GALRITIXGetSettingsResponse resp) {
        SettingsForm form = null;
        Assert.Empty(Ui.AnswerDialogs(() => form = new SettingsForm("10.1.2.3", resp, null)));
        return form;
    }

    private static GALRITIXSetSettings Sent(SettingsForm form) => (GALRITIXSetSettings)Ui.Call(form, "GetGALRITIXSettingsFromForm");

    /// <summary>
    /// Gives the names of the pages left in the tab control, in order; pages that the response does
    /// not call for are absent.
    /// </summary>
    private static string[] Tabs(SettingsForm form) => Ui.Get<TabControl>(form, "tabControl").TabPages.Cast<TabPage>().Select(p => p.Name).ToArray();

    [Fact]
    public void ReadingShowsTheTabsThatFeaturesAndRadioTypeCallFor() {
        SettingsForm form = Form(Mototrbo());
        Assert.Equal(new[] { "generalTab", "licenseKeyTab", "accountsTab", "networkTab", "radioAliasesTab", "talkMobileApp", "RTPTab", "multiSpeakTab", "patchPage", "mototrboRadioTab", "mototrboZoneChanTab", "gpsTab" }, Tabs(form));
        Assert.Equal("North site", Ui.Get<TextBox>(form, "nameTxt").Text);
        Assert.Equal(Strings.MobileEnhancedUILicensed, Ui.Get<GroupBox>(form, "mobileEnhancedUIGroup").Text);
        // The response holds 30 and the box shows 15. Sent gives 30 again, so the window converts
        // both ways.
        Assert.Equal(15m, Ui.Get<NumericUpDown>(form, "ARSRefreshRate").Value);

        GALRITIXGetSettingsResponse nexedge = new GALRITIXGetSettingsResponse { RadioType = RadioConnectionType.RCT_NEXEDGE, Name = "NX", SoftwareVersion = "3.0", GPSMinPollRate = 60,
            NexedgeZones = new[] { new GenericZone { Number = 1, Name = "Z1", Channels = new[] { new GenericChannel(2, "Yard", Status_ChannelType.Type1, Status_SystemMode.Conventional, false, TxAniType.Ptt) } } } };
        SettingsForm nexedgeForm = Form(nexedge);
        // A NEXEDGE response with no feature flags set gets only these four pages.
        Assert.Equal(new[] { "generalTab", "networkTab", "nexedgeRadioTab", "kenwoodGPSTab" }, Tabs(nexedgeForm));
        // The zone control holds one page per zone, titled with the number, a colon and the name.
        Assert.Equal("1: Z1", Assert.Single(Ui.Get<NexedgeZoneCtrl>(nexedgeForm, "nexedgeZoneChanCtrl1").Controls.OfType<TabControl>().Single().TabPages.Cast<TabPage>()).Text);
    }

    [Fact]
    public void TheFormSendsBackWhatItShowsAndWhatWasEdited() {
        SettingsForm form = Form(Mototrbo());
        // The edits go through the controls' own methods and properties. Sent must keep the
        // entries that were read first and add the new ones after them.
        Ui.Get<AccountsCtrl>(form, "accountsCtrl").AddAccount("op2", "pw2");
        Ui.Get<AliasesCtrl>(form, "radioAliasesCtrl").AddAlias(new GALRITIXRadioAlias(102, "Truck 2"));
        Ui.Get<PatchCtrl>(form, "patchCtrl1").PatchConnections = new[] { "A+B", "C+D" };
        GALRITIXSetSettings sent = Sent(form);
        Assert.Equal("North site", sent.Name);
        Assert.Equal("10.1.2.3", sent.NetworkInfo.IpAddress);
        Assert.Equal((byte)30, sent.ARSRefreshRate);
        Assert.Equal(new[] { "op1:pw1", "op2:pw2" }, sent.Accounts.Select(a => a.User + ":" + a.Pass));
        Assert.Equal(new[] { "101:Truck 1", "102:Truck 2" }, sent.RadioAliases.Select(a => a.RadioId + ":" + a.RadioAlias));
        Assert.Equal(new[] { "A+B", "C+D" }, sent.PermPatchConnections);
        Assert.Equal("10.1.2.9:5004", sent.RTPSettings.Desintations[0].DestinationIPAndPort);
        Assert.Equal(RTPEncodingType.G722, sent.RTPSettings.Desintations[0].EncodingType);
    }

    [Fact]
    public void ImportCopiesOnlyTheChosenGroup() {
        GALRITIXGetSettingsResponse source = Mototrbo();
        string file = Path.GetTempFileName();
        // A round trip through the file turns what the window sends into the export that an import
        // reads.
        FileSettingsSerializer.SaveSettings(Sent(Form(source)), file);
        GALRITIXSetSettings export = new GALRITIXSetSettings();
        FileSettingsSerializer.LoadSettings(file, export);
        File.Delete(file);

        GALRITIXGetSettingsResponse current = new GALRITIXGetSettingsResponse { RadioType = source.RadioType, Name = "South site" };
        // Only the accounts box is ticked. The name therefore stays "South site", and the radio
        // aliases come back as an empty collection rather than the source's.
        ImportForm import = new ImportForm(export, current, false, false);
        Ui.Get<CheckBox>(import, "accountsCheckbox").Checked = true;
        Ui.Call(import, "importButton_Click", null, System.EventArgs.Empty);
        Assert.Equal(new[] { "op1" }, current.Accounts.Select(a => a.User));
        Assert.Equal("South site", current.Name);
        Assert.Empty(current.RadioAliases);
    }

    [Fact]
    public void TheLicenceKeyIsExportedAndAnImportedOneIsSent() {
        SettingsForm form = Form(Mototrbo());
        string file = Path.Combine(Path.GetTempPath(), "sf_licence_" + System.Guid.NewGuid() + ".txt");
        // The file name answers the save dialog, and the file holds the key alone.
        Ui.AnswerDialogs(() => Ui.Call(form, "exportLicense_Click", null, System.EventArgs.Empty), fileName: file);
        Assert.Equal("KEY-1", File.ReadAllText(file));
        // A key read from the gateway is not sent back: Sent carries an empty key until one is
        // imported.
        Assert.Equal("", Sent(form).LicenseKey);

        File.WriteAllText(file, "KEY-2");
        Ui.AnswerDialogs(() => Ui.Call(form, "importLicense_Click", null, System.EventArgs.Empty), fileName: file);
        File.Delete(file);
        Assert.Equal("KEY-2", Sent(form).LicenseKey);
    }

    [Fact]
    public void TheMultiSpeakVersionChosenIsSent() {
        GALRITIXGetSettingsResponse resp = Mototrbo();
        resp.MultiSpeakVersion = MultiSpeakVersion.v4_1_0;
        // Version 4.1.0 is offered only with this feature flag. A response without the flag gives
        // a control whose AllowVersion410 is false.
        resp.HasMultiSpeak_V4_1_0_Feature = true;
        SettingsForm form = Form(resp);
        Assert.Equal(MultiSpeakVersion.v4_1_0, Sent(form).MultiSpeakVersion);
        MultiSpeakCtrl multiSpeak = Ui.Get<MultiSpeakCtrl>(form, "multiSpeakCtrl");
        multiSpeak.Version = MultiSpeakVersion.v4_1;
        Assert.Equal(MultiSpeakVersion.v4_1, Sent(form).MultiSpeakVersion);
        Assert.False(Ui.Get<MultiSpeakCtrl>(Form(Mototrbo()), "multiSpeakCtrl").AllowVersion410);
    }

    [Fact]
    public void NexedgeChannelsFillSixteenNumberedRowsAndOnlyNamedOnesComeBack() {
        NexedgeChanCtrl ctrl = new NexedgeChanCtrl();
        // The control is used alone, with no window; channel 3 lands in row index 2.
        ctrl.SetChannels(new[] { new GenericChannel(3, "Dispatch", Status_ChannelType.Type2, Status_SystemMode.Trunked, false, TxAniType.Beep) });
        DataGridView grid = Ui.Get<DataGridView>(ctrl, "channelGrid");
        // Sixteen rows numbered 1 to 16 exist whatever channels were given, and GetChannels
        // returns only the rows that have a name.
        Assert.Equal(Enumerable.Range(1, 16), grid.Rows.Cast<ChannelRow>().Select(r => r.Id));
        GenericChannel chan = Assert.Single(ctrl.GetChannels());
        Assert.Equal((3, "Dispatch", Status_ChannelType.Type2, Status_SystemMode.Trunked, TxAniType.Beep), (chan.Number, chan.Name, chan.Type, chan.SystemMode, chan.AnalogTransmitAniMode));
        // Row 0 has no name, so its column 1 cell is hidden. Row 2 holds a Type 2 channel, so its
        // PTT ID cell in column 3 is hidden.
        Assert.False(((ExtComboBoxCell)grid.Rows[0].Cells[1]).Visible);
        Assert.False(((ExtComboBoxCell)grid.Rows[2].Cells[3]).Visible);

        // Naming row 4 makes channel 5 come back after channel 3, and it shows the row's column 1
        // cell.
        grid.Rows[4].Cells[0].Value = "Yard";
        Assert.Equal(new[] { 3, 5 }, ctrl.GetChannels().Select(c => c.Number));
        Assert.True(((ExtComboBoxCell)grid.Rows[4].Cells[1]).Visible);
        // The PTT ID setting is the analog transmit ID: shown for the analog (Type I) channel only.
        Assert.True(((ExtComboBoxCell)grid.Rows[4].Cells[3]).Visible);
    }

    [Fact]
    public void RefreshLicenceStatus_NoGatewayAnswers_SaysSoAndForgetsThePassword() {
        SettingsForm form = null;
        Assert.Empty(Ui.AnswerDialogs(() => form = new SettingsForm("127.0.0.1", Mototrbo(), null)));
        // The prompt is answered with "pw1". When no gateway answers, the status bar reports it
        // and the protocol's stored password is set back to empty.
        Ui.AnswerDialogs(() => Ui.Call(form, "refreshLicenseStatus_Click", null, System.EventArgs.Empty), "pw1");
        Assert.Equal("Error: Gateway did not respond.", Ui.Get<ToolStripStatusLabel>(form, "toolStripStatusLabel1").Text);
        Assert.Equal("", StaticGalritixProtocol.Instance.Lastpassword);
    }
}
