/*
 * Finds gateways on the network and reads or changes their settings, sending each request over TCP
 * first and falling back to a checksummed UDP datagram when no reply of the expected type comes
 * back. A broadcast listener, bound in the constructor, passes every received datagram to
 * TryParseData. TryParseData checks the CRC and deserializes the object, then wakes a waiting
 * SendGalritixMessage call through udpResponseEvent when the object's type equals udpResponseType.
 * It also collects probe responses, keeping one per MAC, for GetAllProbeResponses, which clears
 * the list, broadcasts a probe and reads the list one second later. GetSettings also records the
 * IP, MAC and password it used, so later calls can reuse them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Threading;
using TurboVUi;
using AsyncSocket;
using CustomSerializer;
using Shared;

namespace GALRITIX
{
    public class GALRITIX_Protocol
    {
        #region Private Members

        /// <summary>
        /// Null when the constructor was told not to listen or binding the port failed; SendUdp
        /// then returns false, so the UDP fallback and probing do nothing.
        /// </summary>
        private AllAdapterBroadcastSocket udpRecv;
        private SocketClient tcpClient;
        /// <summary>
        /// Replaced by GetAllProbeResponses and filled from the receive callback on another thread,
        /// so both touch it under a lock on the type object.
        /// </summary>
        private List<GALRITIXProbeResponse> probeResponses; 
        /// <summary>
        /// These three fields form the handshake between SendGalritixMessage and the receive
        /// callback: the expected type is set before sending, and the callback stores a matching
        /// reply and signals the event.
        /// </summary>
        private object udpResponseObject;
        private Type udpResponseType;
        private ManualResetEvent udpResponseEvent;

        /// <summary>
        /// Filled by either GetSettings overload and cleared by ResetLastPass.
        /// </summary>
        private string lastIp = "";
        private string lastMac = "";
        private string lastPass = "";

        #endregion

        public string Lastip
        {
            get { return lastIp; }
        }

        public string Lastmac
        {
            get { return lastMac; }
        }

        public string Lastpassword
        {
            get { return lastPass; }
        }

        public void ResetLastPass()
        {
            lastIp = "";
            lastMac = "";
            lastPass = "";
        }

        /// <summary>
        /// When binding the UDP port throws, the error is shown in two message boxes and the object
        /// still works, over TCP only.
        /// </summary>
        public GALRITIX_Protocol(bool createBroadcastListener = true)
        {
            probeResponses = new List<GALRITIXProbeResponse>();
            udpResponseEvent = new ManualResetEvent(false);

            tcpClient = new SocketClient();
            if ( createBroadcastListener)
            {
                try
                {
                    udpRecv = new AllAdapterBroadcastSocket(GALRITIX_Global.GALRITIXPortRx);
                    udpRecv.OnReceiveData += udpRecv_OnReceiveData;
                } 
                catch (Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show("An error occurred binding UDP port: " + GALRITIX_Global.GALRITIXPortRx.ToString());
                    System.Windows.Forms.MessageBox.Show(ex.Message);
                }
            }
        }

        /// <summary>
        /// Runs on the socket's receive thread; any signalling happens inside TryParseData.
        /// </summary>
        void udpRecv_OnReceiveData(UDPAsyncSocket asyncSocket, byte[] data, IPEndPoint remoteEndPoint, System.Net.IPAddress interfaceIP)
        {
            // we've got a response - signal so we can exit the wait
            TryParseData(data);
        }

        public void Close()
        {
            if ( tcpClient != null)
            {
                tcpClient.Disconnect(System.Net.Sockets.SocketError.Shutdown);
            }
            if (udpRecv != null)
            {
                udpRecv.Dispose();
            }
        }
        
        /// <summary>
        /// The list is replaced before the probe goes out, so replies from earlier calls are not
        /// returned. Replies that arrive after the one-second wait still go into the list but are
        /// missing from the returned array. The probe is broadcast because no IP is passed.
        /// </summary>
        public GALRITIXProbeResponse[] GetAllProbeResponses()
        {
            lock (typeof(GALRITIX_Protocol))
            {
                probeResponses = new List<GALRITIXProbeResponse>();
            }

            GALRITIXProbe svrProbe = new GALRITIXProbe();
            svrProbe.CTIProtocolId = 0x0;
            svrProbe.CTIProtocolVersion = 0x0;
            SendUdp(svrProbe);

            Thread.Sleep(1000);

            lock (typeof(GALRITIX_Protocol))
            {
                return probeResponses.ToArray();
            }
        }
        
        /// <summary>
        /// Cancelling the password dialog returns null and leaves the stored last values untouched.
        /// </summary>
        public GALRITIXGetSettingsResponse GetSettings(string ip, string mac, bool refreshLicenseStatus)
        {
            LoginPasswordForm password = new LoginPasswordForm();

            if (password.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                return null;

            // save in case we need it later to restart or start file server
            lastIp = ip;
            lastMac = mac;
            lastPass = password.Password;

            return GetSettings(ip, mac, password.Password, refreshLicenseStatus);
        }
        
        /// <summary>
        /// Connects, waits a fixed second, and sends BeepMsg only if the connection is up by then.
        /// The client is disconnected whether or not the message was sent.
        /// </summary>
        public void Identify(string ip, ushort port, string mac)
        {
            LoginPasswordForm passwordForm = new LoginPasswordForm();
            if (passwordForm.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                return;

            TurboVUiEndPoint endPoint = new TurboVUiEndPoint(IPAddress.Parse(ip), port);
            TurboVUi_Gateway_Client client = new TurboVUi_Gateway_Client(LICENSE_TYPE.LICENSE_TYPE_ZERO, endPoint, "Beep", passwordForm.Password, null, null, null);
            client.Connect();
            Thread.Sleep(1000);
            if (client.IsConnected())
            {
                client.SendObject(new BeepMsg());
            }
            client.Disconnect();
        }
        
        public GALRITIXGetSettingsResponse GetSettings(string ip, string mac, string pass, bool refreshLicenseStatus)
        {
            // save in case we need it later to restart or start file server
            lastIp = ip;
            lastMac = mac;
            lastPass = pass;

            return SendGalritixMessage<GALRITIXGetSettingsResponse>(ip, mac, pass, new GALRITIXGetSettings(), TimeSpan.FromSeconds(5), refreshLicenseStatus);
        }
        
        public GALRITIXSetSettingsResponse SetSettings(string ip, string mac, string pass, GALRITIXSetSettings request)
        {
            return SendGalritixMessage<GALRITIXSetSettingsResponse>(ip, mac, pass, request, TimeSpan.FromSeconds(5), false);
        }
        
        /// <summary>
        /// True only when a GALRITIXSetSettingsResponse came back with GALRITIX_ERROR_NONE. No
        /// reply on either path gives a null response and so false.
        /// </summary>
        public bool ResetGateway(string ip, string mac, string pass)
        {
            GALRITIXSetSettingsResponse response = SendGalritixMessage<GALRITIXSetSettingsResponse>(ip, mac, pass, new GALRITIXRestartGatewayRequest(), TimeSpan.FromSeconds(2), false);
            return (response != null && response.error == GALRITIX_ERROR.GALRITIX_ERROR_NONE);
        }
        
        public bool StartSambaRequest(string ip, string mac, string pass)
        {
            GALRITIXSetSettingsResponse response = SendGalritixMessage<GALRITIXSetSettingsResponse>(ip, mac, pass, new GALRITIXStartSambaRequest(), TimeSpan.FromSeconds(2), false);
            return (response != null && response.error == GALRITIX_ERROR.GALRITIX_ERROR_NONE);
        }
        
        public bool StartFileWebServerRequest(string ip, string mac, string pass, int versionNumber)
        {
            GALRITIXStartFileWebServerRequest request = new GALRITIXStartFileWebServerRequest();
            request.WebServerRequestVersion = versionNumber;

            GALRITIXSetSettingsResponse response = SendGalritixMessage<GALRITIXSetSettingsResponse>(ip, mac, pass, request, TimeSpan.FromSeconds(2), false);
            return (response != null && response.error == GALRITIX_ERROR.GALRITIX_ERROR_NONE);
        }
        
        /// <summary>
        /// Fills the common fields by reflection, so every message type must have public fields
        /// named CTIProtocolVersion, CTIProtocolId, Target and Password, or SetField throws.
        /// RefreshLicenseStatus is written only when true, so message types without that field work
        /// when it is false.
        /// </summary>
        private T SendGalritixMessage<T>(string ip, string mac, string pass, object message, TimeSpan waitTimeout, bool refreshLicenseStatus)
        {
            SetField(message, "CTIProtocolVersion", 0);
            SetField(message, "CTIProtocolId", 0);
            SetField(message, "Target", mac);
            SetField(message, "Password", pass);

            if (refreshLicenseStatus)
                SetField(message, "RefreshLicenseStatus", true);

            // try TCP first
            tcpClient.ConnectAsync(new IPEndPoint(IPAddress.Parse(ip), GALRITIX_Global.GALRITIXPortTx), TimeSpan.FromSeconds(1));
            Thread.Sleep(1000);
            if (tcpClient.IsConnected())
            {
                object response = tcpClient.SendObjectToServerWait(message, waitTimeout);
                tcpClient.Disconnect();
                if (response != null && response is T)
                {
                    return (T)response;
                }
            }

            // try UDP, to the gateway's address only, if the message names its MAC
            if ( !String.IsNullOrEmpty(mac))
            {
                // The previous reply is cleared and the expected type is set before sending, so
                // the callback accepts only this reply type. Set followed by Reset leaves the
                // event unsignalled, so WaitOne waits for a new reply.
                udpResponseObject = null;
                udpResponseType = typeof (T);
                udpResponseEvent.Set();
                udpResponseEvent.Reset();

                // send the UDP datagram
                if (SendUdp(message, ip))
                {
                    // wait for a signal
                    udpResponseEvent.WaitOne(waitTimeout);

                    // Read whether WaitOne returned on a signal or on timeout; after a timeout it
                    // is still null unless a reply raced in.
                    object udpResponse = udpResponseObject;
                    if (udpResponse != null && udpResponse is T)
                        return (T) udpResponse;
                }
            }

            return default(T);
        }

        /// <summary>
        /// Convert.ChangeType adapts the value to the field's declared type; for example, the int 0
        /// becomes a byte or ushort when the field has that type. A field name that does not exist
        /// makes GetField return null, and the next line throws.
        /// </summary>
        private void SetField(object obj, string field, object val)
        {
            FieldInfo f = obj.GetType().GetField(field);
            object o = Convert.ChangeType(val, f.FieldType);
            f.SetValue(obj, o);
        }

        /// <summary>
        /// Datagram layout is the 4-byte CRC32 of the serialized object, in BitConverter byte
        /// order, followed by the object bytes; a 20-byte payload gives a 24-byte datagram. Returns
        /// false when there is no listener or the send throws.
        /// </summary>
        private bool SendUdp(object obj, string ip = null)
        {
            if (udpRecv != null)
            {
                byte[] objBytes = CompactSerializer.Serialize(obj);
                byte[] checksumBytes = BitConverter.GetBytes(Crc32.ComputeChecksum(objBytes));

                List<byte> bytes = new List<byte>();
                bytes.AddRange(checksumBytes);
                bytes.AddRange(objBytes);

                try
                {
                    // A message carrying the password goes to its gateway's address alone, never to the whole network.
                    if (ip == null)
                        udpRecv.SendBroadcast(bytes.ToArray(), GALRITIX_Global.GALRITIXPortTx);
                    else
                        udpRecv.SendTo(bytes.ToArray(), new IPEndPoint(IPAddress.Parse(ip), GALRITIX_Global.GALRITIXPortTx));
                    return true;
                } 
                catch
                {}
            }
            return false;
        }

        private void TryParseData(byte[] data)
        {
            // A packet must hold more than the 4-byte checksum; one of exactly 4 bytes has no
            // payload and is dropped.
            if (data == null || data.Length <= sizeof(UInt32))
                return;

            // Reading as Int32 and casting to uint keeps the same 32 bits, so it compares equal to
            // the unsigned checksum SendUdp wrote.
            uint checksum = (uint)BitConverter.ToInt32(data, 0);
            List<byte> bytes = new List<byte>(data);
            bytes.RemoveRange(0, sizeof(UInt32));
            data = bytes.ToArray();

            // Bad checksums, deserialization failures and null objects are all dropped silently,
            // so a waiting caller simply times out.
            if (Crc32.ComputeChecksum(data) != checksum)
                return;

            object obj;
            try
            {
                obj = CompactSerializer.Deserialize(data);
            }
            catch
            {
                return;
            }

            if (obj == null)
                return;

            // Exact type equality, so a subclass of the expected type does not wake the waiter,
            // although the caller's later check would accept it.
            if ( udpResponseType != null && udpResponseType.Equals(obj.GetType()) )
            {
                udpResponseObject = obj;
                udpResponseEvent.Set();
            }

            // Probe responses are collected whether or not a request is waiting.
            if (obj is GALRITIXProbeResponse)
            {
                AddProbeResponse((GALRITIXProbeResponse)obj);
            }
        }

        private void AddProbeResponse(GALRITIXProbeResponse resp) 
        {
            lock (typeof(GALRITIX_Protocol ))
            {
                if (probeResponses != null)
                {
                    // Keeps the first response per MAC address; later replies from the same
                    // gateway are ignored.
                    foreach (GALRITIXProbeResponse r in probeResponses)
                    {
                        if (r.NetworkInfo.MACAddress == resp.NetworkInfo.MACAddress)
                            return;
                    }

                    probeResponses.Add(resp);
                }
            }
        }

    }
}
