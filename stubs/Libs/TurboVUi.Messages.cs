// Stand-in for the messages of the maker's "TurboVUi" library (not available): login, beep,
// picture attachments (upload, download, history) and the firmware upgrade, as they travel
// between TurboVUi_Gateway_Client and the TurboVUi server port (the gateway stand-in).
using System;

namespace TurboVUi;

public static class ICUCONSTANTS
{
    /// <summary>The user name with which the settings tool logs in to the TurboVUi server.</summary>
    public const string TURBOUISERVER_USERNAME = "ICUSettings";
    /// <summary>The gateway's web port (log folder).</summary>
    public const int TURBOUI_SERVER_PORT = 48080;
    /// <summary>The gateway's admin web port (log, audio and archive folders).</summary>
    public const int TURBOUI_SERVER_ADMIN_PORT = 48081;
}

public enum LICENSE_TYPE { LICENSE_TYPE_ZERO, ALPHA_B, TurboVUiLicensePlus }

public enum LOGIN_REPLY
{
    /// <summary>No answer yet: not connected, or the gateway did not reply.</summary>
    LoginReplyNoResponse,
    LoginReply_Successful,
    LoginReplyServerAlreadyLoggedIn,
    LoginReplyInvalidPassword,
}

public enum AttachmentState { Pending, Requesting, Sending, Complete, Failed, FromServer }

public enum AttachmentResizing { NO_RESIZE }

public enum QueryHistoryFilter { All, Attachment }

/// <summary>The first message of a session: the client's credentials.</summary>
[Serializable]
public class LoginMsg
{
    public string User;
    public string Password;
    public LICENSE_TYPE LicenseType;
    public string DispatchLicenseIdInst;
    public string BuildVersion;
    public bool IgnoreVersion;
}

/// <summary>The gateway's answer to LoginMsg.</summary>
[Serializable]
public class LoginReply
{
    public LOGIN_REPLY response;

    public LoginReply()
    {
    }

    public LoginReply(LOGIN_REPLY response)
    {
        this.response = response;
    }
}

/// <summary>Asks the gateway to beep (Identify).</summary>
[Serializable]
public class BeepMsg
{
}

[Serializable]
public class User
{
    public uint Id;
    public string Name;

    public static User CreateUnknownId()
    {
        return new User { Id = 0, Name = "" };
    }
}

/// <summary>A stored attachment; equal when id and file name are.</summary>
[Serializable]
public class AttachmentID
{
    public long id;
    public string filename;

    public AttachmentID()
    {
    }

    public AttachmentID(long id, string filename)
    {
        this.id = id;
        this.filename = filename;
    }

    public override bool Equals(object obj)
    {
        return obj is AttachmentID other && other.id == id && (other.filename ?? "") == (filename ?? "");
    }

    public override int GetHashCode()
    {
        return id.GetHashCode() ^ (filename ?? "").GetHashCode();
    }

    public static bool operator ==(AttachmentID a, AttachmentID b)
    {
        return a is null ? b is null : a.Equals(b);
    }

    public static bool operator !=(AttachmentID a, AttachmentID b)
    {
        return !(a == b);
    }

    public override string ToString()
    {
        return id + ":" + filename;
    }
}

/// <summary>Asks to upload a file; answered by RequestToSendAttachmentReplyMsg with its new id.</summary>
[Serializable]
public class RequestToSendAttachmentMsg
{
    public string fileName;
    public long fileSize;
    public float lat;
    public float lon;
    public string description;
    public bool isPermanent;

    public RequestToSendAttachmentMsg(string fileName, long fileSize, float lat, float lon, string description, bool isPermanent)
    {
        this.fileName = fileName;
        this.fileSize = fileSize;
        this.lat = lat;
        this.lon = lon;
        this.description = description;
        this.isPermanent = isPermanent;
    }
}

[Serializable]
public class RequestToSendAttachmentReplyMsg
{
    /// <summary>The new id; its filename is the requested one.</summary>
    public AttachmentID attachment_id;
    public bool success;
    public string FailReason;
}

/// <summary>One chunk of an attachment, numbered from 0; sent both ways.</summary>
[Serializable]
public class AttachmentStreamDataMsg
{
    public AttachmentID attachment_id;
    public ushort idx;
    public byte[] data;
    public bool isPermanent;

    public AttachmentStreamDataMsg(AttachmentID attachment_id, ushort idx, byte[] data, bool isPermanent)
    {
        this.attachment_id = attachment_id;
        this.idx = idx;
        this.data = data;
        this.isPermanent = isPermanent;
    }
}

/// <summary>Ends an attachment's chunks; sent both ways.</summary>
[Serializable]
public class AttachmentStreamEndMsg
{
    public AttachmentID attachment_id;
    public bool isPermanent;

    public AttachmentStreamEndMsg(AttachmentID attachment_id, bool isPermanent)
    {
        this.attachment_id = attachment_id;
        this.isPermanent = isPermanent;
    }
}

/// <summary>Asks for a stored attachment: answered by its chunks, then AttachmentStreamEndMsg.</summary>
[Serializable]
public class HistoryAttachmentFileStartMsg
{
    public AttachmentID attachment_id;
    public bool exifRotate;
    public AttachmentResizing resizing;
    public float width;
    public float height;
    public bool isPermanent;

    public HistoryAttachmentFileStartMsg(AttachmentID attachment_id, bool exifRotate, AttachmentResizing resizing, float width, float height, bool isPermanent)
    {
        this.attachment_id = attachment_id;
        this.exifRotate = exifRotate;
        this.resizing = resizing;
        this.width = width;
        this.height = height;
        this.isPermanent = isPermanent;
    }
}

/// <summary>A stored attachment as the history lists it.</summary>
[Serializable]
public class GWAttachmentHistoryEventV2
{
    public AttachmentID attachment_id;
    public DateTime timestamp;
    public string fileName;
    public long fileSize;
    public string description;
    public bool isPermanent;
}

/// <summary>Asks for up to maxItemsToReturn history entries from start; answered by QueryHistoryReplyMsg.</summary>
[Serializable]
public class QueryHistoryMsg
{
    public DateTime start;
    public User user;
    public bool searchForward;
    public uint maxItemsToReturn;
    public bool isPermanent;
    public QueryHistoryFilter Filter;

    public QueryHistoryMsg(DateTime start, User user, bool searchForward, uint maxItemsToReturn, bool isPermanent)
    {
        this.start = start;
        this.user = user;
        this.searchForward = searchForward;
        this.maxItemsToReturn = maxItemsToReturn;
        this.isPermanent = isPermanent;
    }
}

[Serializable]
public class QueryHistoryReplyMsg
{
    public DateTime start;
    public User user;
    public bool searchForward;
    public uint maxItemsToReturn;
    public QueryHistoryFilter Filter;
    public GWAttachmentHistoryEventV2[] attachments = new GWAttachmentHistoryEventV2[0];
}

/// <summary>Asks for the most recent history entries; answered by QueryMostRecentHistoryReplyMsg.</summary>
[Serializable]
public class QueryMostRecentHistoryMsg
{
    public QueryHistoryFilter Filter;
}

[Serializable]
public class QueryMostRecentHistoryReplyMsg
{
    public QueryHistoryFilter Filter;
    public GWAttachmentHistoryEventV2[] attachments = new GWAttachmentHistoryEventV2[0];
}

/// <summary>Starts a firmware upgrade; then FirmwareUpgradeDataMsg chunks and FirmwareUpgradeEndMsg.</summary>
[Serializable]
public class FirmwareUpgradeStartMsg
{
    public string FileName;
    public long Length;
    public string Password;
}

[Serializable]
public class FirmwareUpgradeDataMsg
{
    public long Offset;
    public byte[] Data;
}

[Serializable]
public class FirmwareUpgradeEndMsg
{
    /// <summary>Shared.Crc32 of the whole file.</summary>
    public uint Crc32;
}

/// <summary>The gateway's answer to the firmware upgrade messages.</summary>
[Serializable]
public class FirmwareUpgradeReplyMsg
{
    public bool Success;
    public string Message;
}
