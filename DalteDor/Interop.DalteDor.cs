/*
 * Declares the sending video-conferencing COM control as a managed class with no managed code.
 * Every method is extern, so the runtime passes each call to the COM object created from the class
 * GUID, and each event handler is wired to that object's outgoing events interface. Strings cross
 * the boundary as BSTRs, and each member carries its dispatch ID. Device lists are read as a
 * count, then a name for each index. Call handling runs on handles delivered by
 * OnAuthorizationRequestReceived. AVSIconfServerStandIn implements the same IAVSIconfServer
 * interface, and the notes below say how it answers where it differs.
 */
namespace DalteDor {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport marks a class whose instances are COM objects: new creates one through the CLSID
    /// in Guid, and there is no managed implementation here to change. ComSourceInterfaces names
    /// the events interface as a NUL-separated list ended by a second NUL. ClassInterfaceType.None
    /// means no class interface is exposed, so the members are reached through the interfaces
    /// listed after the colon. The type-library flags mark the class as creatable, as supporting
    /// licensing and as a control.
    /// </summary>
    [ComImport()]
    [ComSourceInterfaces("DalteDor.IAVSIconfServerEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("D234C654-B902-4908-A50F-A85DF426DFA5")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    public class AVSIconfServerClass :
        IAVSIconfServer,
        AVSIconfServer,
        IAVSIconfServerEvents_Event {
        
        /// <summary>
        /// InternalCall together with extern means the runtime supplies the body and forwards the
        /// call to the COM object; a failing HRESULT from it reaches the caller as an exception.
        /// The same holds for every method below. AVSIconfServerStandIn only stores the value in
        /// KeyFrameInterval.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(224)]
        public virtual extern void avsSetKeyFrameInterval(
                    [In] int interval);
        
        /// <summary>
        /// bool parameters and results cross as COM booleans. In AVSIconfServerStandIn, videoport
        /// is the TCP port on which callers are accepted, and videosize and stream are ignored. It
        /// stops any earlier listener first and returns true unless opening the port throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(229)]
        public virtual extern bool avsStartCamPreview(
                    [In] int videosize, 
                    [In] bool stream, 
                    [In] int videoport);
        
        /// <summary>
        /// In AVSIconfServerStandIn this stops only the listener; callers already taken stay
        /// connected until avsDisconnectClient closes them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(230)]
        public virtual extern bool avsStopCamPreview();
        
        /// <summary>
        /// Pairs with avsGetVideoSizeName: read the count, then ask for each index below it.
        /// AVSIconfServerStandIn lists three sizes and gives an empty string for an index outside 0
        /// to count−1. The video device, audio input and codec count methods pair with their name
        /// methods the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(225)]
        public virtual extern int avsGetVideoSizeCount();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(226)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetVideoSizeName(
                    [In] int index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(228)]
        public virtual extern bool avsCaptureSingleFrame(
                    [In, MarshalAs(UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// AVSIconfServerStandIn has a single camera, so only index 0 gives true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(231)]
        public virtual extern bool avsSelectVideoDevice(
                    [In] int index);
        
        /// <summary>
        /// socketHandle is the handle delivered by OnAuthorizationRequestReceived.
        /// AVSIconfServerStandIn ignores myID, writes ACCEPT to that caller and leaves the
        /// connection open; an unknown handle does nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(233)]
        public virtual extern void avsAcceptRequest(
                    [In] int socketHandle, 
                    [In, MarshalAs(UnmanagedType.BStr)] string myID);
        
        /// <summary>
        /// Takes the same handle as avsAcceptRequest under another name. AVSIconfServerStandIn
        /// writes REJECT, then closes and forgets the caller through avsDisconnectClient.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(234)]
        public virtual extern void avsRejectRequest(
                    [In] int authHandle);
        
        /// <summary>
        /// In AVSIconfServerStandIn, disconnectall true closes every caller and ignores Handle.
        /// With false, only the caller under Handle is closed and removed, and an unknown handle
        /// does nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(235)]
        public virtual extern void avsDisconnectClient(
                    [In] int Handle, 
                    [In] bool disconnectall);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(238)]
        public virtual extern void avsSendChatMessage(
                    [In, MarshalAs(UnmanagedType.BStr)] string messageToSend, 
                    [In] int socketHandle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(227)]
        public virtual extern void avsShareImg(
                    [In, MarshalAs(UnmanagedType.BStr)] string imgFile, 
                    [In] int socketHandle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(240)]
        public virtual extern void avsShowDeviceConfigurationDialog();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(244)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetDeviceList();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(220)]
        public virtual extern bool avsStartRecordingVideoStream(
                    [In, MarshalAs(UnmanagedType.BStr)] string filename, 
                    [In] int Compressor);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(249)]
        public virtual extern void avsStopRecordingVideoStream();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(250)]
        public virtual extern int avsGetCompressionCodecCount();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(251)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetCompressionCodecDesc(
                    [In] int index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(221)]
        public virtual extern void avsSetInitialKeyFrameCounter(
                    [In] int Value);
        
        /// <summary>
        /// AVSIconfServerStandIn throws NotSupportedException for this method. It does the same for
        /// the central-server, chat, image-sharing, recording, logging, pause, version and
        /// motion-detection members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(222)]
        public virtual extern void avsCall(
                    [In, MarshalAs(UnmanagedType.BStr)] string ip, 
                    [In] int port, 
                    [In] int audioPort, 
                    [In, MarshalAs(UnmanagedType.BStr)] string authenticationdata, 
                    [In, MarshalAs(UnmanagedType.BStr)] string vidformat, 
                    [In, MarshalAs(UnmanagedType.BStr)] string audiocodec, 
                    [In] bool callbackNeeded, 
                    [In] int callbackPort, 
                    [In] int callbackAudioPort, 
                    [In, MarshalAs(UnmanagedType.BStr)] string forceclientcaption);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(255)]
        public virtual extern int avsGetAudioInDeviceCount();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(256)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetAudioInDeviceName(
                    [In] int index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(260)]
        public virtual extern void avsCentralRegister(
                    [In] int userid, 
                    [In] int password);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(262)]
        public virtual extern void avsCentralLogout(
                    [In, MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In, MarshalAs(UnmanagedType.BStr)] string password);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(263)]
        public virtual extern void avsViewUserStream(
                    [In, MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In, MarshalAs(UnmanagedType.BStr)] string url);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(264)]
        public virtual extern void avsCentralLogin(
                    [In, MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In, MarshalAs(UnmanagedType.BStr)] string password, 
                    [In, MarshalAs(UnmanagedType.BStr)] string url);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(265)]
        public virtual extern void avsGetUserList(
                    [In, MarshalAs(UnmanagedType.BStr)] string myuserid);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(267)]
        public virtual extern void avsCentralSaveProfileImage(
                    [In, MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In, MarshalAs(UnmanagedType.BStr)] string password);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(268)]
        public virtual extern void avsCentralGetProfile(
                    [In, MarshalAs(UnmanagedType.BStr)] string userid);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(274)]
        public virtual extern bool avsValidateIpAddress(
                    [In, MarshalAs(UnmanagedType.BStr)] string ipAddress);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(275)]
        public virtual extern void avsCentralChangeStatus(
                    [In, MarshalAs(UnmanagedType.BStr)] string newStatus);
        
        /// <summary>
        /// AVSIconfServerStandIn gives true only for deviceIndex 0, its one microphone. It ignores
        /// format and audioPort and opens nothing, so its avsCloseAudioIn simply returns true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(279)]
        public virtual extern bool avsOpenAudioIn(
                    [In] int deviceIndex, 
                    [In, MarshalAs(UnmanagedType.BStr)] string format, 
                    [In] int audioPort);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(280)]
        public virtual extern bool avsCloseAudioIn();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(241)]
        public virtual extern void avsLog(
                    [In] bool Enabled);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(217)]
        public virtual extern int avsGetVideoCaptureDeviceCount();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(218)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetVideoCaptureDeviceName(
                    [In] int index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(219)]
        public virtual extern void avsSetEncoderCompressionLevel(
                    [In] int compression);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(223)]
        public virtual extern void avsPauseStream(
                    [In] bool video, 
                    [In] bool audio);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(232)]
        public virtual extern void avsSetAudioOnlyMode(
                    [In] bool Enabled);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(237)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsGetVersion();
        
        /// <summary>
        /// AVSIconfServerStandIn throws for this extended form, although it answers avsOpenAudioIn.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(239)]
        public virtual extern bool avsOpenAudioInEx(
                    [In] int deviceIndex, 
                    [In, MarshalAs(UnmanagedType.BStr)] string format, 
                    [In] int audioPort, 
                    [In] int input_frequency, 
                    [In] int input_bitsPerSample, 
                    [In] int input_numChannels, 
                    [In] int frequency, 
                    [In] int bitsPerSample, 
                    [In] int numChannels, 
                    [In] bool silenceDetection);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(236)]
        public virtual extern int avsGetNumConnectedClients();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(242)]
        public virtual extern void avsRestartFiltergraph();
        
        /// <summary>
        /// In AVSIconfServerStandIn this returns the codec name last kept by avsSetAudioCodec.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(243)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsSelectAudioCodec();
        
        /// <summary>
        /// AVSIconfServerStandIn returns codecString unchanged but keeps it only when it is neither
        /// null nor empty. So after avsSetAudioCodec(""), avsSelectAudioCodec still gives the
        /// previous name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(245)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string avsSetAudioCodec(
                    [In, MarshalAs(UnmanagedType.BStr)] string codecString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(246)]
        public virtual extern void avsStartMotionDetection(
                    [In] int sensitivity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(247)]
        public virtual extern void avsStopMotionDetection();

        /// <summary>
        /// Adding a handler to any of these events makes the runtime find the control's connection
        /// point for the events interface and advise a sink on it; the handler runs when the
        /// control calls that sink. Of these events, AVSIconfServerStandIn raises only
        /// OnAuthorizationRequestReceived.
        /// </summary>
        public virtual extern event IAVSIconfServerEvents_OnActivateEventHandler OnActivate;

        public virtual extern event IAVSIconfServerEvents_OnClickEventHandler OnClick;

        public virtual extern event IAVSIconfServerEvents_OnCreateEventHandler OnCreate;

        public virtual extern event IAVSIconfServerEvents_OnDblClickEventHandler OnDblClick;

        public virtual extern event IAVSIconfServerEvents_OnDestroyEventHandler OnDestroy;

        public virtual extern event IAVSIconfServerEvents_OnDeactivateEventHandler OnDeactivate;

        public virtual extern event IAVSIconfServerEvents_OnKeyPressEventHandler OnKeyPress;

        public virtual extern event IAVSIconfServerEvents_OnPaintEventHandler OnPaint;

        /// <summary>
        /// In AVSIconfServerStandIn the arguments are the caller's IP address and port, the first
        /// field of its request line, and whether the second field is y in either case. They
        /// continue with a new handle counting up from 1 and the third and fourth fields as ports,
        /// 0 when not numeric. For ABC|Y|5000|5001 that gives ABC, true, then ports 5000 and 5001.
        /// A line with fewer than four fields is closed with no event.
        /// </summary>
        public virtual extern event IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler OnAuthorizationRequestReceived;

        public virtual extern event IAVSIconfServerEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived;

        public virtual extern event IAVSIconfServerEvents_OnSocketEventEventHandler OnSocketEvent;

        public virtual extern event IAVSIconfServerEvents_OnLoginResponseEventHandler OnLoginResponse;

        public virtual extern event IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler OnDisconnectedFromcentralServer;

        public virtual extern event IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler OnConnectedToCentralServer;

        public virtual extern event IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler OnCentralServerUnavailable;

        public virtual extern event IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler OnViewUserStreamResponse;

        public virtual extern event IAVSIconfServerEvents_OnMotionDetectedEventHandler OnMotionDetected;

        public virtual extern event IAVSIconfServerEvents_OnNoMotionDetectedEventHandler OnNoMotionDetected;
    }
}
