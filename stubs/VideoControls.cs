// Stand-in for the two video-conferencing ActiveX controls (a renderer and a network video
// device, which cannot run here): the sending control (ProgId DalteDor.AVSIconfServer) and the
// receiving control (ProgId AVSIconfClientLib.AVSIconfClient). They list one stand-in camera,
// microphone and speaker, stream nothing, and carry a call over TCP on this machine: the caller
// sends one line "callsign|callback|callbackport|callbackaudioport", the server answers ACCEPT or
// REJECT, and closing the socket hangs up. The server listens on the address in the environment
// variable DSTARTV_VIDEO_ADDRESS (127.0.0.1 when unset), so two stations on one machine can
// listen on 127.0.0.1 and 127.0.0.2. Members the program does not call throw.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Text;
using System.Threading;

namespace DStarTVStubs
{
    /// <summary>One connection point: keeps the advised sinks and calls them on the creator's thread.</summary>
    public class StubConnectionPoint : IConnectionPoint
    {
        private readonly IConnectionPointContainer container;
        private readonly Guid iid;
        private readonly SynchronizationContext context;
        private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
        private int nextCookie = 1;

        public StubConnectionPoint(IConnectionPointContainer container, Guid iid, SynchronizationContext context)
        {
            this.container = container;
            this.iid = iid;
            this.context = context;
        }

        public void GetConnectionInterface(out Guid pIID) { pIID = iid; }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = container; }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }

        /// <summary>
        /// A COM connection point checks that the sink supports the connection interface and
        /// refuses it with CONNECT_E_CANNOTCONNECT otherwise. This stub stores any object, and
        /// Raise simply skips a sink of the wrong type.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie)
        {
            lock (sinks) { pdwCookie = nextCookie++; sinks[pdwCookie] = pUnkSink; }
        }

        /// <summary>
        /// COM's Unadvise fails with CONNECT_E_NOCONNECTION for a cookie it never issued; here an
        /// unknown cookie is silently ignored.
        /// </summary>
        public void Unadvise(int dwCookie)
        {
            lock (sinks) sinks.Remove(dwCookie);
        }

        /// <summary>Calls each advised sink of type T, on the thread that made the control.</summary>
        public void Raise<T>(Action<T> call)
        {
            SendOrPostCallback run = delegate
            {
                List<object> current;
                lock (sinks) current = new List<object>(sinks.Values);
                foreach (object sink in current)
                    if (sink is T) call((T)sink);
            };
            if (context != null) context.Post(run, null); else run(null);
        }
    }

    public abstract class StubVideoControl : IConnectionPointContainer
    {
        protected readonly StubConnectionPoint events;

        protected StubVideoControl(Guid eventsIid)
        {
            events = new StubConnectionPoint(this, eventsIid, SynchronizationContext.Current);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Guid own;
            events.GetConnectionInterface(out own);
            if (riid != own) throw new COMException("No such connection point", unchecked((int)0x80040200));
            ppCP = events;
        }

        protected static string ListItem(string[] list, int index)
        {
            return index >= 0 && index < list.Length ? list[index] : "";
        }
    }

    [ProgId("DalteDor.AVSIconfServer")]
    public class AVSIconfServerStandIn : StubVideoControl, DalteDor.IAVSIconfServer
    {
        private static readonly string[] cameras = { "Stand-in camera" };
        private static readonly string[] sizes = { "160x120", "176x144", "320x240" };
        private static readonly string[] microphones = { "Stand-in microphone" };
        private static readonly string[] codecs = { "Stand-in MJPEG", "Stand-in DIB" };
        private readonly Dictionary<int, TcpClient> callers = new Dictionary<int, TcpClient>();
        private TcpListener listener;
        private int nextHandle = 1;
        private string audioCodec = "Stand-in PCM";

        public int KeyFrameInterval { get; private set; }
        public int CompressionLevel { get; private set; }

        public AVSIconfServerStandIn() : base(typeof(DalteDor.IAVSIconfServerEvents).GUID) { }

        public int avsGetVideoCaptureDeviceCount() { return cameras.Length; }
        public string avsGetVideoCaptureDeviceName(int index) { return ListItem(cameras, index); }
        public bool avsSelectVideoDevice(int index) { return index >= 0 && index < cameras.Length; }
        public int avsGetVideoSizeCount() { return sizes.Length; }
        public string avsGetVideoSizeName(int index) { return ListItem(sizes, index); }
        public int avsGetAudioInDeviceCount() { return microphones.Length; }
        public string avsGetAudioInDeviceName(int index) { return ListItem(microphones, index); }
        public int avsGetCompressionCodecCount() { return codecs.Length; }
        public string avsGetCompressionCodecDesc(int index) { return ListItem(codecs, index); }
        public string avsSelectAudioCodec() { return audioCodec; }
        public string avsSetAudioCodec(string codecString) { if (!string.IsNullOrEmpty(codecString)) audioCodec = codecString; return codecString; }
        public void avsSetKeyFrameInterval(int interval) { KeyFrameInterval = interval; }
        public void avsSetEncoderCompressionLevel(int compression) { CompressionLevel = compression; }
        public bool avsOpenAudioIn(int deviceIndex, string format, int audioPort) { return deviceIndex >= 0 && deviceIndex < microphones.Length; }
        public bool avsCloseAudioIn() { return true; }

        public bool avsStartCamPreview(int videosize, bool stream, int videoport)
        {
            avsStopCamPreview();
            IPAddress address = IPAddress.Parse(Environment.GetEnvironmentVariable("DSTARTV_VIDEO_ADDRESS") ?? "127.0.0.1");
            listener = new TcpListener(address, videoport);
            listener.Start();
            TcpListener current = listener;
            new Thread(() => AcceptCallers(current)) { IsBackground = true }.Start();
            return true;
        }

        public bool avsStopCamPreview()
        {
            if (listener != null) { listener.Stop(); listener = null; }
            return true;
        }

        private void AcceptCallers(TcpListener current)
        {
            try
            {
                while (true)
                {
                    TcpClient caller = current.AcceptTcpClient();
                    string[] request = (ReadLine(caller.GetStream()) ?? "").Split('|');
                    if (request.Length < 4) { caller.Close(); continue; }
                    int handle;
                    lock (callers) { handle = nextHandle++; callers[handle] = caller; }
                    IPEndPoint remote = (IPEndPoint)caller.Client.RemoteEndPoint;
                    bool callback = request[1].Trim().ToLowerInvariant() == "y";
                    int callbackPort, callbackAudioPort;
                    int.TryParse(request[2], out callbackPort);
                    int.TryParse(request[3], out callbackAudioPort);
                    events.Raise<DalteDor.IAVSIconfServerEvents>(sink => sink.OnAuthorizationRequestReceived(remote.Address.ToString(), remote.Port, request[0], callback, handle, callbackPort, callbackAudioPort));
                }
            }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
        }

        internal static string ReadLine(Stream stream)
        {
            StringBuilder line = new StringBuilder();
            int b;
            while ((b = stream.ReadByte()) >= 0 && b != '\n') line.Append((char)b);
            return b < 0 && line.Length == 0 ? null : line.ToString();
        }

        private void Answer(int handle, string reply, bool close)
        {
            TcpClient caller;
            lock (callers) callers.TryGetValue(handle, out caller);
            if (caller == null) return;
            try
            {
                byte[] bytes = Encoding.ASCII.GetBytes(reply + "\n");
                caller.GetStream().Write(bytes, 0, bytes.Length);
            }
            catch (IOException) { }
            if (close) avsDisconnectClient(handle, false);
        }

        public void avsAcceptRequest(int socketHandle, string myID) { Answer(socketHandle, "ACCEPT", false); }
        public void avsRejectRequest(int authHandle) { Answer(authHandle, "REJECT", true); }

        public void avsDisconnectClient(int Handle, bool disconnectall)
        {
            lock (callers)
            {
                foreach (int handle in new List<int>(callers.Keys))
                {
                    if (!disconnectall && handle != Handle) continue;
                    callers[handle].Close();
                    callers.Remove(handle);
                }
            }
        }

        public bool avsCaptureSingleFrame(string filename) { throw new NotSupportedException(); }
        public void avsSendChatMessage(string messageToSend, int socketHandle) { throw new NotSupportedException(); }
        public void avsShareImg(string imgFile, int socketHandle) { throw new NotSupportedException(); }
        public void avsShowDeviceConfigurationDialog() { throw new NotSupportedException(); }
        public string avsGetDeviceList() { throw new NotSupportedException(); }
        public bool avsStartRecordingVideoStream(string filename, int Compressor) { throw new NotSupportedException(); }
        public void avsStopRecordingVideoStream() { throw new NotSupportedException(); }
        public void avsSetInitialKeyFrameCounter(int Value) { throw new NotSupportedException(); }
        public void avsCall(string ip, int port, int audioPort, string authenticationdata, string vidformat, string audiocodec, bool callbackNeeded, int callbackPort, int callbackAudioPort, string forceclientcaption) { throw new NotSupportedException(); }
        public void avsCentralRegister(int userid, int password) { throw new NotSupportedException(); }
        public void avsCentralLogout(string userid, string password) { throw new NotSupportedException(); }
        public void avsViewUserStream(string userid, string url) { throw new NotSupportedException(); }
        public void avsCentralLogin(string userid, string password, string url) { throw new NotSupportedException(); }
        public void avsGetUserList(string myuserid) { throw new NotSupportedException(); }
        public void avsCentralSaveProfileImage(string userid, string password) { throw new NotSupportedException(); }
        public void avsCentralGetProfile(string userid) { throw new NotSupportedException(); }
        public bool avsValidateIpAddress(string ipAddress) { throw new NotSupportedException(); }
        public void avsCentralChangeStatus(string newStatus) { throw new NotSupportedException(); }
        public void avsLog(bool Enabled) { throw new NotSupportedException(); }
        public void avsPauseStream(bool video, bool audio) { throw new NotSupportedException(); }
        public void avsSetAudioOnlyMode(bool Enabled) { throw new NotSupportedException(); }
        public string avsGetVersion() { throw new NotSupportedException(); }
        public bool avsOpenAudioInEx(int deviceIndex, string format, int audioPort, int input_frequency, int input_bitsPerSample, int input_numChannels, int frequency, int bitsPerSample, int numChannels, bool silenceDetection) { throw new NotSupportedException(); }
        public int avsGetNumConnectedClients() { throw new NotSupportedException(); }
        public void avsRestartFiltergraph() { throw new NotSupportedException(); }
        public void avsStartMotionDetection(int sensitivity) { throw new NotSupportedException(); }
        public void avsStopMotionDetection() { throw new NotSupportedException(); }
    }

    [ProgId("AVSIconfClientLib.AVSIconfClient")]
    public class AVSIconfClientStandIn : StubVideoControl, AVSIconfClientLib.IAVSIconfClient
    {
        private static readonly string[] speakers = { "Stand-in speaker" };
        private TcpClient call;
        private bool accepted;
        private int frame;

        public AVSIconfClientStandIn() : base(typeof(AVSIconfClientLib.IAVSIconfClientEvents).GUID) { }

        public int avsClientGetAudioOutDeviceCount() { return speakers.Length; }
        public string avsClientGetAudioOutDeviceName(int deviceindex) { return ListItem(speakers, deviceindex); }
        public void avsClientSetAudioOutDevice(int deviceindex) { }
        public bool avsClientIsClientConnected() { return call != null && accepted; }

        public void avsClientCall(string ip, int port, int audioport, string authenticationdatatosend, int videowidth, int videoheight, string audiocodec, string requestCallback, string callbackPort, string callbackAudioPort)
        {
            avsClientDisconnect();
            TcpClient client = new TcpClient();
            client.Connect(IPAddress.Parse(ip), port);
            byte[] line = Encoding.ASCII.GetBytes(authenticationdatatosend + "|" + requestCallback + "|" + callbackPort + "|" + callbackAudioPort + "\n");
            client.GetStream().Write(line, 0, line.Length);
            call = client;
            accepted = false;
            new Thread(() => FollowCall(client, ip)) { IsBackground = true }.Start();
        }

        private void FollowCall(TcpClient client, string ip)
        {
            string reply = null;
            try
            {
                reply = AVSIconfServerStandIn.ReadLine(client.GetStream());
                bool yes = reply == "ACCEPT";
                accepted = yes;
                events.Raise<AVSIconfClientLib.IAVSIconfClientEvents>(sink => sink.OnConnectionRequestResponse(yes));
                if (yes) events.Raise<AVSIconfClientLib.IAVSIconfClientEvents>(sink => sink.OnClientConnect(ip));
                while (client.GetStream().ReadByte() >= 0) { }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            catch (InvalidOperationException) { }
            // A hang-up by the other end, after it accepted or rejected the call, is reported;
            // avsClientDisconnect clears call first.
            if (reply != null && ReferenceEquals(call, client))
            {
                call = null;
                accepted = false;
                client.Close();
                events.Raise<AVSIconfClientLib.IAVSIconfClientEvents>(sink => sink.OnClientDisconnect());
            }
        }

        public void avsClientDisconnect()
        {
            TcpClient current = call;
            call = null;
            accepted = false;
            if (current != null) current.Close();
        }

        public bool avsClientStartRecording(string avifilename, int frametime, string codec, bool audio, bool video, bool AutoSize, string videowidth, string videoheight)
        {
            File.Create(avifilename).Dispose();
            return true;
        }

        public bool avsClientStopRecording() { return true; }

        public void avsClientCaptureImage(string toFileName)
        {
            using (Bitmap picture = StandInFrame.Draw(240, 240, ++frame))
            using (FileStream file = File.Create(toFileName))
                picture.Save(file, System.Drawing.Imaging.ImageFormat.Jpeg);
            events.Raise<AVSIconfClientLib.IAVSIconfClientEvents>(sink => sink.OnImageCaptured(toFileName));
        }

        public void avsClientSelectAudioOuputDevice(int deviceindex) { throw new NotSupportedException(); }
        public int avsClientGetCompressionCodecCount() { throw new NotSupportedException(); }
        public string avsClientGetCompressionCodecDesc(int index) { throw new NotSupportedException(); }
        public void avsClientPlaybackRecordedVideo(string filename) { throw new NotSupportedException(); }
        public void avsClientSendChatMessageToServer(string chatMessage) { throw new NotSupportedException(); }
        public void avsClientPause(bool video, bool audio) { throw new NotSupportedException(); }
        public string avsClientGetVersion() { throw new NotSupportedException(); }
    }

    /// <summary>Draws the stand-in picture: a gradient with a bar and the frame number, so frames differ.</summary>
    public static class StandInFrame
    {
        public static Bitmap Draw(int width, int height, int number)
        {
            Bitmap picture = new Bitmap(Math.Max(width, 1), Math.Max(height, 1));
            using (Graphics g = Graphics.FromImage(picture))
            {
                g.Clear(Color.FromArgb(30, (number * 37) % 256, 120));
                int x = (number * 12) % picture.Width;
                g.FillRectangle(Brushes.Orange, x, 0, Math.Max(picture.Width / 8, 1), picture.Height);
                g.DrawString("Stand-in " + number, SystemFonts.DefaultFont, Brushes.White, 4, 4);
            }
            return picture;
        }
    }
}
