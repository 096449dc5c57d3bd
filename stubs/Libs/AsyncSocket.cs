// Stand-in for the maker's "AsyncSocket" library (not available): a TCP client that sends one
// object and waits for the reply, and a UDP socket that receives on a port, broadcasts on
// loopback only (127.255.255.255, never a real network) and sends to one address. ObjectFrame is the wire format of every
// TCP message: a 4-byte little-endian length, then CompactSerializer's bytes.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using CustomSerializer;

namespace AsyncSocket;

public static class ObjectFrame
{
    public static void Write(Stream stream, object obj)
    {
        byte[] body = CompactSerializer.Serialize(obj);
        byte[] frame = new byte[4 + body.Length];
        BitConverter.GetBytes(body.Length).CopyTo(frame, 0);
        body.CopyTo(frame, 4);
        lock (stream)
        {
            stream.Write(frame, 0, frame.Length);
            stream.Flush();
        }
    }

    /// <summary>The next object on the stream, or null when the stream has ended.</summary>
    public static object Read(Stream stream)
    {
        byte[] header = ReadExactly(stream, 4);
        if (header == null)
            return null;
        int length = BitConverter.ToInt32(header, 0);
        if (length < 0)
            throw new IOException("Bad frame length " + length);
        byte[] body = ReadExactly(stream, length);
        return body == null ? null : CompactSerializer.Deserialize(body);
    }

    private static byte[] ReadExactly(Stream stream, int count)
    {
        byte[] buffer = new byte[count];
        int done = 0;
        while (done < count)
        {
            int n = stream.Read(buffer, done, count - done);
            if (n <= 0)
                return null;
            done += n;
        }
        return buffer;
    }
}

public class SocketClient
{
    private TcpClient client;

    /// <summary>Starts connecting; a connection not made within the timeout is dropped.</summary>
    public void ConnectAsync(IPEndPoint endPoint, TimeSpan timeout)
    {
        Disconnect();
        var tcp = new TcpClient();
        client = tcp;
        new Thread(() =>
        {
            try
            {
                IAsyncResult ar = tcp.BeginConnect(endPoint.Address, endPoint.Port, null, null);
                if (ar.AsyncWaitHandle.WaitOne(timeout))
                    tcp.EndConnect(ar);
                else
                    tcp.Close();
            }
            catch
            {
                tcp.Close();
            }
        }) { IsBackground = true }.Start();
    }

    public bool IsConnected()
    {
        try
        {
            return client != null && client.Connected;
        }
        catch
        {
            return false;
        }
    }

    /// <summary>Sends the object and returns the server's reply, or null on error or timeout.</summary>
    public object SendObjectToServerWait(object obj, TimeSpan timeout)
    {
        try
        {
            NetworkStream stream = client.GetStream();
            stream.ReadTimeout = (int)timeout.TotalMilliseconds;
            ObjectFrame.Write(stream, obj);
            return ObjectFrame.Read(stream);
        }
        catch
        {
            return null;
        }
    }

    public void Disconnect()
    {
        Disconnect(SocketError.Success);
    }

    public void Disconnect(SocketError reason)
    {
        client?.Close();
        client = null;
    }
}

public delegate void UDPReceiveDataHandler(UDPAsyncSocket asyncSocket, byte[] data, IPEndPoint remoteEndPoint, IPAddress interfaceIP);

/// <summary>A UDP socket bound to 0.0.0.0:port (shared with ReuseAddress) with a receive thread.</summary>
public class UDPAsyncSocket : IDisposable
{
    public static readonly IPAddress LoopbackBroadcast = IPAddress.Parse("127.255.255.255");

    protected readonly UdpClient udp;
    private volatile bool disposed;

    public event UDPReceiveDataHandler OnReceiveData;

    public UDPAsyncSocket(int port)
    {
        udp = new UdpClient();
        udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
        udp.EnableBroadcast = true;
        udp.Client.Bind(new IPEndPoint(IPAddress.Any, port));
        new Thread(ReceiveLoop) { IsBackground = true }.Start();
    }

    private void ReceiveLoop()
    {
        while (!disposed)
        {
            try
            {
                IPEndPoint remote = new IPEndPoint(IPAddress.Any, 0);
                byte[] data = udp.Receive(ref remote);
                // Only the loopback adapter is ever used, so it is the receiving interface.
                OnReceiveData?.Invoke(this, data, remote, IPAddress.Loopback);
            }
            catch
            {
                if (disposed)
                    return;
            }
        }
    }

    /// <summary>Sends the datagram to one address and port.</summary>
    public void SendTo(byte[] data, IPEndPoint endPoint)
    {
        udp.Send(data, data.Length, endPoint);
    }

    public void Dispose()
    {
        disposed = true;
        udp.Close();
    }
}

public class AllAdapterBroadcastSocket : UDPAsyncSocket
{
    public AllAdapterBroadcastSocket(int port) : base(port)
    {
    }

    /// <summary>Broadcasts the datagram to the port on the loopback network (127.255.255.255).</summary>
    public void SendBroadcast(byte[] data, int port)
    {
        udp.Send(data, data.Length, new IPEndPoint(LoopbackBroadcast, port));
    }
}
