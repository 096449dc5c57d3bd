using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using TurboVUi;
using System.Net;
using Shared;
using SharedWinForms;
using System.Threading;
using System.IO;

namespace GALRITIX.Attachments
{
    /// <summary>
    /// Uploads queued attachments one at a time on a single background loop: log in if needed,
    /// request permission, stream 32000-byte chunks, then send an end marker. Also relays incoming
    /// attachment data from the gateway to subscribers.
    /// </summary>
    public class ClientAttachmentManager : IClientAttachmentManager
    {
        readonly TurboVUi_Gateway_Client client;

        bool isLoggedIn = false;

        string username;
        string password;

        bool queueProcessIsRunning = false;
        /// <summary>
        /// Released by the request reply handler whether it succeeds or fails;
        /// SendAttachmentRequest waits on it for up to requestTimeoutMs (15 seconds).
        /// </summary>
        AutoResetEvent requestReplied = new AutoResetEvent(false);
        int requestTimeoutMs = 15000;

        public event OnAttachmentStreamEndDel OnAttachmentStreamEnd;
        public event OnAttachmentStreamNewDataDel OnAttachmentStreamNewData;

        ClientAttachmentHistory clientAttachmentHistory;

        public ClientAttachmentManager(string ip, string username, string password)
        {
            IPAddress ipAddress = IPAddress.Parse(ip);
            LICENSE_TYPE licenseType = LICENSE_TYPE.TurboVUiLicensePlus;
            TurboVUiEndPoint endPoint = new TurboVUiEndPoint(ipAddress);
            this.username = username;
            this.password = password;

            ISystem system = new WindowsSystemAdapter();
            IAudio audio = new NullAudio();
            TurboVUiAudioManager audioMgr = null;

            client = new TurboVUi_Gateway_Client(licenseType, endPoint, username, password, system, audio, audioMgr);
            clientAttachmentHistory = new ClientAttachmentHistory(client);

            RegisterEvents();
        }

        Queue<AttachmentItem> attachmentQueue = new Queue<AttachmentItem>();
        /// <summary>
        /// The item currently in flight; the reply handler and StopTransmittingAttachment read it
        /// from other threads.
        /// </summary>
        AttachmentItem attachment = null;

        public AttachmentItem PrepareAttachment(Stream attachmentStream, string fileName, long fileSize, float lat, float lon, string description, bool isPermanent)
        {
            AttachmentItem item = new AttachmentItem(fileName, attachmentStream, fileSize, lat, lon, description);
            item.isPermanent = isPermanent;

            lock (attachmentQueue)
            {
                attachmentQueue.Enqueue(item);
            }

            // The loop checks the queue, parks and ends under this lock too, so it either sees the
            // new item, is already waiting for this pulse, or has cleared its running flag.
            lock (qMonitor)
            {
                // Cleared before pulsing so a loop that has parked itself resumes instead of exiting.
                isStopped = false;
                if (queueProcessIsRunning == false)
                {
                    // Set before the task runs, so a second call cannot start a second loop.
                    queueProcessIsRunning = true;
                    Task.Run(() => queueProcess());
                }
                else
                {
                    Monitor.Pulse(qMonitor);
                }
            }

            return item;
        }

        object qMonitor = new object();
        bool isStopped = false;

        public void Stop()
        {
            isStopped = true;
            lock (qMonitor)
            {
                Monitor.Pulse(qMonitor);
            }
        }

        private void queueProcess()
        {
            while (true)
            {
                try
                {
                    // Dequeue only happens after login, under the lock PrepareAttachment enqueues
                    // under; until then the queue keeps the item and the next branch triggers a
                    // connect.
                    lock (attachmentQueue)
                    {
                        if (attachmentQueue.Count > 0 && isLoggedIn == true)
                        {
                            attachment = attachmentQueue.Dequeue();
                        }
                    }

                    if (attachmentQueue.Count > 0 && isLoggedIn == false)
                    {
                        client.Connect();
                        // The short pause gives the connect reply a chance to set isLoggedIn
                        // before the next pass.
                        Thread.Sleep(250);
                    }

                    if (attachment != null)
                    {

                        // Each item's own permanent flag goes with its request, stream and end
                        // messages.
                        SendAttachmentRequest(attachment.isPermanent);

                        // Only a positive reply moves the state to Sending; timeout, refusal or no
                        // login leaves it elsewhere and the item is marked failed.
                        if (attachment.State == AttachmentState.Sending)
                        {
                            // Rewinds because the stream may have been read before it was queued.
                            attachment.attachmentStream.Position = 0;
                            SendStream(attachment.isPermanent);
                        }
                        else
                        {
                            attachment.State = AttachmentState.Failed;
                            attachment.FailReason = "Attachment Not Allowed";
                            attachment.OnStatusChanged();
                        }

                        // SendStream breaks out on a failed chunk with the state set to Failed, so
                        // the end marker is sent only when every chunk went out.
                        if (attachment.State == AttachmentState.Sending)
                        {
                            if (SendStreamEnd(attachment.attachment_id, attachment.isPermanent))
                            {
                                attachment.State = AttachmentState.Complete;
                            }
                            else
                            {
                                attachment.State = AttachmentState.Failed;
                                attachment.FailReason = "Attachment Not Allowed when it reaches the end";
                            }
                        }
                        attachment.OnStatusChanged();

                        attachment.Dispose();
                        attachment = null;
                    }
                }
                catch (Exception e)
                {
                    // An exception in the pipeline, such as rewinding a non-seekable stream, fails
                    // an item still in progress and tells its owner.
                    if (attachment != null && attachment.State != AttachmentState.Complete && attachment.State != AttachmentState.Failed)
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = e.Message;
                        attachment.OnStatusChanged();
                    }
                }
                finally
                {
                    // Ensures an exception in the pipeline still releases the current item so it
                    // is not retried or left in flight.
                    if (attachment != null)
                    {
                        attachment.Dispose();
                        attachment = null;
                    }
                }

                // When the queue empties, the loop marks itself stopped and blocks until
                // PrepareAttachment or Stop pulses it. Checking and ending under the lock they
                // pulse under loses no pulse, and once stopped the next PrepareAttachment starts
                // a new loop.
                lock (qMonitor)
                {
                    if (attachmentQueue.Count == 0) //done transmitting
                    {
                        isStopped = true;
                        Monitor.Wait(qMonitor);
                    }
                    if (isStopped)
                    {
                        queueProcessIsRunning = false;
                        return;
                    }
                }
            }
        }

        private void SendAttachmentRequest(bool isPermanent)
        {
            if (isLoggedIn == false)
            {
                client.Connect();
                Thread.Sleep(250);
            }

            if (isLoggedIn)
            {
                RequestToSendAttachmentMsg request = new RequestToSendAttachmentMsg(attachment.fileName, attachment.fileSize, attachment.lat, attachment.lon, attachment.description, isPermanent);
                try
                {
                    attachment.State = AttachmentState.Requesting;
                    // Cleared so that a reply which came after an earlier request timed out
                    // does not end this wait.
                    requestReplied.Reset();
                    client.SendObject(request);
                    attachment.OnStatusChanged();

                    if(!requestReplied.WaitOne(requestTimeoutMs))
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = "Attachment Request Timed-Out";
                        attachment.OnStatusChanged();
                    }
                }
                catch (Exception e) 
                {
                    // A datagram send failure is matched by its message text and reported as a
                    // failed item; any other exception escapes to the loop's catch.
                    if (e.Message == "Failure sending a datagram!")
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = "Shift Position Error";
                        attachment.OnStatusChanged();
                    }
                    else
                    {
                        throw e;
                    }
                }
            }
        }

        public bool SendHistoryAttachmentRequest(AttachmentID aid, bool exifRotate, AttachmentResizing attachmentScaling, float width, float height, bool isPermanent)
        {
            if (isLoggedIn == false)
            {
                client.Connect();
                Thread.Sleep(250);
            }

            if (isLoggedIn)
            {
                HistoryAttachmentFileStartMsg request = new HistoryAttachmentFileStartMsg(aid, exifRotate, attachmentScaling, width, height, isPermanent);
                client.SendObject(request);
                return true;
            }
            return false;
        }

        private void RegisterEvents()
        {
            client.OnConnect += Client_OnConnect;
            client.OnDisconnect += Client_OnDisconnect;
            client.OnRequestToSendAttachmentReply += Client_OnRequestToSendAttachmentReply;
            client.OnAttachmentStreamEnd += Client_OnAttachmentStreamEnd;
            client.OnAttachmentStreamData += Client_OnAttachmentStreamData;

        }

        private void Client_OnAttachmentStreamData(AttachmentID attachment_id, ushort idx, byte[] data, bool isPermanent)
        {
            if (OnAttachmentStreamNewData != null)
            {
                OnAttachmentStreamNewData(this, attachment_id, data, idx);
            }
        }

        private void Client_OnAttachmentStreamEnd(AttachmentID attachment_id, bool isPermanent)
        {
            if (OnAttachmentStreamEnd != null)
            {
                OnAttachmentStreamEnd(this, attachment_id);
            }
        }

        private void Client_OnRequestToSendAttachmentReply(AttachmentID attachment_id, bool success, string FailReason)
        {
            // Replies are matched to the in-flight item by file name only.
            if (attachment != null && attachment.fileName == attachment_id.filename)
            {
                if (success)
                {
                    // A success that arrives after a timeout or cancellation changed the state is
                    // ignored.
                    if (attachment.State == AttachmentState.Requesting)
                    {
                        attachment.attachment_id = attachment_id;
                        attachment.State = AttachmentState.Sending;
                    }
                }
                else
                {
                    attachment.State = AttachmentState.Failed;
                    attachment.FailReason = FailReason;
                }
                attachment.OnStatusChanged();
                // Set for a success or a failure so a waiting request never runs the full timeout
                // for a reply that did arrive; a reply for another file name leaves it waiting.
                requestReplied.Set();
            }
        }

        private void Client_OnDisconnect(TurboVUi_Gateway_Client client, bool trialExpired)
        {
            isLoggedIn = false;
        }

        private void Client_OnConnect(TurboVUi_Gateway_Client client, LoginReply reply)
        {
            LOGIN_REPLY code = reply.response;

            switch (code)
            {
                case LOGIN_REPLY.LoginReply_Successful:
                // Already being logged in on the server counts as logged in here.
                case LOGIN_REPLY.LoginReplyServerAlreadyLoggedIn:
                    isLoggedIn = true;
                    break;
                default:
                    isLoggedIn = false;
                    break;
            }
        }

        private void UnregisterEvents()
        {
            client.OnConnect -= Client_OnConnect;
            client.OnDisconnect -= Client_OnDisconnect;
            client.OnRequestToSendAttachmentReply -= Client_OnRequestToSendAttachmentReply;
            client.OnAttachmentStreamEnd -= Client_OnAttachmentStreamEnd;
            client.OnAttachmentStreamData -= Client_OnAttachmentStreamData;
        }

        public void Dispose()
        {
            UnregisterEvents();
            Stop();
            client.Dispose();
            requestReplied.Dispose();
        }

        private void SendStream(bool isPermanent)
        {
            UInt16 idx = 0;
            attachment.TotalBytesSent = 0;

            // Loops until the stream is exhausted or the state leaves Sending, which
            // StopTransmittingAttachment can cause from another thread.
            while (attachment.State == AttachmentState.Sending)
            {
                try
                {
                    byte[] dataChunk = new byte[32000];

                    int bytesRead = 0;
                    if (attachment.attachmentStream != null)
                    {
                        bytesRead = attachment.attachmentStream.Read(dataChunk, 0, 32000);
                    }

                    // A zero-byte read means end of stream; a null stream also reads as zero and
                    // ends the loop.
                    if (bytesRead == 0) { break; }
                    // The last chunk is trimmed so no zero padding is sent. Example: a 70000-byte
                    // file goes as 32000, 32000 and 6000 bytes with idx 0, 1, 2.
                    if (bytesRead < 32000)
                    {
                        byte[] smallerByte = new byte[bytesRead];
                        Array.Copy(dataChunk, smallerByte, bytesRead);
                        dataChunk = smallerByte;
                    }

                    if (!sendAttachmentDataChunk(attachment.attachment_id, idx, dataChunk, isPermanent))
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = "Error sending attachment, reason unknown.";
                    }
                    else
                    {
                        // The index is ushort, so past 65535 chunks (about 2 GB at 32000 bytes
                        // each) it wraps back to 0.
                        idx++;
                        attachment.TotalBytesSent += dataChunk.Length;
                    }

                    Thread.Sleep(5);
                    attachment.OnStatusChanged();
                    Thread.Sleep(5);
                }
                catch (Exception e)
                {
                    // An exception here, such as a failed read, ends streaming as failed, so no
                    // end marker is sent; a cancellation keeps its own reason.
                    if (attachment.State == AttachmentState.Sending)
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = e.Message;
                    }
                    break;
                }
            }
            // The stream is released here so the data is not kept after sending, whatever the
            // outcome.
            if (attachment.attachmentStream != null)
            {
                attachment.attachmentStream.Dispose();
                attachment.attachmentStream = null;
            }
        }

        private bool sendAttachmentDataChunk(AttachmentID attachment_id, UInt16 idx, byte[] dataChunk, bool isPermanent)
        {
            bool isSuccessful = false;
            AttachmentStreamDataMsg packet = new AttachmentStreamDataMsg(attachment_id, idx, dataChunk, isPermanent);
            try
            {
                client.SendObject(packet);
                isSuccessful = true;
            }
            catch (Exception e)
            {
                switch (e.Message.ToLower())
                {
                    case "failure sending a datagram!":
                        isSuccessful = false;
                        break;
                    case "failure sending a datagram (bitmap)!":
                        isSuccessful = false;
                        break;
                    default:
                        isSuccessful = false;
                        break;
                }
            }
            return isSuccessful;
        }

        private bool SendStreamEnd(AttachmentID attachment_id, bool isPermanent)
        {
            bool isSuccessful = false;
            AttachmentStreamEndMsg packet = new AttachmentStreamEndMsg(attachment_id, isPermanent);
            try
            {
                client.SendObject(packet);
                isSuccessful = true;
            }
            catch (Exception e)
            {
                if (e.Message.ToLower() == "failure sending a datagram!")
                {
                    isSuccessful = false;
                }
                else
                {
                    isSuccessful = false;
                }
            }
            return isSuccessful;
        }

        public void StopTransmittingAttachment(string fileName)
        {
            try
            {
                if (attachment != null && attachment.fileName == fileName)
                {
                    // Only in-progress states are cancelled; Complete or Failed items are left as
                    // they are.
                    if (attachment.State == AttachmentState.Sending || attachment.State == AttachmentState.Pending || attachment.State == AttachmentState.Requesting)
                    {
                        attachment.State = AttachmentState.Failed;
                        attachment.FailReason = "File Transfer Cancelled by Operator";
                        if (attachment.attachmentStream != null)
                        {
                            attachment.attachmentStream.Dispose();
                            attachment.attachmentStream = null;
                        }
                    }
                }
            }
            catch
            {
            }
        }
    }
}
