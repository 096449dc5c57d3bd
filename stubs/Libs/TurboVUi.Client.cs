// Stand-in for the client side of the maker's "TurboVUi" library (not available): a TCP client
// for the gateway's TurboVUi server port. Connect() connects, sends LoginMsg and starts a reader
// thread; the reader raises OnConnect with the gateway's LoginReply and an event for each message
// that the gateway sends. Frames as AsyncSocket.ObjectFrame. Audio and system adapters are empty.
using System;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using AsyncSocket;

namespace TurboVUi;

public interface ISystem
{
}

public interface IAudio
{
}

public class NullAudio : IAudio
{
}

public class TurboVUiAudioManager
{
}

public class TurboVUiEndPoint
{
    /// <summary>The TurboVUi server port that a gateway serves unless its settings say otherwise.</summary>
    public const int DefaultPort = 48020;

    public IPAddress Address;
    public int Port;

    public TurboVUiEndPoint(IPAddress address, int port = DefaultPort)
    {
        Address = address;
        Port = port;
    }
}

public delegate void GatewayConnectHandler(TurboVUi_Gateway_Client client, LoginReply reply);
public delegate void GatewayDisconnectHandler(TurboVUi_Gateway_Client client, bool trialExpired);
public delegate void RequestToSendAttachmentReplyHandler(AttachmentID attachment_id, bool success, string FailReason);
public delegate void AttachmentStreamDataHandler(AttachmentID attachment_id, ushort idx, byte[] data, bool isPermanent);
public delegate void AttachmentStreamEndHandler(AttachmentID attachment_id, bool isPermanent);
public delegate void QueryHistoryReplyHandler(DateTime start, User user, bool searchForward, uint maxItemsToReturn, QueryHistoryFilter Filter, GWAttachmentHistoryEventV2[] attachment);
public delegate void QueryMostRecentHistoryReplyHandler(GWAttachmentHistoryEventV2[] attachment);
public delegate void FirmwareUpgradeReplyHandler(TurboVUi_Gateway_Client client, FirmwareUpgradeReplyMsg reply);

public class TurboVUi_Gateway_Client : IDisposable
{
    public static string BuildVersion => typeof(TurboVUi_Gateway_Client).Assembly.GetName().Version.ToString();

    private readonly LICENSE_TYPE licenseType;
    private readonly TurboVUiEndPoint endPoint;
    private readonly string user;
    private readonly string password;
    private readonly object connectLock = new object();
    private TcpClient tcp;
    private NetworkStream stream;
    private volatile bool loggedIn;

    /// <summary>The gateway's answer to the last login (LoginReplyNoResponse until one comes).</summary>
    public LoginReply LoginReply = new LoginReply(LOGIN_REPLY.LoginReplyNoResponse);
    public string DispatchLicenseIdInst;
    public bool override_ignoreVersion;

    public event GatewayConnectHandler OnConnect;
    public event GatewayDisconnectHandler OnDisconnect;
    public event RequestToSendAttachmentReplyHandler OnRequestToSendAttachmentReply;
    public event AttachmentStreamDataHandler OnAttachmentStreamData;
    public event AttachmentStreamEndHandler OnAttachmentStreamEnd;
    public event QueryHistoryReplyHandler OnQueryHistoryReply;
    public event QueryMostRecentHistoryReplyHandler OnQueryMostRecentHistoryReply;
    public event FirmwareUpgradeReplyHandler OnFirmwareUpgradeReply;

    public TurboVUi_Gateway_Client(LICENSE_TYPE licenseType, TurboVUiEndPoint endPoint, string user, string password, ISystem system, IAudio audio, TurboVUiAudioManager audioManager)
    {
        this.licenseType = licenseType;
        this.endPoint = endPoint;
        this.user = user;
        this.password = password;
    }

    /// <summary>
    /// Connects and sends the login; the reply comes later through OnConnect. Does nothing while a
    /// connection is open.
    /// </summary>
    public void Connect()
    {
        lock (connectLock)
        {
            if (tcp != null && tcp.Connected)
                return;
            var client = new TcpClient();
            try
            {
                IAsyncResult ar = client.BeginConnect(endPoint.Address, endPoint.Port, null, null);
                if (!ar.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(2)))
                    throw new SocketException((int)SocketError.TimedOut);
                client.EndConnect(ar);
            }
            catch
            {
                client.Close();
                LoginReply = new LoginReply(LOGIN_REPLY.LoginReplyNoResponse);
                return;
            }
            tcp = client;
            stream = client.GetStream();
            loggedIn = false;
            NetworkStream s = stream;
            new Thread(() => ReadLoop(client, s)) { IsBackground = true, Name = "TurboVUi client reader" }.Start();
            ObjectFrame.Write(s, new LoginMsg
            {
                User = user,
                Password = password,
                LicenseType = licenseType,
                DispatchLicenseIdInst = DispatchLicenseIdInst,
                BuildVersion = BuildVersion,
                IgnoreVersion = override_ignoreVersion,
            });
        }
    }

    /// <summary>True once the gateway has accepted the login, while the connection lasts.</summary>
    public bool IsConnected()
    {
        return loggedIn && tcp != null && tcp.Connected;
    }

    public void SendObject(object obj)
    {
        NetworkStream s = stream;
        try
        {
            ObjectFrame.Write(s, obj);
        }
        catch (Exception e)
        {
            throw new Exception("Failure sending a datagram!", e);
        }
    }

    public void Disconnect()
    {
        lock (connectLock)
        {
            loggedIn = false;
            tcp?.Close();
            tcp = null;
            stream = null;
        }
    }

    public void Dispose()
    {
        Disconnect();
    }

    private void ReadLoop(TcpClient client, NetworkStream s)
    {
        try
        {
            object msg;
            while ((msg = ObjectFrame.Read(s)) != null)
            {
                try
                {
                    Dispatch(msg);
                }
                catch (Exception e)
                {
                    Console.Error.WriteLine("TurboVUi client: handler of " + msg.GetType().Name + " failed: " + e);
                }
            }
        }
        catch
        {
            // the connection was closed or broken
        }
        client.Close();
        lock (connectLock)
        {
            if (tcp == client)
            {
                tcp = null;
                stream = null;
                loggedIn = false;
            }
        }
        OnDisconnect?.Invoke(this, false);
    }

    private void Dispatch(object msg)
    {
        switch (msg)
        {
            case LoginReply reply:
                LoginReply = reply;
                loggedIn = reply.response == LOGIN_REPLY.LoginReply_Successful || reply.response == LOGIN_REPLY.LoginReplyServerAlreadyLoggedIn;
                OnConnect?.Invoke(this, reply);
                break;
            case RequestToSendAttachmentReplyMsg r:
                OnRequestToSendAttachmentReply?.Invoke(r.attachment_id, r.success, r.FailReason);
                break;
            case AttachmentStreamDataMsg d:
                OnAttachmentStreamData?.Invoke(d.attachment_id, d.idx, d.data, d.isPermanent);
                break;
            case AttachmentStreamEndMsg e:
                OnAttachmentStreamEnd?.Invoke(e.attachment_id, e.isPermanent);
                break;
            case QueryHistoryReplyMsg h:
                OnQueryHistoryReply?.Invoke(h.start, h.user, h.searchForward, h.maxItemsToReturn, h.Filter, h.attachments);
                break;
            case QueryMostRecentHistoryReplyMsg m:
                OnQueryMostRecentHistoryReply?.Invoke(m.attachments);
                break;
            case FirmwareUpgradeReplyMsg f:
                OnFirmwareUpgradeReply?.Invoke(this, f);
                break;
        }
    }
}
