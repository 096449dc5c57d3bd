using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Net;
using System.Threading;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX;
using GALRITIX.Attachments;
using SharedWinForms;
using TurboVUi;
using Xunit;

namespace SettingsTool.Tests;

/// <summary>
/// Pictures sent to the gateway stand-in through ImageFetcher, fetched back, and the attachment
/// history that ClientAttachmentHistory asks it for.
/// </summary>
[Collection("Gateway")]
public class AttachmentTests {
    private readonly GatewayFixture gateway;
    /// <summary>
    /// Filled by the constructor, which xUnit runs again for each test, so a licence flag set by
    /// one test does not carry over to the next.
    /// </summary>
    private readonly GALRITIXGetSettingsResponse file = new GALRITIXGetSettingsResponse();

    public AttachmentTests(GatewayFixture gateway) {
        this.gateway = gateway;
        FileSettingsSerializer.LoadSettings(GatewayFixture.SettingsFile, file);
    }

    [Fact]
    public void Picture_SentThroughImageFetcher_ComesBackByteForByte() {
        byte[] picture = new byte[70000];
        // Seeded random bytes make every run send the same content, and a lost or reordered chunk
        // would make the byte comparison below fail.
        new Random(3).NextBytes(picture);
        ImageFetcher fetcher = NewFetcher();
        AttachmentItem item = Send(fetcher, picture, "roundtrip.jpg");

        ImageFetchedEventArgs fetched = null;
        ManualResetEvent done = new ManualResetEvent(false);
        // The handler is attached before GetImage so that a reply arriving quickly is not missed;
        // the index returned by GetImage must match the imageRetrieveIndex the event carries.
        fetcher.ImageFetched += (s, e) => { fetched = e; done.Set(); };
        int index = fetcher.GetImage(item.attachment_id, true, 5000);
        Assert.True(done.WaitOne(15000));
        Assert.Equal(index, fetched.imageRetrieveIndex);
        Assert.Equal(picture, fetched.imageBytes);
        Assert.True(SpinWait.SpinUntil(() => gateway.Printed("attachment " + item.attachment_id + " stored (70000 bytes)"), 10000));
        // The fetch leaves no handler behind on the manager that every fetch shares.
        Assert.Null(Ui.Get<Delegate>(Ui.Get<ClientAttachmentManager>(fetcher, "attachments"), "OnAttachmentStreamNewData"));
        // An empty id asks the gateway for nothing.
        Assert.Equal(-1, fetcher.GetImage(new AttachmentID(), true, 5000));
    }

    [Fact]
    public void Pictures_QueuedTogetherAfterStopOrALateReply_AreAllSent() {
        ImageFetcher fetcher = NewFetcher();
        AttachmentItem first = fetcher.SendImage(new MemoryStream(new byte[1000]), "together1.jpg", true, "test picture");
        AttachmentItem second = fetcher.SendImage(new MemoryStream(new byte[1000]), "together2.jpg", true, "test picture");
        Assert.Equal(AttachmentState.Complete, Finished(first).State);
        Assert.Equal(AttachmentState.Complete, Finished(second).State);
        ClientAttachmentManager manager = Ui.Get<ClientAttachmentManager>(fetcher, "attachments");
        // After Stop and a short pause, a new upload must still complete, so the manager has to
        // start its loop again by itself.
        manager.Stop();
        Thread.Sleep(300);
        Send(fetcher, new byte[1000], "afterstop.jpg");
        // A reply that comes late, for an earlier request, leaves the next request waiting for its own.
        Ui.Call(manager, "Client_OnRequestToSendAttachmentReply", new AttachmentID(1, "late.jpg"), true, null);
        Send(fetcher, new byte[1000], "afterlate.jpg");
    }

    [Fact]
    public void Pictures_WhoseStreamFails_AreReportedFailed() {
        ImageFetcher fetcher = NewFetcher();
        // FailingStream throws on its second read, so the upload has to end in Failed; if the
        // state stayed Sending, Finished would give up after 15 seconds and the assert would fail.
        AttachmentItem broken = fetcher.SendImage(new FailingStream(new byte[70000]), "broken.jpg", true, "test picture");
        Assert.Equal(AttachmentState.Failed, Finished(broken).State);
        fetcher.CheckDoInit();
        // A GZipStream opened for decompression cannot seek, and it claims 1000 bytes over an
        // empty source; this path must also end in Failed.
        AttachmentItem unseekable = Ui.Get<ClientAttachmentManager>(fetcher, "attachments").PrepareAttachment(
            new GZipStream(new MemoryStream(), CompressionMode.Decompress), "unseekable.jpg", 1000, 0, 0, "test picture", true);
        Assert.Equal(AttachmentState.Failed, Finished(unseekable).State);
    }

    [Fact]
    public void TitlePicture_SetInTheZonesTab_IsUploadedShownAndWritten() {
        string path = Path.Combine(Path.GetTempPath(), "zones_test_title.jpg");
        // A 40×30 JPEG in the temp folder is the file the open-file dialog is answered with.
        using (Bitmap bitmap = new Bitmap(40, 30))
            bitmap.Save(path, ImageFormat.Jpeg);
        file.EnhancedUILicensed = true;
        file.PictureAttachmentsLicensed = true;
        using (SettingsForm form = new SettingsForm(GatewayFixture.Ip, file, NewFetcher())) {
            form.Show();
            Ui.Get<TabControl>(form, "tabControl").SelectedTab = Ui.Get<TabPage>(form, "mototrboZoneChanTab");
            ImageAttachment title = Ui.Get<ImageAttachment>(Ui.Get<ZoneChannelAliasesControl>(form, "zoneChannelAliasesControl1"), "titleImage");
            // AnswerDialogs clicks Set Image and gives the dialog the JPEG's path.
            Ui.AnswerDialogs(() => Ui.Get<Button>(title, "btnSetImage").PerformClick(), fileName: path);
            Button save = Ui.Get<Button>(title, "btnSaveImage");
            // Pumps the form's message loop for up to 20 seconds, because the upload and
            // fetch-back report to the form on this thread only while events are processed.
            for (DateTime end = DateTime.Now.AddSeconds(20); !save.Enabled && DateTime.Now < end; Thread.Sleep(20))
                Application.DoEvents();
            Assert.True(save.Enabled, "the uploaded picture is fetched back and shown");
            AttachmentID id = ((GALRITIXSetSettings)Ui.Call(form, "GetGALRITIXSettingsFromForm")).EnhancedUIAttachmentId;
            // Only the prefix is checked: the uploaded name is the file's base name plus an
            // underscore and a suffix that varies.
            Assert.StartsWith("zones_test_title_", id.filename);
            Assert.True(SpinWait.SpinUntil(() => gateway.Printed("attachment " + id + " stored"), 10000));
        }
    }

    [Fact]
    public void History_QueriedFromTheGateway_NewestFirstWithoutDuplicates() {
        // Eight random hex characters make the names unique, so entries left in the shared
        // gateway's history by earlier runs cannot match.
        string tag = Guid.NewGuid().ToString("N").Substring(0, 8), dup = "dup_" + tag + ".jpg", other = "other_" + tag + ".jpg";
        ImageFetcher fetcher = NewFetcher();
        Send(fetcher, new byte[1000], dup);
        Send(fetcher, new byte[1000], dup);
        Send(fetcher, new byte[1000], other);

        TurboVUi_Gateway_Client client = new TurboVUi_Gateway_Client(LICENSE_TYPE.TurboVUiLicensePlus, new TurboVUiEndPoint(IPAddress.Parse(GatewayFixture.Ip)),
            ICUCONSTANTS.TURBOUISERVER_USERNAME, file.AdminPassword, new WindowsSystemAdapter(), new NullAudio(), null);
        try {
            client.Connect();
            // Waits up to 100 × 50 ms = 5 seconds for the connection.
            for (int i = 0; i < 100 && !client.IsConnected(); i++)
                Thread.Sleep(50);
            ClientAttachmentHistory history = new ClientAttachmentHistory(client);

            List<GWAttachmentHistoryEventV2> last = history.GetLastAttachmentList(User.CreateUnknownId(), 3, true);
            // Newest first: "other" was sent last, and "dup" appears once even though it was
            // uploaded twice.
            Assert.Equal(new[] { other, dup }, last.Take(2).Select(a => a.fileName));
            Assert.Single(last, a => a.fileName == dup);
            Assert.Equal(other, history.GetMostRecentAttachmentList(1).Single().fileName);
            List<GWAttachmentHistoryEventV2> permanent = history.GetPermanentFileAttachmentList(25);
            Assert.Single(permanent, a => a.fileName == dup);
            Assert.Single(permanent, a => a.fileName == other);
        } finally {
            client.Dispose();
        }
    }

    [Fact]
    public void DuplicateRemoval_KeepsOtherSizesAndStopsAtCount() {
        ClientAttachmentHistory history = new ClientAttachmentHistory(new TurboVUi_Gateway_Client(LICENSE_TYPE.TurboVUiLicensePlus,
            new TurboVUiEndPoint(IPAddress.Loopback), "", "", new WindowsSystemAdapter(), new NullAudio(), null));
        List<GWAttachmentHistoryEventV2> list = new[] { ("a", 10), ("a", 10), ("a", 20), ("a", 20), ("b", 20), ("a", 10) }
            .Select(x => new GWAttachmentHistoryEventV2 { fileName = x.Item1, fileSize = x.Item2 }).ToList();
        // Worked example: a10,a10,a20,a20,b20,a10 gives a10,a20,b20,a10. Only a repeat of the
        // entry just before it with the same name and size is dropped, so the last a10 stays. With
        // a count of 2, the result stops after a10 and a20.
        Assert.Equal(new[] { "a10", "a20", "b20", "a10" }, history.LimitAttachmentHistoryListRemoveDuplicates(list, 10).Select(a => a.fileName + a.fileSize));
        Assert.Equal(new[] { "a10", "a20" }, history.LimitAttachmentHistoryListRemoveDuplicates(list, 2).Select(a => a.fileName + a.fileSize));
    }

    private ImageFetcher NewFetcher() {
        return new ImageFetcher(GatewayFixture.Ip, file.NetworkInfo.MACAddress, ICUCONSTANTS.TURBOUISERVER_USERNAME, file.AdminPassword);
    }

    // Sends a picture and waits until its upload is complete.
    private static AttachmentItem Send(ImageFetcher fetcher, byte[] picture, string name) {
        AttachmentItem item = Finished(fetcher.SendImage(new MemoryStream(picture), name, true, "test picture"));
        Assert.Equal(AttachmentState.Complete, item.State);
        // The upload loop parks itself once its queue is empty; the next picture is queued after
        // that, as a user's next one is.
        Thread.Sleep(300);
        return item;
    }

    // Waits up to 15 seconds for an upload to complete or fail.
    private static AttachmentItem Finished(AttachmentItem item) {
        // 300 polls × 50 ms = 15 seconds at most; the caller checks which state was reached.
        for (int i = 0; i < 300 && item.State != AttachmentState.Complete && item.State != AttachmentState.Failed; i++)
            Thread.Sleep(50);
        return item;
    }

    // A picture whose second read fails, as a file on a failing disk does.
    private class FailingStream : MemoryStream {
        private int reads;
        public FailingStream(byte[] data) : base(data) { }
        /// <summary>
        /// The first read succeeds and every later read throws, so the failure comes partway
        /// through the upload.
        /// </summary>
        public override int Read(byte[] buffer, int offset, int count) => ++reads > 1 ? throw new IOException("read error") : base.Read(buffer, offset, count);
    }
}
