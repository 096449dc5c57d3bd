using System;
using System.Collections.Generic;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading.Tasks;
using System.Windows.Forms;
using TurboVUi;

namespace GALRITIX
{
    /// <summary>
    /// Asks the gateway to start its file web server, then shows what the log address returns:
    /// the gateway's listing of log files. A listed file's text is shown by choosing it. The address is
    /// read-only: only the port box changes it, so no other port than those it offers is reached.
    /// </summary>
    public partial class ShowLogsForm : Form
    {
        private const int WebServerRequestVersion = 1;

        private string ip;
        private string mac;
        private string password;
        private WebClient web;

        public ShowLogsForm(string ip, string mac, string password, string url, int portIndex)
        {
            InitializeComponent();
            this.ip = ip;
            this.mac = mac;
            this.password = password;

            // Index 1 is the server port and index 2 the admin port, as SettingsForm chooses them; the admin
            // port is offered only to a window opened on it, behind the admin check.
            this.portBox.Items.AddRange(new object[] { "80", ICUCONSTANTS.TURBOUI_SERVER_PORT.ToString() });
            if (portIndex == 2)
                this.portBox.Items.Add(ICUCONSTANTS.TURBOUI_SERVER_ADMIN_PORT.ToString());
            this.urlBox.Text = url;
            this.portBox.SelectedIndex = portIndex;
            this.portBox.SelectedIndexChanged += new EventHandler(this.portBox_SelectedIndexChanged);
        }

        private void ShowLogsForm_Shown(object sender, EventArgs e)
        {
            this.statusLabel.Text = "Starting the gateway's file web server...";
            Task.Run(() => StaticGalritixProtocol.Instance.StartFileWebServerRequest(ip, mac, password, WebServerRequestVersion))
                .ContinueWith(t =>
                {
                    if (this.IsDisposed)
                        return;
                    if (t.IsFaulted || !t.Result)
                        this.statusLabel.Text = "The gateway did not start its file web server.";
                    else
                        Fetch(this.urlBox.Text, true);
                }, TaskScheduler.FromCurrentSynchronizationContext());
        }

        private void portBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            Uri uri;
            if (Uri.TryCreate(this.urlBox.Text, UriKind.Absolute, out uri))
            {
                UriBuilder builder = new UriBuilder(uri);
                builder.Port = int.Parse((string)this.portBox.SelectedItem);
                this.urlBox.Text = builder.Uri.ToString();
                Fetch(this.urlBox.Text, true);
            }
        }

        private void fetchButton_Click(object sender, EventArgs e)
        {
            Fetch(this.urlBox.Text, true);
        }

        private void fileList_SelectedIndexChanged(object sender, EventArgs e)
        {
            Uri listing;
            if (this.fileList.SelectedItem != null && Uri.TryCreate(this.urlBox.Text, UriKind.Absolute, out listing))
            {
                Fetch(new Uri(listing, (string)this.fileList.SelectedItem).ToString(), false);
            }
        }

        /// <summary>
        /// Fetches the address; a listing also fills the file list, a file only the text box.
        /// </summary>
        private void Fetch(string url, bool isListing)
        {
            Uri uri;
            if (!Uri.TryCreate(url, UriKind.Absolute, out uri))
            {
                this.statusLabel.Text = "Invalid address: " + url;
                return;
            }
            if (web != null && web.IsBusy)
                web.CancelAsync();
            web = new WebClient();
            web.Encoding = Encoding.UTF8;
            web.DownloadStringCompleted += new DownloadStringCompletedEventHandler(web_DownloadStringCompleted);
            this.statusLabel.Text = "Fetching " + uri + " ...";
            web.DownloadStringAsync(uri, isListing);
        }

        private void web_DownloadStringCompleted(object sender, DownloadStringCompletedEventArgs e)
        {
            // A fetch replaced by a newer one is dropped.
            if (sender != web || this.IsDisposed)
                return;
            if (e.Error != null)
            {
                this.statusLabel.Text = e.Error.Message;
                return;
            }
            this.contentBox.Text = e.Result.Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
            this.statusLabel.Text = "";
            if ((bool)e.UserState)
            {
                this.fileList.Items.Clear();
                this.fileList.Items.AddRange(ListedFiles(e.Result));
            }
        }

        /// <summary>
        /// The files that a listing names: its links, or else its lines.
        /// </summary>
        private static object[] ListedFiles(string listing)
        {
            List<object> files = new List<object>();
            foreach (Match m in Regex.Matches(listing, "href=\"([^\"?]+)\"", RegexOptions.IgnoreCase))
            {
                if (!m.Groups[1].Value.StartsWith(".."))
                    files.Add(Uri.UnescapeDataString(WebUtility.HtmlDecode(m.Groups[1].Value)));
            }
            if (files.Count == 0)
            {
                foreach (string line in listing.Split('\r', '\n'))
                {
                    if (line.Trim().Length > 0)
                        files.Add(line.Trim());
                }
            }
            return files.ToArray();
        }
    }
}
