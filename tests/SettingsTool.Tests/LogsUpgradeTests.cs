/*
 * Drives the logs, firmware upgrade and admin folder items of a settings window built from a live
 * GetSettings reply, then checks the windows they open and the lines the gateway process printed.
 * Such a window is inspected from AnswerDialogs' done callback, which runs every 200 ms while the
 * window is modal and closes it once the callback returns true; other modal dialogs are closed at
 * once. Printed lines are counted before and after each action because the fixture's output builds
 * up across tests.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX;
using TurboVUi;
using Xunit;

namespace SettingsTool.Tests;

/// <summary>
/// The logs window, the firmware upgrade window and the admin folders' password, through the
/// settings window's menus and buttons, against the gateway stand-in.
/// </summary>
[Collection("Gateway")]
public class LogsUpgradeTests {
    private readonly GatewayFixture gateway;
    /// <summary>
    /// Only the admin password and MAC address are read from it.
    /// </summary>
    private readonly GALRITIXGetSettingsResponse file = new GALRITIXGetSettingsResponse();

    public LogsUpgradeTests(GatewayFixture gateway) {
        this.gateway = gateway;
        FileSettingsSerializer.LoadSettings(GatewayFixture.SettingsFile, file);
    }

    [Fact]
    public void OpenLogFolder_ShowsTheListingAndAFileWithoutTheAdminPort() {
        string listing = null, url = null, text = null;
        object[] ports = null;
        // Counted first, so the check below needs exactly one new start whatever earlier tests
        // printed.
        int started = Count("file web server (request version 1) started");
        Ui.AnswerDialogs(() => Click("openLogFolderToolStripMenuItem"), file.AdminPassword, done: f => {
            if (!(f is ShowLogsForm))
                return true;
            ListBox list = Ui.Get<ListBox>(f, "fileList");
            TextBox content = Ui.Get<TextBox>(f, "contentBox");
            // In the first phase, wait until the listing includes gateway.log, record what the
            // window shows, then select the file and keep the window open. Later ticks wait for
            // the file's text.
            if (listing == null) {
                if (!list.Items.Contains("gateway.log"))
                    return false;
                listing = content.Text;
                url = Ui.Get<TextBox>(f, "urlBox").Text;
                ports = Ui.Get<ComboBox>(f, "portBox").Items.Cast<object>().ToArray();
                list.SelectedItem = "gateway.log";
                return false;
            }
            text = content.Text;
            return text.Contains("file web server");
        });
        Assert.Equal("http://127.0.0.1:" + ICUCONSTANTS.TURBOUI_SERVER_PORT + "/logapi/audiofile/", url);
        Assert.Contains(">gateway.log</a>", listing);
        // The window asked the gateway to start its file web server, whose log it then showed.
        Assert.Equal(started + 1, Count("file web server (request version 1) started"));
        Assert.Contains("file web server (request version 1) started", text);
        // Opened from the plain menu item, the window offers no admin port.
        Assert.DoesNotContain(ICUCONSTANTS.TURBOUI_SERVER_ADMIN_PORT.ToString(), ports);
    }

    [Fact]
    public void OpenLogFolder_WrongPassword_ListsNothing() {
        string status = null;
        int listed = Count("/logapi/audiofile/ listed");
        Ui.AnswerDialogs(() => Click("openLogFolderToolStripMenuItem"), "wrong", done: f => {
            if (!(f is ShowLogsForm))
                return true;
            status = Ui.Get<Label>(f, "statusLabel").Text;
            return status.Contains("did not start") && Ui.Get<ListBox>(f, "fileList").Items.Count == 0;
        });
        Assert.Equal("The gateway did not start its file web server.", status);
        // An unchanged count shows that no listing request reached the gateway.
        Assert.Equal(listed, Count("/logapi/audiofile/ listed"));
    }

    [Fact]
    public void UpgradeFirmware_ReachesTheGatewayWhole() {
        string path = Path.Combine(Path.GetTempPath(), "logs_test_firmware.agw");
        byte[] data = new byte[100000];
        // A fixed seed gives the same 100000 bytes on each run; the gateway's printed line reports
        // the file's name and byte count.
        new Random(7).NextBytes(data);
        File.WriteAllBytes(path, data);
        string[] answers = null;
        // The path answers the open-file dialog. The upgrade window is taken as finished once its
        // close button is enabled.
        Ui.AnswerDialogs(() => Click("upgradeFirmware"), file.AdminPassword, path, f => {
            if (!(f is UpgradeGatewayForm))
                return true;
            if (!Ui.Get<Button>(f, "closeButton").Enabled)
                return false;
            answers = Ui.Get<ListBox>(f, "answerList").Items.Cast<string>().ToArray();
            return true;
        });
        Assert.Single(answers);
        Assert.StartsWith("Gateway 1: Upgrade accepted.", answers[0]);
        Assert.True(SpinWait.SpinUntil(() => gateway.Printed("received firmware file 'logs_test_firmware.agw' whole (100000 bytes"), 10000));
    }

    [Fact]
    public void AdminFolders_RefuseEveryPasswordAndCountIt() {
        // The counter is static, so it is reset to count only this test's two attempts.
        SettingsForm.badPasswordCount = 0;
        // Ctiadmin has no value: neither an empty password nor the gateway's own opens the folders.
        List<string> closed = Ui.AnswerDialogs(() => Click("openLogAudioAndArchiveFoldersToolStripMenuItem"), "", done: f => true);
        closed.AddRange(Ui.AnswerDialogs(() => Click("openLogAudioAndArchiveFoldersToolStripMenuItem"), file.AdminPassword, done: f => true));
        Assert.Equal(2, SettingsForm.badPasswordCount);
        // Each refused password showed one message box, which AnswerDialogs closed and recorded.
        Assert.Equal(2, closed.Count(c => c.Contains("MessageBox")));
        Assert.DoesNotContain(closed, c => c.Contains("ShowLogsForm"));
    }

    private int Count(string text) {
        // The process output handler fills Lines on another thread, hence the same lock that
        // GatewayFixture takes.
        lock (gateway.Lines) return gateway.Lines.Count(l => l.Contains(text));
    }

    // Reads the stand-in's settings into a settings window, as the program starts, and clicks one of its items.
    private void Click(string item) {
        GALRITIXGetSettingsResponse resp = StaticGalritixProtocol.Instance.GetSettings(GatewayFixture.Ip, file.NetworkInfo.MACAddress, file.AdminPassword, false);
        // Modal windows opened by the click are handled by the surrounding AnswerDialogs before
        // PerformClick returns. The window is disposed afterwards.
        using (SettingsForm form = new SettingsForm(GatewayFixture.Ip, resp, null)) {
            form.Show();
            // The item is either a menu item or a button; Get<object> reads the field whatever its
            // type.
            object control = Ui.Get<object>(form, item);
            if (control is ToolStripItem menuItem)
                menuItem.PerformClick();
            else
                ((Button)control).PerformClick();
        }
    }
}
