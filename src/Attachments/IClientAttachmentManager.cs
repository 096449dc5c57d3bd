/*
 * Declares the event delegate types for attachment streams and item status, and the contract for a
 * manager that prepares picture uploads and requests attachments from history.
 */
using System;
using System.IO;
using TurboVUi;

namespace GALRITIX.Attachments
{
    /// <summary>
    /// Both stream delegates pass the concrete ClientAttachmentManager as sender, so handlers get
    /// that class rather than the interface.
    /// </summary>
    public delegate void OnAttachmentStreamEndDel(ClientAttachmentManager sender, AttachmentID attachment_id);
    public delegate void OnAttachmentStreamNewDataDel(ClientAttachmentManager sender, AttachmentID attachment_id, byte[] data, ushort idx);
    public delegate void AttachmentItemStatusChangedHandler(AttachmentItem attachmentItem);

    /// <summary>
    /// Queues pictures for upload to the gateway and relays the attachment data it sends back.
    /// </summary>
    public interface IClientAttachmentManager : IDisposable
    {
        event OnAttachmentStreamEndDel OnAttachmentStreamEnd;
        event OnAttachmentStreamNewDataDel OnAttachmentStreamNewData;

        AttachmentItem PrepareAttachment(Stream attachmentStream, string fileName, long fileSize, float lat, float lon, string description, bool isPermanent);
        bool SendHistoryAttachmentRequest(AttachmentID aid, bool exifRotate, AttachmentResizing attachmentScaling, float width, float height, bool isPermanent);
    }
}
