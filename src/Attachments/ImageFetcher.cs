using Shared;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using TurboVUi;

namespace GALRITIX.Attachments
{
    public class ImageFetchedEventArgs : EventArgs
    {
        public int imageRetrieveIndex { get; set; }
        public byte[] imageBytes { get; set; }
    }

    public class ImageFetcher
    {
        public event EventHandler<ImageFetchedEventArgs> ImageFetched;

        protected virtual void OnImageFetched(ImageFetchedEventArgs e)
        {
            EventHandler<ImageFetchedEventArgs> handler = ImageFetched;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        //Fields
        private object initLockObject = new object();
        public object lockObject = new object();
        public static int nextImageRetrieveIndex = 0;
        public object retrieveImageLockObject = new object();

        //Member Variables
        string ip, mac, username, pass;

        private bool isInitialized = false;
        private ClientAttachmentManager attachments = null;


        //Constructor
        public ImageFetcher(string ip, string mac, string username, string pass)
        {
            this.ip = ip;
            this.mac = mac;
            this.username = username;
            this.pass = pass;
        }



        public void CheckDoInit()
        {
            // isInitialized is read outside the lock; the null check inside the lock keeps two
            // racing callers from building two managers.
            if (!isInitialized)
            {
                lock (initLockObject)
                {
                    if (attachments == null)
                    {
                        attachments = new ClientAttachmentManager(ip, username, pass);
                    }
                }
                isInitialized = true;
            }
        }

        /// <summary>
        /// Prepares an image as an attachment on the server
        /// </summary>
        /// <param name="mediaStream">Stream of bytes.</param>
        /// <param name="fileName">Name of the file, including extension.  I.e. "Picture.jpg"</param>
        /// <param name="isPermanent">True if the image should be kept indefinately on the server.</param>
        /// <returns>Returns the prepared attachment item.</returns>
        public AttachmentItem SendImage(System.IO.Stream mediaStream, string fileName, bool isPermanent, string description)
        {
            // Position 0,0 is passed when no location is given.
            return SendImage(mediaStream, fileName, 0, 0, description, isPermanent);
        }

        public AttachmentItem SendImage(System.IO.Stream mediaStream, string fileName, float lat, float lon, string description, bool isPermanent)
        {

            CheckDoInit();

            // Length requires a seekable stream.
            return attachments.PrepareAttachment(mediaStream, fileName, mediaStream.Length, lat, lon, description, isPermanent);
        }


        /// <summary>
        /// Call to begin retrieving an attachment.  Once the image has been fully transfered,
        /// the event ImageFetched will fire.  Call this function multiple times to receive
        /// multiple images simultaneously.
        /// </summary>
        /// <param name="attachment_id"></param>
        /// <param name="isPermanent"></param>
        /// <returns>Returns the index for which to match the ImageFetched events - unique per call to GetImage.</returns>
        public int GetImage(AttachmentID attachment_id, bool isPermanent, int timeoutMs)
        {

            int imageRetrieveIndex = -1;

            lock (lockObject)
            {
                // The counter is static and shared by all instances, so it is raised atomically
                // rather than under this per-instance lock.
                imageRetrieveIndex = System.Threading.Interlocked.Increment(ref nextImageRetrieveIndex);

                // An id is requested only when it has a positive number or a non-empty filename;
                // otherwise -1 is returned and no event fires.
                if (attachment_id != null && (attachment_id.id > 0 || !string.IsNullOrEmpty(attachment_id.filename)))
                {
                    if (!GetImageAsync(attachment_id, imageRetrieveIndex, isPermanent, timeoutMs))
                    {
                        imageRetrieveIndex = -1;
                    }
                }
                else
                {
                    imageRetrieveIndex = -1;
                }
            }

            return imageRetrieveIndex;
        }


        /// <summary>
        /// Packs the result with its index so listeners can match it to the value GetImage
        /// returned.
        /// </summary>
        private void imageRetrieved(int imageRetrieveIndex, byte[] imageBytes)
        {
            ImageFetchedEventArgs args = new ImageFetchedEventArgs() { imageRetrieveIndex = imageRetrieveIndex, imageBytes = imageBytes };

            OnImageFetched(args);
        }

        private bool GetImageAsync(AttachmentID attachmentID, int imageRetrieveIndex, bool isPermanent, int timeoutMs)
        {
            System.Threading.Tasks.Task.Run(() =>
            {
                byte[] imageBytes = new byte[0];

                // Downloads are serialised by this lock, so several GetImage calls queue up rather
                // than run together, and each one's timeout starts only when it gets the lock.
                lock (retrieveImageLockObject)
                {
                    try
                    {
                        imageBytes = getImageBytes(attachmentID, imageRetrieveIndex, isPermanent, timeoutMs);
                    }
                    catch
                    {
                        // Any failure is reported as an empty array, so listeners get an
                        // ImageFetched event for every index that was handed out.
                        imageBytes = new byte[0];
                    }
                }

                // Raised on a thread-pool thread; Windows Forms handlers must marshal back to the
                // UI thread before touching controls.
                imageRetrieved(imageRetrieveIndex, imageBytes);

            });

            return true;
        }

        private byte[] getImageBytes(AttachmentID attachment_id, int imageRetrieveIndex, bool isPermanent, int timeoutMs)
        {
            CheckDoInit();

            List<byte> results = new List<byte>();

            bool imageComplete = false;
            bool imageStarted = false;
            ushort thisPnum = 0;

            DateTime startTime = DateTime.Now;

            // These handlers are attached on each call and removed when it ends, so no earlier
            // download keeps receiving events on the shared manager.
            OnAttachmentStreamNewDataDel onData = delegate (ClientAttachmentManager sender, AttachmentID aid, byte[] data, ushort pNum)
            {
                if (!imageComplete && aid == attachment_id)
                {
                    //Image Complete is false and the new attachment's id matches
                    if (data != null && data.Length != 0)
                    {
                        //This is the image, check for order and then add the data
                        while (thisPnum < pNum)
                        {
                            // While a packet arrives ahead of its turn (pNum greater than the
                            // count appended so far), the handler waits for earlier packets so
                            // bytes are appended in sequence; after timeoutMs from the request it
                            // stops waiting and appends out of order.
                            if ((DateTime.Now - startTime).TotalMilliseconds > timeoutMs)
                            {
                                break;
                            }
                            System.Threading.Thread.Sleep(1);
                        }
                        lock (results)
                        {
                            results.AddRange(data);
                            // thisPnum counts appended packets, so packets are expected to be
                            // numbered 0, 1, 2 and so on; the wait loop above depends on this
                            // count to release later packets.
                            thisPnum++;
                        }

                        imageStarted = true;
                    }
                }
            };
            OnAttachmentStreamEndDel onEnd = delegate (ClientAttachmentManager sender, AttachmentID aid)
            {
                if (aid == attachment_id)
                {
                    //That's the whole image!
                    imageComplete = true;
                }
            };
            attachments.OnAttachmentStreamNewData += onData;
            attachments.OnAttachmentStreamEnd += onEnd;

            bool status = attachments.SendHistoryAttachmentRequest(attachment_id, true, AttachmentResizing.NO_RESIZE, 150, 0, isPermanent);

            // Once data has started arriving the limit doubles, measured from the request rather
            // than from the first packet: with timeoutMs 5000 a transfer that has started is
            // abandoned at 10000 ms.
            int maxTimeWhenIsStarted = timeoutMs * 2;

            if (status)
            {
                // The loop ends on a stream end, on no data within timeoutMs, or on an unfinished
                // stream past twice that; any bytes gathered so far are still returned, so a
                // partial image is possible.
                while (!imageComplete)
                {
                    System.Threading.Thread.Sleep(1);

                    if (!imageStarted)
                    {

                        //Image has not been started in this much time, give up
                        if ((DateTime.Now - startTime).TotalMilliseconds > timeoutMs)
                        {
                            break;
                        }
                    }
                    else
                    {
                        if (!imageComplete)
                        {
                            if ((DateTime.Now - startTime).TotalMilliseconds > maxTimeWhenIsStarted)
                            {
                                break;
                            }
                        }
                    }
                }
            }

            attachments.OnAttachmentStreamNewData -= onData;
            attachments.OnAttachmentStreamEnd -= onEnd;

            byte[] imageBytes = new byte[0];
            lock (results)
            {
                imageBytes = results.ToArray();
            }

            return imageBytes;
        }
    }
}
