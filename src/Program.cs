/*
 * Runs the startup sequence: the licence dialog, a probe for gateways, a settings read from the
 * first one found, then the settings form with an image fetcher built from the protocol's last
 * login.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using GALRITIX.Attachments;
using TurboVUi;


namespace GALRITIX;

internal static class Program {
    /// <summary>
    /// The licence agreement, then the first gateway that answers the probe, its password and
    /// settings, then the settings window.
    /// </summary>
    [STAThread]
    private static void Main() {
        Application.EnableVisualStyles();
        using (LicenseAgreement agreement = new LicenseAgreement()) {
            // Any result but OK, such as closing the dialog, ends the program before the network
            // is touched.
            if (agreement.ShowDialog() != DialogResult.OK) {
                return;
            }
        }

        // Only the first probe response is used, and any other gateways that answer are ignored.
        GALRITIXProbeResponse gateway = StaticGalritixProtocol.Instance.GetAllProbeResponses().FirstOrDefault();
        if (gateway == null) {
            MessageBox.Show("No gateway answered.", "GALRITIX");
            return;
        }

        string ip = gateway.NetworkInfo.IpAddress;
        GALRITIXGetSettingsResponse response = StaticGalritixProtocol.Instance.GetSettings(ip, gateway.NetworkInfo.MACAddress, false);
        if (response == null || response.error == GALRITIX_ERROR.INVALID_PASSWORD) {
            MessageBox.Show(response == null ? Generated.GALRITIX.SettingsForm.Gateway_did_not_respond_ : Generated.GALRITIX.SettingsForm.Wrong_password_, "GALRITIX");
            return;
        }

        GALRITIX_Protocol protocol = StaticGalritixProtocol.Instance;
        // The address, MAC and password come from the protocol singleton. They must be read before
        // ResetLastPass clears the stored password.
        ImageFetcher imageFetcher = new ImageFetcher(protocol.Lastip, protocol.Lastmac, ICUCONSTANTS.TURBOUISERVER_USERNAME, protocol.Lastpassword);
        protocol.ResetLastPass();
        Application.Run(new SettingsForm(ip, response, imageFetcher));
    }
}
