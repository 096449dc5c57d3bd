/*
 * Runs the protocol and the settings window against the gateway process that GatewayFixture starts
 * once for every class of the "Gateway" collection. Each test loads the same settings file that
 * the process was started with, so its MAC address and admin password match the running gateway.
 * Results are checked by reading the settings back over the protocol, or by waiting up to ten
 * seconds for a line that the process prints.
 */
using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX;
using TurboVUi;
using Xunit;

namespace SettingsTool.Tests;

/// <summary>The protocol and the settings window against the gateway stand-in.</summary>
[Collection("Gateway")]
public class GatewayTests {
    private readonly GatewayFixture gateway;
    /// <summary>
    /// The constructor reloads this for every test, since xUnit builds a new instance per test.
    /// Only the MAC address, admin password and server port are read from it.
    /// </summary>
    private readonly GALRITIXSetSettings file = new GALRITIXSetSettings();
    private static GALRITIX_Protocol Protocol => StaticGalritixProtocol.Instance;

    public GatewayTests(GatewayFixture gateway) {
        this.gateway = gateway;
        FileSettingsSerializer.LoadSettings(GatewayFixture.SettingsFile, file);
    }

    private string Mac => file.NetworkInfo.MACAddress;

    /// <summary>
    /// Reads the settings with the right password and builds the window from them. AnswerDialogs
    /// closes and lists any dialog, so an empty list proves that building the window opened none.
    /// </summary>
    private SettingsForm ReadForm() {
        GALRITIXGetSettingsResponse resp = Protocol.GetSettings(GatewayFixture.Ip, Mac, file.AdminPassword, false);
        SettingsForm form = null;
        Assert.Empty(Ui.AnswerDialogs(() => form = new SettingsForm(GatewayFixture.Ip, resp, null)));
        return form;
    }

    [Fact]
    public void TheProtocolFindsTheStandInRefusesAWrongPasswordAndRestartsIt() {
        Assert.Contains(Mac, Protocol.GetAllProbeResponses().Select(r => r.NetworkInfo.MACAddress));
        Assert.Equal(GALRITIX_ERROR.INVALID_PASSWORD, Protocol.GetSettings(GatewayFixture.Ip, Mac, "wrong", false).error);
        // A refused reset gives false before the accepted one is tried, and only the accepted
        // one's effect is then awaited in the process output.
        Assert.False(Protocol.ResetGateway(GatewayFixture.Ip, Mac, "wrong"));
        Assert.True(Protocol.ResetGateway(GatewayFixture.Ip, Mac, file.AdminPassword));
        Assert.True(SpinWait.SpinUntil(() => gateway.Printed("restart requested"), 10000));
    }

    [Fact]
    public void WithoutTcp_TheRequestGoesByUdpToTheGatewaysAddressAlone() {
        using UdpClient requests = Broadcasts(GALRITIX_Global.GALRITIXPortTx), replies = Broadcasts(GALRITIX_Global.GALRITIXPortRx);
        // The stand-in takes TCP on 127.0.0.1 alone, and UDP on every loopback address.
        Assert.Equal(GALRITIX_ERROR.NONE, Protocol.GetSettings("127.0.0.2", Mac, file.AdminPassword, false).error);
        // Both sockets are bound to the loopback broadcast address on the send and receive ports.
        // Zero bytes waiting on either means that neither the request nor the reply was broadcast.
        Assert.Equal(0, requests.Available + replies.Available);
    }

    // What another host sees of the broadcasts to a port.
    private static UdpClient Broadcasts(int port) {
        UdpClient udp = new UdpClient();
        // This must be set before Bind so that the socket can share the port with sockets already
        // bound to it.
        udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
        udp.Client.Bind(new IPEndPoint(IPAddress.Parse("127.255.255.255"), port));
        return udp;
    }

    [Fact]
    public void IdentifyMakesTheGatewayBeep() {
        Ui.AnswerDialogs(() => Protocol.Identify(GatewayFixture.Ip, file.ServerPort, Mac), file.AdminPassword);
        Assert.True(SpinWait.SpinUntil(() => gateway.Printed("beeps to identify itself"), 10000));
    }

    [Fact]
    public void WriteSettingsStoresAChangedNameAndReadSettingsShowsIt() {
        using SettingsForm form = ReadForm();
        form.Show();
        TextBox name = Ui.Get<TextBox>(form, "nameTxt");
        name.Select();
        name.Text = "Renamed gateway";
        Ui.AnswerDialogs(() => Ui.Get<ToolStripMenuItem>(form, "writeSettingsToolStripMenuItem1").PerformClick(), file.AdminPassword);
        Assert.Equal("Renamed gateway", Protocol.GetSettings(GatewayFixture.Ip, Mac, file.AdminPassword, false).Name);

        // With the box emptied, only a read from the gateway can put the new name back.
        name.Text = "";
        Ui.AnswerDialogs(() => Ui.Get<ToolStripMenuItem>(form, "readSettingsToolStripMenuItem1").PerformClick(), file.AdminPassword);
        Assert.Equal("Renamed gateway", name.Text);
    }

    [Fact]
    public void ValidationErrorsBlockTheWriteAndWarningsDoNot() {
        SettingsForm form = ReadForm();
        Ui.Get<TextBox>(form, "nameTxt").Text = " ";
        // A name of one space fails validation, so the write stops before asking for the password.
        // The password prompt therefore never appears among the dialogs answered.
        Assert.DoesNotContain(typeof(LoginPasswordForm).FullName, Ui.AnswerDialogs(() => Ui.Call(form, "writeToGatewayToolStripMenuItem_Click", null, EventArgs.Empty), file.AdminPassword));

        Ui.Get<TextBox>(form, "nameTxt").Text = "Warned gateway";
        // With a valid name, this value must still lead to the password prompt and a stored write.
        Ui.Get<NumericUpDown>(form, "minPollRate").Value = 90;
        Assert.Contains(typeof(LoginPasswordForm).FullName, Ui.AnswerDialogs(() => Ui.Call(form, "writeToGatewayToolStripMenuItem_Click", null, EventArgs.Empty), file.AdminPassword));
        Assert.Equal("Warned gateway", Protocol.GetSettings(GatewayFixture.Ip, Mac, file.AdminPassword, false).Name);
    }
}
