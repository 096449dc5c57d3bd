// Stand-in for the radio gateway device (not available here): a console program that the settings
// tool can find, read, write, restart and exchange pictures with, on loopback only. It holds the
// settings of the file named on its command line (CustomSerializer.FileSettingsSerializer format) in
// memory and prints one line for each request it handles. It answers:
// - UDP on GALRITIX_Global.GALRITIXPortTx: probes and requests, answered to the sender's address on
//   GALRITIXPortRx (a reply may carry the settings and their password), framed as GALRITIX_Protocol
//   frames them (CRC32, payload);
// - TCP on the same port: the same requests, framed as AsyncSocket.ObjectFrame;
// - TCP on its settings' ServerPort: TurboVUi client sessions (login, beep, attachments, history,
//   firmware upgrade);
// - HTTP on ICUCONSTANTS.TURBOUI_SERVER_PORT and TURBOUI_SERVER_ADMIN_PORT: its log folder, once a
//   file web server request with its password was accepted; before that and after a refused one,
//   a refusal (403).
// Every "...Licensed" flag is reported false, and an imported licence key unlocks nothing.
// Usage: GatewayStandIn.exe <settings file> [--address 127.0.0.1] [--logs <folder>]
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading;
using AsyncSocket;
using CustomSerializer;
using Shared;
using TurboVUi;

namespace GatewayStandIn;

public static class Program
{
    private static readonly object settingsLock = new object();
    private static GALRITIXGetSettingsResponse settings;
    private static IPAddress address = IPAddress.Loopback;
    private static string logFolder = Path.Combine(Path.GetTempPath(), "GatewayStandIn", "logs");
    private static volatile bool webServerStarted;

    public static int Main(string[] args)
    {
        string settingsFile = null;
        for (int i = 0; i < args.Length; i++)
        {
            if (args[i] == "--address" && i + 1 < args.Length)
                address = IPAddress.Parse(args[++i]);
            else if (args[i] == "--logs" && i + 1 < args.Length)
                logFolder = args[++i];
            else
                settingsFile = args[i];
        }
        if (settingsFile == null)
        {
            Console.Error.WriteLine("Usage: GatewayStandIn.exe <settings file> [--address 127.0.0.1] [--logs <folder>]");
            return 2;
        }

        settings = new GALRITIXGetSettingsResponse();
        FileSettingsSerializer.LoadSettings(settingsFile, settings);
        settings.NetworkInfo.IpAddress = address.ToString();
        foreach (FieldInfo field in typeof(GALRITIXGetSettingsResponse).GetFields().Where(f => f.Name.EndsWith("Licensed")))
            field.SetValue(settings, false);
        Directory.CreateDirectory(logFolder);

        var udp = new AllAdapterBroadcastSocket(GALRITIX_Global.GALRITIXPortTx);
        udp.OnReceiveData += (socket, data, remote, iface) => OnDatagram(udp, data, remote);
        Listen(GALRITIX_Global.GALRITIXPortTx, "settings", ServeSettingsConnection);
        Listen(settings.ServerPort, "TurboVUi", ServeTurboVUiSession);
        ServeHttp(ICUCONSTANTS.TURBOUI_SERVER_PORT);
        ServeHttp(ICUCONSTANTS.TURBOUI_SERVER_ADMIN_PORT);

        Log("gateway stand-in '" + settings.Name + "' (" + settings.RadioType + ", MAC " + settings.NetworkInfo.MACAddress + ") on " + address
            + ": settings port " + GALRITIX_Global.GALRITIXPortTx + " (TCP, UDP), TurboVUi port " + settings.ServerPort
            + ", web ports " + ICUCONSTANTS.TURBOUI_SERVER_PORT + " and " + ICUCONSTANTS.TURBOUI_SERVER_ADMIN_PORT + ", log folder " + logFolder);
        Thread.Sleep(Timeout.Infinite);
        return 0;
    }

    /// <summary>Prints the line and appends it to gateway.log in the log folder that the web ports list.</summary>
    private static void Log(string line)
    {
        line = DateTime.Now.ToString("HH:mm:ss") + " " + line;
        lock (settingsLock)
        {
            Console.WriteLine(line);
            try
            {
                File.AppendAllText(Path.Combine(logFolder, "gateway.log"), line + Environment.NewLine);
            }
            catch (IOException)
            {
            }
        }
    }

    private static void Listen(int port, string name, Action<TcpClient> serve)
    {
        var listener = new TcpListener(address, port);
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
        listener.Start();
        new Thread(() =>
        {
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                new Thread(() =>
                {
                    try
                    {
                        using (client)
                            serve(client);
                    }
                    catch (Exception e) when (e is IOException || e is SocketException || e is ObjectDisposedException)
                    {
                        // the peer went away
                    }
                }) { IsBackground = true, Name = name }.Start();
            }
        }) { IsBackground = true, Name = name + " listener" }.Start();
    }

    // ---- settings protocol -------------------------------------------------------------------

    private static void OnDatagram(AllAdapterBroadcastSocket udp, byte[] data, IPEndPoint remote)
    {
        if (data.Length <= 4 || Crc32.ComputeChecksum(data.Skip(4).ToArray()) != BitConverter.ToUInt32(data, 0))
            return;
        object reply;
        try
        {
            reply = Handle(CompactSerializer.Deserialize(data.Skip(4).ToArray()), "UDP " + remote);
        }
        catch (Exception e)
        {
            Log("UDP " + remote + ": unreadable datagram (" + e.Message + ")");
            return;
        }
        if (reply == null)
            return;
        byte[] payload = CompactSerializer.Serialize(reply);
        udp.SendTo(BitConverter.GetBytes(Crc32.ComputeChecksum(payload)).Concat(payload).ToArray(), new IPEndPoint(remote.Address, GALRITIX_Global.GALRITIXPortRx));
    }

    private static void ServeSettingsConnection(TcpClient client)
    {
        NetworkStream stream = client.GetStream();
        object request;
        while ((request = ObjectFrame.Read(stream)) != null)
        {
            object reply = Handle(request, "TCP " + client.Client.RemoteEndPoint);
            if (reply != null)
                ObjectFrame.Write(stream, reply);
        }
    }

    /// <summary>The answer to a settings request, or null for what the gateway does not answer.</summary>
    private static object Handle(object request, string from)
    {
        lock (settingsLock)
        {
            if (request is GALRITIXProbe)
            {
                Log(from + ": probe, answered with " + address + " / " + settings.NetworkInfo.MACAddress);
                return new GALRITIXProbeResponse { Name = settings.Name, NetworkInfo = Copy(settings.NetworkInfo) };
            }
            string target, password;
            if (request is GALRITIXRequest r)
            {
                target = r.Target;
                password = r.Password;
            }
            else if (request is GALRITIXSetSettings s)
            {
                target = s.Target;
                password = s.Password;
            }
            else
            {
                Log(from + ": " + request.GetType().Name + " ignored");
                return null;
            }

            GALRITIX_ERROR error = GALRITIX_ERROR.NONE;
            if (!string.IsNullOrEmpty(target) && !string.Equals(target, settings.NetworkInfo.MACAddress, StringComparison.OrdinalIgnoreCase))
                error = GALRITIX_ERROR.INVALID_MAC;
            else if ((password ?? "") != (settings.AdminPassword ?? ""))
                error = GALRITIX_ERROR.INVALID_PASSWORD;
            if (error != GALRITIX_ERROR.NONE)
            {
                Log(from + ": " + request.GetType().Name + " refused: " + error);
                if (request is GALRITIXStartFileWebServerRequest)
                    webServerStarted = false;
                return request is GALRITIXGetSettings
                    ? new GALRITIXGetSettingsResponse { error = error, NetworkInfo = settings.NetworkInfo }
                    : new GALRITIXSetSettingsResponse { error = error };
            }

            switch (request)
            {
                case GALRITIXGetSettings get:
                    if (get.RefreshLicenseStatus)
                        Log(from + ": refreshes the Windows licence status: " + settings.OsLicenseStatus);
                    Log(from + ": settings read");
                    settings.error = GALRITIX_ERROR.NONE;
                    settings.time = DateTime.UtcNow;
                    return Copy(settings);
                case GALRITIXSetSettings set:
                    Store(set, from);
                    break;
                case GALRITIXRestartGatewayRequest _:
                    Log(from + ": restart requested: the gateway would restart now");
                    break;
                case GALRITIXStartSambaRequest _:
                    Log(from + ": would start its Samba share");
                    break;
                case GALRITIXStartFileWebServerRequest web:
                    webServerStarted = true;
                    Log(from + ": file web server (request version " + web.WebServerRequestVersion + ") started: http://" + address + ":"
                        + ICUCONSTANTS.TURBOUI_SERVER_PORT + "/logapi/audiofile/");
                    break;
                default:
                    Log(from + ": " + request.GetType().Name + " ignored");
                    return null;
            }
            return new GALRITIXSetSettingsResponse { error = GALRITIX_ERROR.NONE };
        }
    }

    /// <summary>A copy taken under the lock, so that a reply is not changed while it is sent.</summary>
    private static T Copy<T>(T obj)
    {
        return (T)CompactSerializer.Deserialize(CompactSerializer.Serialize(obj));
    }

    /// <summary>
    /// Keeps the written settings. The gateway's own radio type, MAC and capabilities stay; an empty
    /// admin password, licence key, NEXEDGE zone list or GPS poll list leaves the one held; a licence
    /// key unlocks nothing.
    /// </summary>
    private static void Store(GALRITIXSetSettings set, string from)
    {
        var kept = new[] { "RadioType", "CanConfigRadioAliases", "SupportsTimeoutTimerSettings", "time", "NetworkInfo", "LicenseKey", "AdminPassword" };
        foreach (FieldInfo field in typeof(GALRITIXSettings).GetFields())
        {
            object value = field.GetValue(set);
            // The tool sends these two lists empty as fixed values, since it does not edit them.
            bool fixedEmptyList = (field.Name == "NexedgeZones" || field.Name == "GPSPollList") && value is Array a && a.Length == 0;
            if (!kept.Contains(field.Name) && value != null && !fixedEmptyList)
                field.SetValue(settings, value);
        }
        if (!string.IsNullOrEmpty(set.AdminPassword))
            settings.AdminPassword = set.AdminPassword;
        if (set.NetworkInfo != null)
        {
            string mac = settings.NetworkInfo.MACAddress;
            if (set.NetworkInfo.IpAddress != address.ToString() || set.NetworkInfo.DHCP)
                Log(from + ": would take the address " + (set.NetworkInfo.DHCP ? "from DHCP" : set.NetworkInfo.IpAddress) + " at restart; listens on " + address);
            settings.NetworkInfo = set.NetworkInfo;
            settings.NetworkInfo.MACAddress = mac;
        }
        if (string.IsNullOrEmpty(set.NTPServer))
            Log(from + ": would set its clock to " + set.time.ToString("u"));
        if (!string.IsNullOrEmpty(set.LicenseKey))
        {
            settings.LicenseKey = set.LicenseKey;
            Log(from + ": licence key kept (" + set.LicenseKey.Length + " characters); it unlocks nothing here");
        }
        Log(from + ": settings stored (name '" + settings.Name + "')");
        if (set.WUDownloadAndInstallUpdates)
            Log(from + ": would download and install " + settings.WUAvailableUpdates + " OS updates");
        if (set.RestartGateway)
            Log(from + ": would restart now");
    }

    // ---- TurboVUi server ---------------------------------------------------------------------

    private const int ChunkSize = 32000;
    private static long lastAttachmentId;
    private static readonly Dictionary<AttachmentID, byte[]> attachments = new Dictionary<AttachmentID, byte[]>();
    private static readonly List<GWAttachmentHistoryEventV2> history = new List<GWAttachmentHistoryEventV2>();
    private static readonly Dictionary<string, byte[]> firmware = new Dictionary<string, byte[]>();

    private static void ServeTurboVUiSession(TcpClient client)
    {
        NetworkStream stream = client.GetStream();
        string from = "TurboVUi " + client.Client.RemoteEndPoint;
        var login = ObjectFrame.Read(stream) as LoginMsg;
        if (login == null)
            return;
        string adminPassword;
        lock (settingsLock)
            adminPassword = settings.AdminPassword ?? "";
        bool ok = (login.Password ?? "") == adminPassword;
        Log(from + ": login of '" + login.User + "' " + (ok ? "accepted" : "refused: wrong password"));
        ObjectFrame.Write(stream, new LoginReply(ok ? LOGIN_REPLY.LoginReply_Successful : LOGIN_REPLY.LoginReplyInvalidPassword));
        if (!ok)
            return;

        var uploads = new Dictionary<AttachmentID, (RequestToSendAttachmentMsg request, SortedDictionary<ushort, byte[]> chunks)>();
        string firmwareName = null, firmwareError = null;
        MemoryStream firmwareData = null;
        object msg;
        while ((msg = ObjectFrame.Read(stream)) != null)
        {
            switch (msg)
            {
                case BeepMsg _:
                    Log(from + ": BEEP - the gateway beeps to identify itself");
                    break;
                case RequestToSendAttachmentMsg req:
                    var id = new AttachmentID(Interlocked.Increment(ref lastAttachmentId), req.fileName);
                    uploads[id] = (req, new SortedDictionary<ushort, byte[]>());
                    Log(from + ": attachment '" + req.fileName + "' (" + req.fileSize + " bytes) accepted as " + id);
                    ObjectFrame.Write(stream, new RequestToSendAttachmentReplyMsg { attachment_id = id, success = true });
                    break;
                case AttachmentStreamDataMsg data when data.attachment_id != null && uploads.ContainsKey(data.attachment_id):
                    uploads[data.attachment_id].chunks[data.idx] = data.data;
                    break;
                case AttachmentStreamEndMsg end when end.attachment_id != null && uploads.ContainsKey(end.attachment_id):
                    var upload = uploads[end.attachment_id];
                    uploads.Remove(end.attachment_id);
                    byte[] bytes = upload.chunks.Values.SelectMany(b => b).ToArray();
                    lock (attachments)
                    {
                        attachments[end.attachment_id] = bytes;
                        history.Add(new GWAttachmentHistoryEventV2
                        {
                            attachment_id = end.attachment_id, timestamp = DateTime.UtcNow, fileName = upload.request.fileName,
                            fileSize = bytes.Length, description = upload.request.description, isPermanent = upload.request.isPermanent,
                        });
                    }
                    Log(from + ": attachment " + end.attachment_id + " stored (" + bytes.Length + " bytes)");
                    break;
                case HistoryAttachmentFileStartMsg fetch:
                    byte[] stored;
                    lock (attachments)
                        attachments.TryGetValue(fetch.attachment_id ?? new AttachmentID(), out stored);
                    stored = stored ?? new byte[0];
                    for (int i = 0; i * ChunkSize < stored.Length; i++)
                        ObjectFrame.Write(stream, new AttachmentStreamDataMsg(fetch.attachment_id, (ushort)i, stored.Skip(i * ChunkSize).Take(ChunkSize).ToArray(), fetch.isPermanent));
                    ObjectFrame.Write(stream, new AttachmentStreamEndMsg(fetch.attachment_id, fetch.isPermanent));
                    Log(from + ": attachment " + fetch.attachment_id + " sent (" + stored.Length + " bytes)");
                    break;
                case QueryHistoryMsg query:
                    GWAttachmentHistoryEventV2[] found;
                    lock (attachments)
                    {
                        var matching = history.Where(h => h.isPermanent == query.isPermanent
                            && (query.searchForward ? h.timestamp >= query.start : h.timestamp <= query.start));
                        matching = query.searchForward ? matching.OrderBy(h => h.timestamp) : matching.OrderByDescending(h => h.timestamp);
                        found = matching.Take((int)Math.Min(query.maxItemsToReturn, int.MaxValue)).ToArray();
                    }
                    Log(from + ": history query answered with " + found.Length + " attachments");
                    ObjectFrame.Write(stream, new QueryHistoryReplyMsg
                    {
                        start = query.start, user = query.user, searchForward = query.searchForward,
                        maxItemsToReturn = query.maxItemsToReturn, Filter = query.Filter, attachments = found,
                    });
                    break;
                case QueryMostRecentHistoryMsg recent:
                    GWAttachmentHistoryEventV2[] latest;
                    lock (attachments)
                        latest = history.OrderByDescending(h => h.timestamp).Take(10).ToArray();
                    Log(from + ": most recent history answered with " + latest.Length + " attachments");
                    ObjectFrame.Write(stream, new QueryMostRecentHistoryReplyMsg { Filter = recent.Filter, attachments = latest });
                    break;
                case FirmwareUpgradeStartMsg start:
                    firmwareName = start.FileName;
                    firmwareData = new MemoryStream();
                    firmwareError = (start.Password ?? "") == adminPassword ? null : "Invalid password.";
                    Log(from + ": firmware upgrade '" + start.FileName + "' (" + start.Length + " bytes) " + (firmwareError == null ? "started" : "refused: wrong password"));
                    break;
                case FirmwareUpgradeDataMsg part when firmwareData != null:
                    if (part.Offset != firmwareData.Length)
                        firmwareError = firmwareError ?? "Data out of order at offset " + part.Offset + ".";
                    firmwareData.Write(part.Data, 0, part.Data.Length);
                    break;
                case FirmwareUpgradeEndMsg finish when firmwareData != null:
                    byte[] file = firmwareData.ToArray();
                    if (firmwareError == null && Crc32.ComputeChecksum(file) != finish.Crc32)
                        firmwareError = "CRC mismatch.";
                    if (firmwareError == null)
                    {
                        lock (firmware)
                            firmware[firmwareName] = file;
                        Log(from + ": received firmware file '" + firmwareName + "' whole (" + file.Length + " bytes, CRC32 " + finish.Crc32.ToString("X8") + ")");
                    }
                    else
                    {
                        Log(from + ": firmware file '" + firmwareName + "' rejected: " + firmwareError);
                    }
                    ObjectFrame.Write(stream, new FirmwareUpgradeReplyMsg
                    {
                        Success = firmwareError == null,
                        Message = firmwareError ?? "Received " + firmwareName + " (" + file.Length + " bytes); the gateway would install it and restart.",
                    });
                    firmwareData = null;
                    break;
                default:
                    Log(from + ": " + msg.GetType().Name + " ignored");
                    break;
            }
        }
        Log(from + ": session ended");
    }

    // ---- web ports: the log folder -----------------------------------------------------------

    private static void ServeHttp(int port)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://" + address + ":" + port + "/");
        listener.Start();
        new Thread(() =>
        {
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                try
                {
                    ServeLogRequest(context, port);
                }
                catch (Exception e) when (e is IOException || e is HttpListenerException)
                {
                }
            }
        }) { IsBackground = true, Name = "web " + port }.Start();
    }

    /// <summary>Once started, a path ending in "/" lists the log folder (relative links); else its last part names a file.</summary>
    private static void ServeLogRequest(HttpListenerContext context, int port)
    {
        string path = context.Request.Url.AbsolutePath;
        string[] files = Directory.GetFiles(logFolder).Select(Path.GetFileName).OrderBy(f => f).ToArray();
        string body, contentType = "text/plain; charset=utf-8";
        int status = 200;
        if (!webServerStarted)
        {
            Log("web " + port + ": " + path + " refused: the file web server was not started");
            status = 403;
            body = "The file web server was not started.";
        }
        else if (path.EndsWith("/"))
        {
            body = "<html><body><pre>" + string.Concat(files.Select(f => "<a href=\"" + Uri.EscapeDataString(f) + "\">" + WebUtility.HtmlEncode(f) + "</a>\n"))
                + "</pre></body></html>";
            contentType = "text/html; charset=utf-8";
            Log("web " + port + ": " + path + " listed (" + files.Length + " files)");
        }
        else
        {
            string name = Uri.UnescapeDataString(path.Substring(path.LastIndexOf('/') + 1));
            if (files.Contains(name))
            {
                Log("web " + port + ": " + path + " sent");
                body = File.ReadAllText(Path.Combine(logFolder, name));
            }
            else
            {
                Log("web " + port + ": " + path + " not found");
                status = 404;
                body = "Not found: " + name;
            }
        }
        byte[] bytes = Encoding.UTF8.GetBytes(body);
        context.Response.StatusCode = status;
        context.Response.ContentType = contentType;
        context.Response.ContentLength64 = bytes.Length;
        context.Response.OutputStream.Write(bytes, 0, bytes.Length);
        context.Response.Close();
    }
}
