using System;
using System.IO;
using TurboVUi;

namespace GALRITIX.Attachments
{
    /// <summary>
    /// Owns attachmentStream, which Dispose closes.
    /// </summary>
    public class AttachmentItem : IDisposable
    {
        public event AttachmentItemStatusChangedHandler AttachmentItemStatusChanged;

        public AttachmentID attachment_id;
        public Stream attachmentStream;
        public string fileName;
        public UInt16 attachmentIndex;
        public Int64 fileSize;

        // target coordinates
        public float lat;
        public float lon;

        public string description;
        public bool isPermanent;
        private AttachmentState state;
        private string failReason;
        public AttachmentState State 
        { 
            get{return state;}
            set { state = value; }
        }
        public string FailReason
        {
            get { return failReason; }
            set { failReason = value; }
        }

        private long totalBytesSent;
        public Int64 TotalBytesSent
        {
            get { return totalBytesSent; }
            set { totalBytesSent = value; }
        }

        ///creates attachments that only the server has
        public AttachmentItem(string fileName, long fileSize, float lat, float lon, string description)
        {
            this.fileName = fileName;
            // There is no stream here, because the file exists only on the server.
            this.State = AttachmentState.FromServer;
            this.fileSize = fileSize;
            this.lat = lat;
            this.lon = lon;
            this.description = description;
        }

        public AttachmentItem(string fileName, Stream attachmentStream, Int64 fileSize, float lat, float lon, string description)
        {
            this.fileName = fileName;
            // The stream now belongs to this item and is closed by Dispose. State is not set, so
            // it keeps the enum's default value.
            this.attachmentStream = attachmentStream;
            this.fileSize = fileSize;
            this.lat = lat;
            this.lon = lon;
            this.description = description;
        }

        /// <summary>
        /// The State and TotalBytesSent setters raise nothing, so call this after changing them.
        /// </summary>
        public void OnStatusChanged()
        {
            if (AttachmentItemStatusChanged != null)
                AttachmentItemStatusChanged(this);
        }

        public void Dispose()
        {
            if (this.attachmentStream != null)
            {
                this.attachmentStream.Dispose();
                // Nulling the field makes a second Dispose do nothing.
                this.attachmentStream = null;
            }
        }
    }
}
