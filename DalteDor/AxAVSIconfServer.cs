/*
 * Hosts a COM sending-video control inside a Windows Forms control and forwards calls to it.
 * CreateOcx creates the control object on first need, caches it, builds an
 * IAVSIconfServerEvents_EventProvider over it and registers a single handler, for
 * OnAuthorizationRequestReceived. That handler repackages the event's seven parameters into one
 * args object and raises this wrapper's public event. The control's other events are not surfaced
 * here. Dispose disposes the provider and clears it.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxDalteDor
{
    /// <summary>
    /// Wrapper of the sending video control. It hosts the control object that
    /// CreateObject("DalteDor.AVSIconfServer") makes and forwards the members the program calls;
    /// the control's events come back through IAVSIconfServerEvents_EventProvider.
    /// </summary>
    public class AxAVSIconfServer : Control, ISupportInitialize
    {
        /// <summary>
        /// Null until CreateOcx runs and never reset afterwards, so each wrapper creates at most
        /// one control object.
        /// </summary>
        private DalteDor.IAVSIconfServer ocx;
        /// <summary>
        /// Provider built over the control object; it is the route by which the authorization event
        /// reaches this wrapper.
        /// </summary>
        private DalteDor.IAVSIconfServerEvents_EventProvider eventProvider;

        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// The only event this wrapper exposes; it is raised from the provider's callback.
        /// </summary>
        public event IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler OnAuthorizationRequestReceived;

        public void BeginInit() { }

        /// <summary>
        /// Creating the control here means it exists and its event handler is registered once
        /// initialization ends.
        /// </summary>
        public void EndInit() { CreateOcx(); }

        private DalteDor.IAVSIconfServer CreateOcx()
        {
            // Creation, provider setup and handler registration happen only on the first call;
            // later calls return the cached object.
            if (ocx == null)
            {
                // An empty server name creates the object on the local machine; this throws if the
                // ProgID cannot be created.
                object control = Microsoft.VisualBasic.Interaction.CreateObject("DalteDor.AVSIconfServer", "");
                ocx = (DalteDor.IAVSIconfServer)control;
                eventProvider = new DalteDor.IAVSIconfServerEvents_EventProvider(control);
                // Registers the private method as the provider's handler for this single event.
                eventProvider.add_OnAuthorizationRequestReceived(RaiseOnOnAuthorizationRequestReceived);
            }
            return ocx;
        }

        protected override void Dispose(bool disposing)
        {
            // Runs only on explicit disposal and only once, because the field is cleared
            // afterwards.
            if (disposing && eventProvider != null)
            {
                eventProvider.Dispose();
                eventProvider = null;
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Bundles the seven values from the control into one args object, in the same order, with
        /// this wrapper as sender; with no subscribers nothing happens.
        /// </summary>
        private void RaiseOnOnAuthorizationRequestReceived(string ip, int port, string authenticationdata, bool callback, int sockHandle, int callbackPort, int callbackAudioPort)
        {
            OnAuthorizationRequestReceived?.Invoke(this, new IAVSIconfServerEvents_OnAuthorizationRequestReceivedEvent(ip, port, authenticationdata, callback, sockHandle, callbackPort, callbackAudioPort));
        }

        /// <summary>
        /// Every forwarded member calls CreateOcx first, so the first one called may create the
        /// control; results come back unchanged.
        /// </summary>
        public virtual bool avsStartCamPreview(int videosize, bool stream, int videoport) { return CreateOcx().avsStartCamPreview(videosize, stream, videoport); }
        public virtual bool avsStopCamPreview() { return CreateOcx().avsStopCamPreview(); }
        public virtual bool avsOpenAudioIn(int deviceIndex, string format, int audioPort) { return CreateOcx().avsOpenAudioIn(deviceIndex, format, audioPort); }
        public virtual bool avsCloseAudioIn() { return CreateOcx().avsCloseAudioIn(); }
        public virtual void avsAcceptRequest(int socketHandle, string myID) { CreateOcx().avsAcceptRequest(socketHandle, myID); }
        public virtual void avsRejectRequest(int authHandle) { CreateOcx().avsRejectRequest(authHandle); }
        public virtual void avsDisconnectClient(int Handle, bool disconnectall) { CreateOcx().avsDisconnectClient(Handle, disconnectall); }
        /// <summary>
        /// The device, size, audio-device and codec members come in count and name-by-index pairs;
        /// the index is passed to the control as given.
        /// </summary>
        public virtual int avsGetVideoCaptureDeviceCount() { return CreateOcx().avsGetVideoCaptureDeviceCount(); }
        public virtual string avsGetVideoCaptureDeviceName(int index) { return CreateOcx().avsGetVideoCaptureDeviceName(index); }
        public virtual bool avsSelectVideoDevice(int index) { return CreateOcx().avsSelectVideoDevice(index); }
        public virtual int avsGetVideoSizeCount() { return CreateOcx().avsGetVideoSizeCount(); }
        public virtual string avsGetVideoSizeName(int index) { return CreateOcx().avsGetVideoSizeName(index); }
        public virtual int avsGetAudioInDeviceCount() { return CreateOcx().avsGetAudioInDeviceCount(); }
        public virtual string avsGetAudioInDeviceName(int index) { return CreateOcx().avsGetAudioInDeviceName(index); }
        public virtual int avsGetCompressionCodecCount() { return CreateOcx().avsGetCompressionCodecCount(); }
        public virtual string avsGetCompressionCodecDesc(int index) { return CreateOcx().avsGetCompressionCodecDesc(index); }
        public virtual string avsSelectAudioCodec() { return CreateOcx().avsSelectAudioCodec(); }
        public virtual string avsSetAudioCodec(string codecString) { return CreateOcx().avsSetAudioCodec(codecString); }
        public virtual void avsSetKeyFrameInterval(int interval) { CreateOcx().avsSetKeyFrameInterval(interval); }
        public virtual void avsSetEncoderCompressionLevel(int compression) { CreateOcx().avsSetEncoderCompressionLevel(compression); }
    }

    public delegate void IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler(object sender, IAVSIconfServerEvents_OnAuthorizationRequestReceivedEvent e);

    /// <summary>
    /// Plain data carrier: all seven values are public fields copied straight from the constructor
    /// arguments.
    /// </summary>
    public class IAVSIconfServerEvents_OnAuthorizationRequestReceivedEvent
    {
        public string ip;
        public int port;
        public string authenticationdata;
        public bool callback;
        public int sockHandle;
        public int callbackPort;
        public int callbackAudioPort;

        public IAVSIconfServerEvents_OnAuthorizationRequestReceivedEvent(string ip, int port, string authenticationdata, bool callback, int sockHandle, int callbackPort, int callbackAudioPort)
        {
            this.ip = ip;
            this.port = port;
            this.authenticationdata = authenticationdata;
            this.callback = callback;
            this.sockHandle = sockHandle;
            this.callbackPort = callbackPort;
            this.callbackAudioPort = callbackAudioPort;
        }
    }
}
