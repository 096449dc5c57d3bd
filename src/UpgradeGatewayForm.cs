/*
 * Uploads one firmware file to several gateways in turn and lists how each one answered. The
 * constructor subscribes to every client's reply event. When the form is shown, SendToAll runs on
 * a worker thread. It handles one client at a time and waits up to 30 seconds on replyReceived
 * before moving to the next. The worker and the reply handler post progress and list updates to
 * the UI thread with BeginInvoke. Close is enabled once the worker ends, and closing the form
 * unsubscribes the handlers.
 */
using System;
using System.IO;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using Shared;
using TurboVUi;

namespace GALRITIX
{
    /// <summary>
    /// Sends a firmware file to each gateway through its logged-in client: a start message, the
    /// file in chunks, then an end message with the file's CRC32. Each gateway's answer is listed.
    /// </summary>
    public partial class UpgradeGatewayForm : Form
    {
        /// <summary>
        /// Bytes per data message; the last chunk holds the remainder, so a 70000-byte file goes as
        /// 32000, 32000 and 6000 bytes.
        /// </summary>
        private const int ChunkSize = 32000;
        private static readonly TimeSpan ReplyTimeout = TimeSpan.FromSeconds(30);

        private TurboVUi_Gateway_Client[] clients;
        private string password;
        private string filename;
        /// <summary>
        /// The reply handler sets this on the thread that raises the event, and SendToAll waits on
        /// it. It is reset before each gateway, so a signal left over from the previous gateway is
        /// dropped.
        /// </summary>
        private AutoResetEvent replyReceived = new AutoResetEvent(false);

        public UpgradeGatewayForm(TurboVUi_Gateway_Client[] clients, string password, string filename)
        {
            InitializeComponent();
            this.clients = clients;
            this.password = password;
            this.filename = filename;
            this.fileLabel.Text = filename;
            foreach (TurboVUi_Gateway_Client client in clients)
            {
                client.OnFirmwareUpgradeReply += client_OnFirmwareUpgradeReply;
            }
        }

        private void UpgradeGatewayForm_Shown(object sender, EventArgs e)
        {
            // The continuation runs on the UI thread captured here, so it may touch controls. A
            // failure, such as an unreadable file, is listed as its base exception's message.
            Task.Run(() => SendToAll()).ContinueWith(t =>
            {
                // The form may have been closed while the upload was still running.
                if (this.IsDisposed)
                    return;
                if (t.IsFaulted)
                    this.answerList.Items.Add(t.Exception.GetBaseException().Message);
                this.closeButton.Enabled = true;
            }, TaskScheduler.FromCurrentSynchronizationContext());
        }

        private void SendToAll()
        {
            byte[] data = File.ReadAllBytes(filename);
            uint crc = Crc32.ComputeChecksum(data);
            // Progress counts every byte sent to every gateway. Math.Max keeps the divisor at
            // least 1 for an empty file or an empty client array.
            long total = Math.Max(1L, (long)data.Length * clients.Length);
            for (int i = 0; i < clients.Length; i++)
            {
                replyReceived.Reset();
                clients[i].SendObject(new FirmwareUpgradeStartMsg { FileName = Path.GetFileName(filename), Length = data.Length, Password = password });
                for (long offset = 0; offset < data.Length; offset += ChunkSize)
                {
                    byte[] chunk = new byte[Math.Min(ChunkSize, data.Length - offset)];
                    Array.Copy(data, offset, chunk, 0, chunk.Length);
                    clients[i].SendObject(new FirmwareUpgradeDataMsg { Offset = offset, Data = chunk });
                    // Bytes sent to earlier gateways plus this gateway's bytes through this chunk,
                    // as a percentage. For example, with a 64000-byte file and 2 clients the total
                    // is 128000, and the first chunk for the second client gives (64000 + 0 +
                    // 32000) * 100 / 128000 = 75.
                    int percent = (int)(((long)data.Length * i + offset + chunk.Length) * 100 / total);
                    // percent is a new local in each iteration, so each posted lambda keeps its
                    // own value.
                    this.BeginInvoke((Action)(() => this.progressBar.Value = percent));
                }
                clients[i].SendObject(new FirmwareUpgradeEndMsg { Crc32 = crc });
                // A timeout is listed as no answer and the loop moves on to the next gateway; a
                // real answer is listed by the reply handler instead.
                if (!replyReceived.WaitOne(ReplyTimeout))
                    AddAnswer(i, "The gateway did not answer.");
            }
            this.BeginInvoke((Action)(() => this.progressBar.Value = 100));
        }

        private void client_OnFirmwareUpgradeReply(TurboVUi_Gateway_Client client, FirmwareUpgradeReplyMsg reply)
        {
            AddAnswer(Array.IndexOf(clients, client), (reply.Success ? "Upgrade accepted. " : "Upgrade failed. ") + reply.Message);
            replyReceived.Set();
        }

        private void AddAnswer(int index, string text)
        {
            string line = "Gateway " + (index + 1) + ": " + text;
            // Lines are posted only while the form has a window handle, which BeginInvoke needs;
            // after disposal they are dropped.
            if (this.IsHandleCreated && !this.IsDisposed)
                this.BeginInvoke((Action)(() => this.answerList.Items.Add(line)));
        }

        private void closeButton_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Unsubscribing here means later replies from these clients no longer reach this closed
        /// form.
        /// </summary>
        private void UpgradeGatewayForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            foreach (TurboVUi_Gateway_Client client in clients)
            {
                client.OnFirmwareUpgradeReply -= client_OnFirmwareUpgradeReply;
            }
        }
    }
}
