// Stand-in for the settings part of the maker's "TurboVUi" library (not available): the gateway
// settings, the requests and replies of the settings port, and the enums they carry, as the
// settings tool and the gateway stand-in use them. All [Serializable] with public fields.
using System;
using System.ComponentModel;

namespace TurboVUi;

/// <summary>The UDP/TCP ports of the settings protocol.</summary>
public static class GALRITIX_Global
{
    /// <summary>The gateway's port: TCP on its address, and UDP (probes and requests).</summary>
    public const ushort GALRITIXPortTx = 48010;
    /// <summary>The settings tool's UDP port, where the gateway's datagram replies arrive.</summary>
    public const ushort GALRITIXPortRx = 48011;
}

public enum GALRITIX_ERROR
{
    NONE = 0,
    GALRITIX_ERROR_NONE = NONE,
    INVALID_PASSWORD,
    INVALID_MAC,
    NO_RESPONSE,
    GALRITIX_ERROR_RADIO_BUSY,
    GALRITIX_ERROR_RADIO_SCANNING,
}

public enum RadioConnectionType { RCT_NONE, RCT_MOTOTRBO_CAPACITY_PLUS, RCT_NEXEDGE, RCT_L3HARRIS_ANALOG_4WIRE }

public enum SystemType { GALRITIX, TurboVUiServer }

public enum MobileMappingMode { Low, High }

public enum MobileViewMode { SubscriberBased, ChannelBased, ChannelBasedV2 }

public enum GPS_MODE { GPS_MODE_PASSIVE }

public enum IOActiveState
{
    [Description("Active Low")] ActiveLow,
    [Description("Active High")] ActiveHigh,
}

/// <summary>
/// versionUnknown and v3_0 are one value: the form designer wrote the default v3_0 of
/// MultiSpeakCtrl.Version under the name versionUnknown.
/// </summary>
public enum MultiSpeakVersion
{
    versionUnknown = 0,
    v3_0 = versionUnknown,
    v4_1,
    v4_1_0,
}

public enum RTPEncodingType
{
    PCMU = 0,
    PcmU = PCMU,
    ULAW = PCMU,
    G722,
    dynamic_rxtxms,
    dynamic_rxtx80ms,
    dynamic_tx80ms,
    dynamic_PCMU,
    BV32,
    ALAW,
    PCM16,
    Opus20K_40ms,
}

public enum Status_ChannelType { Type1, Type2 }

public enum Status_SystemMode { Conventional, Trunked }

public enum TxAniType { Disabled, Ptt, PttMonitor, Beep }

/// <summary>The groups of ImportForm; INTERNAL fields are never imported.</summary>
public enum ImportSettingGroup { GENERAL, ACCOUNTS, RADIO_ALIAS, ZONE_CHAN, ENHANCED_UI, INTERNAL }

[AttributeUsage(AttributeTargets.Field)]
public class ImportSettingGroupAttribute : Attribute
{
    public ImportSettingGroupAttribute(ImportSettingGroup settingsGroup)
    {
        SettingsGroup = settingsGroup;
    }

    public ImportSettingGroup SettingsGroup { get; }
}

[Serializable]
public class NetworkInfo
{
    public bool DHCP;
    public string IpAddress;
    public string Subnet;
    public string Gateway;
    public string DNSServer;
    public string MACAddress;

    public NetworkInfo()
    {
    }

    public NetworkInfo(bool dhcp, string ipAddress, string subnet, string gateway, string dnsServer)
    {
        DHCP = dhcp;
        IpAddress = ipAddress;
        Subnet = subnet;
        Gateway = gateway;
        DNSServer = dnsServer;
    }
}

[Serializable]
public class RadioNetworkInfo
{
    public string IpAddress;
}

[Serializable]
public class GALRITIXUserAccount
{
    public string User;
    public string Pass;

    public GALRITIXUserAccount()
    {
    }

    public GALRITIXUserAccount(string user, string pass)
    {
        User = user;
        Pass = pass;
    }
}

[Serializable]
public class GALRITIXRadioAlias
{
    public uint RadioId;
    public string RadioAlias;

    public GALRITIXRadioAlias()
    {
    }

    public GALRITIXRadioAlias(uint radioId, string radioAlias)
    {
        RadioId = radioId;
        RadioAlias = radioAlias;
    }
}

[Serializable]
public class RTPDestination
{
    /// <summary>"host:port".</summary>
    public string DestinationIPAndPort;
    public RTPEncodingType EncodingType;
    /// <summary>1 when Reserved4 holds a frame size.</summary>
    public int Reserved3;
    /// <summary>The frame size in milliseconds.</summary>
    public int Reserved4;

    public RTPDestination()
    {
    }

    public RTPDestination(string destinationIPAndPort, RTPEncodingType encodingType, bool useFrameSize, int frameSizeMs)
    {
        DestinationIPAndPort = destinationIPAndPort;
        EncodingType = encodingType;
        Reserved3 = useFrameSize ? 1 : 0;
        Reserved4 = frameSizeMs;
    }
}

[Serializable]
public class RTPSettings
{
    public bool RTPEnabled;
    public RTPDestination[] Desintations = new RTPDestination[0];
}

/// <summary>A MOTOTRBO channel's alias and visibility.</summary>
[Serializable]
public class GALRITIXChannel
{
    public int Number;
    public string Alias;
    public bool Visible = true;
}

/// <summary>A MOTOTRBO zone's alias and its channels.</summary>
[Serializable]
public class GALRITIXZone
{
    public int Number;
    public string Alias;
    public GALRITIXChannel[] Channels = new GALRITIXChannel[0];
}

/// <summary>A channel in an enhanced UI scan group, naming a zone's channel.</summary>
[Serializable]
public class EnhancedUIScanChannel
{
    public string name;
    public int zoneNumber;
    public int channelNumber;
}

[Serializable]
public class EnhancedUIScanGroup
{
    public string name;
    public AttachmentID attachmentId = new AttachmentID();
    public EnhancedUIScanChannel[] channels = new EnhancedUIScanChannel[0];
}

[Serializable]
public class GenericChannel
{
    public int Number;
    public string Name;
    public Status_ChannelType Type;
    public Status_SystemMode SystemMode;
    public bool Deleted;
    public TxAniType AnalogTransmitAniMode;

    public GenericChannel()
    {
    }

    public GenericChannel(int number, string name, Status_ChannelType type, Status_SystemMode systemMode, bool deleted, TxAniType analogTransmitAniMode)
    {
        Number = number;
        Name = name;
        Type = type;
        SystemMode = systemMode;
        Deleted = deleted;
        AnalogTransmitAniMode = analogTransmitAniMode;
    }
}

[Serializable]
public class GenericZone
{
    public int Number;
    public string Name;
    public GenericChannel[] Channels = new GenericChannel[0];
}

/// <summary>The status of the permanent patch connection at index Id of PermPatchConnections.</summary>
[Serializable]
public class PermPatchStatus
{
    public int Id;
    public bool Active;
    public string Status;
}

/// <summary>The settings that are both read from and written to the gateway.</summary>
[Serializable]
public class GALRITIXSettings
{
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public RadioConnectionType RadioType;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string Name;
    [ImportSettingGroup(ImportSettingGroup.ACCOUNTS)] public string AdminPassword;
    [ImportSettingGroup(ImportSettingGroup.ACCOUNTS)] public string UserPassword;
    [ImportSettingGroup(ImportSettingGroup.ACCOUNTS)] public GALRITIXUserAccount[] Accounts = new GALRITIXUserAccount[0];
    /// <summary>The gateway's own address and MAC: never imported from another gateway's file.</summary>
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public NetworkInfo NetworkInfo = new NetworkInfo();
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public byte CAINetwork;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public byte CAIGroupNetwork;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public ushort ARSPort;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public ushort TMSPort;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool Analog4WireMode;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int Analog4WireTOT;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public byte ARSRefreshRate;
    /// <summary>The TurboVUi server port (TurboVUiEndPoint.DefaultPort on the stand-in).</summary>
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public ushort ServerPort;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string NTPServer;
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public DateTime time;
    /// <summary>A capability of the gateway, not a setting: never imported.</summary>
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public bool CanConfigRadioAliases;
    [ImportSettingGroup(ImportSettingGroup.RADIO_ALIAS)] public GALRITIXRadioAlias[] RadioAliases = new GALRITIXRadioAlias[0];
    [ImportSettingGroup(ImportSettingGroup.ZONE_CHAN)] public GALRITIXZone[] Zones = new GALRITIXZone[0];
    [ImportSettingGroup(ImportSettingGroup.ZONE_CHAN)] public GenericZone[] NexedgeZones = new GenericZone[0];
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public string EnhancedUITitle;
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public EnhancedUIScanGroup[] EnhancedUIScanGroups = new EnhancedUIScanGroup[0];
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public AttachmentID EnhancedUIAttachmentId = new AttachmentID();
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public GPS_MODE GPSMode;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public uint[] GPSPollList = new uint[0];
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool GPSEnabled;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public ushort GPSMinPollRate;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int OwnAnalogFleet;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int OwnAnalogId;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int OwnDigitalId;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int FleetsyncResetTimer;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int NxdnResetTimer;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int ReceivePttIdWaitTimeoutMs;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int AnalogOnlineStatus;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int AnalogOfflineStatus;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int DigitalOnlineStatus;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int DigitalOfflineStatus;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int DigitalHornAlertStatus;
    /// <summary>Imported and exported only through the licence key buttons.</summary>
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public string LicenseKey;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public IOActiveState TxActiveState;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public IOActiveState RxActiveState;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool BasicRxTx_TransmitInterrupt;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool EnableVOX;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int VOXActicationLevel;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int VOXDeactivationHangtime;
    /// <summary>A capability of the gateway, not a setting: never imported.</summary>
    [ImportSettingGroup(ImportSettingGroup.INTERNAL)] public bool SupportsTimeoutTimerSettings;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int TransmitTimeout;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool PttTimeoutTimerEnabled;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int PttTimeoutTimerSeconds;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool CorTimeoutTimerEnabled;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public int CorTimeoutTimerSeconds;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public RTPSettings RTPSettings = new RTPSettings();
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool MultiSpeakEnabled;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string MultiSpeakUrl;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string MultiSpeakUserId;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string MultiSpeakPass;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public MultiSpeakVersion MultiSpeakVersion = MultiSpeakVersion.v3_0;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public string[] PermPatchConnections = new string[0];
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public MobileMappingMode MobileMappingMode;
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public MobileViewMode MobileViewMode;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public bool MobileShowChannelScanButton;
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public bool MobileHidePttButton;
    [ImportSettingGroup(ImportSettingGroup.ENHANCED_UI)] public bool MobileEnhancedScanChannelsClickable;
    [ImportSettingGroup(ImportSettingGroup.GENERAL)] public RadioNetworkInfo[] StaticMOTOTRBOInterfaces = new RadioNetworkInfo[0];
}

/// <summary>The fields that every request carries; GALRITIX_Protocol sets them by reflection.</summary>
[Serializable]
public class GALRITIXRequest
{
    public byte CTIProtocolVersion;
    public byte CTIProtocolId;
    /// <summary>The MAC of the gateway addressed; empty for a broadcast.</summary>
    public string Target;
    public string Password;
}

[Serializable]
public class GALRITIXProbe : GALRITIXRequest
{
}

[Serializable]
public class GALRITIXProbeResponse
{
    public string Name;
    public NetworkInfo NetworkInfo = new NetworkInfo();
}

[Serializable]
public class GALRITIXGetSettings : GALRITIXRequest
{
    public bool RefreshLicenseStatus;
}

/// <summary>The gateway's settings, with what it reports about itself.</summary>
[Serializable]
public class GALRITIXGetSettingsResponse : GALRITIXSettings
{
    public GALRITIX_ERROR error;
    public SystemType SystemType;
    public string SoftwareVersion = "";
    public string GatewaySerialNumber;
    public string OsProductName = "";
    public string OsVersion = "";
    public string OsLicenseStatus = "";
    public bool WUServiceEnabled;
    public string WUState;
    public DateTime WULastInstallationSuccessDate;
    public DateTime WULastSearchSuccessDate;
    public int WUAvailableUpdates;
    public bool EnhancedUIAvailable;
    public bool EnhancedUILicensed;
    public bool PictureAttachmentsAvailable;
    public bool PictureAttachmentsLicensed;
    public bool mobileMappingOptionAvailable;
    public bool mobileMappingLicensed;
    public bool MobileChannelScanAvailable;
    public bool MobileChannelScanLicensed;
    public bool HasRTPOption;
    public bool HasRTPFrameSizeFeature;
    public bool HasMultiSpeakOption;
    public bool HasMultiSpeakV4Feature;
    public bool HasMultiSpeak_V4_1_0_Feature;
    public bool HasPermPatchFeature;
    public bool HasVOXOption;
    public bool hasSoloLicensesParam;
    public int SoloLicenses;
    public PermPatchStatus[] PermPatchStatuses = new PermPatchStatus[0];
}

/// <summary>The settings to store, with the actions the gateway takes after storing them.</summary>
[Serializable]
public class GALRITIXSetSettings : GALRITIXSettings
{
    public byte CTIProtocolVersion;
    public byte CTIProtocolId;
    public string Target;
    public string Password;
    public bool RestartGateway;
    public bool WUDownloadAndInstallUpdates;
}

[Serializable]
public class GALRITIXSetSettingsResponse
{
    public GALRITIX_ERROR error;
}

[Serializable]
public class GALRITIXRestartGatewayRequest : GALRITIXRequest
{
}

[Serializable]
public class GALRITIXStartSambaRequest : GALRITIXRequest
{
}

[Serializable]
public class GALRITIXStartFileWebServerRequest : GALRITIXRequest
{
    public int WebServerRequestVersion;
}
