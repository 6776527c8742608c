/*
 * Declares the managed interop types for a COM control: AVSIconfClientClass imported by its class
 * GUID, the incoming interface IAVSIconfClient with the AVSIconfClient interface tied to that
 * class, the outgoing event interface IAVSIconfClientEvents, one delegate type per event, and
 * three enums. Method calls on the class or on either interface go to the COM object through
 * runtime marshaling, with each string sent as a BSTR and each bool as a VARIANT_BOOL. Events run
 * the other way: ComEventInterfaceAttribute on IAVSIconfClientEvents_Event names
 * IAVSIconfClientEvents_EventProvider, so handlers added to the class's events are served by that
 * provider's sinks. The GUIDs, DispIds and signatures here have to match the control's type
 * library.
 */
namespace AVSIconfClientLib {
    
    
    /// <summary>
    ///CLSID_AVSIconfClient: {416FEE61-B3D3-4F77-972F-D8003EBC0303}
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(38)))]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("AVSIconfClientLib.IAVSIconfClientEvents\0\0")]
    [System.Runtime.InteropServices.GuidAttribute("416FEE61-B3D3-4F77-972F-D8003EBC0303")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class AVSIconfClientClass : IAVSIconfClient, AVSIconfClient, IAVSIconfClientEvents_Event {
        /// <summary>
        /// Method avsClientCall
        /// </summary>
        /// <param name="ip">Type: BSTR</param>
        /// <param name="port">Type: int</param>
        /// <param name="audioport">Type: int</param>
        /// <param name="authenticationdatatosend">Type: BSTR</param>
        /// <param name="videowidth">Type: int</param>
        /// <param name="videoheight">Type: int</param>
        /// <param name="audiocodec">Type: BSTR</param>
        /// <param name="requestCallback">Type: BSTR</param>
        /// <param name="callbackPort">Type: BSTR</param>
        /// <param name="callbackAudioPort">Type: BSTR</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        public virtual extern void avsClientCall(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ip, 
                    [System.Runtime.InteropServices.InAttribute()] int port, 
                    [System.Runtime.InteropServices.InAttribute()] int audioport, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string authenticationdatatosend, 
                    [System.Runtime.InteropServices.InAttribute()] int videowidth, 
                    [System.Runtime.InteropServices.InAttribute()] int videoheight, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string audiocodec, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string requestCallback, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string callbackPort, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string callbackAudioPort);
        
        /// <summary>
        /// Method avsClientGetAudioOutDeviceCount
        /// </summary>
        /// <returns>Type: int</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        public virtual extern int avsClientGetAudioOutDeviceCount();
        
        /// <summary>
        /// Method avsClientGetAudioOutDeviceName
        /// </summary>
        /// <param name="deviceindex">Type: int</param>
        /// <returns>Type: BSTR</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string avsClientGetAudioOutDeviceName([System.Runtime.InteropServices.InAttribute()] int deviceindex);
        
        /// <summary>
        /// Method avsClientDisconnect
        /// </summary>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        public virtual extern void avsClientDisconnect();
        
        /// <summary>
        /// Method avsClientSelectAudioOuputDevice
        /// </summary>
        /// <param name="deviceindex">Type: int</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        public virtual extern void avsClientSelectAudioOuputDevice([System.Runtime.InteropServices.InAttribute()] int deviceindex);
        
        /// <summary>
        /// Method avsClientStartRecording
        /// </summary>
        /// <param name="avifilename">Type: BSTR</param>
        /// <param name="frametime">Type: int</param>
        /// <param name="codec">Type: BSTR</param>
        /// <param name="audio">Type: VARIANT_BOOL</param>
        /// <param name="video">Type: VARIANT_BOOL</param>
        /// <param name="AutoSize">Type: VARIANT_BOOL</param>
        /// <param name="videowidth">Type: BSTR</param>
        /// <param name="videoheight">Type: BSTR</param>
        /// <returns>Type: VARIANT_BOOL</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        public virtual extern bool avsClientStartRecording(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string avifilename, 
                    [System.Runtime.InteropServices.InAttribute()] int frametime, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string codec, 
                    [System.Runtime.InteropServices.InAttribute()] bool audio, 
                    [System.Runtime.InteropServices.InAttribute()] bool video, 
                    [System.Runtime.InteropServices.InAttribute()] bool AutoSize, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string videowidth, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string videoheight);
        
        /// <summary>
        /// Method avsClientGetCompressionCodecCount
        /// </summary>
        /// <returns>Type: int</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        public virtual extern int avsClientGetCompressionCodecCount();
        
        /// <summary>
        /// Method avsClientGetCompressionCodecDesc
        /// </summary>
        /// <param name="index">Type: int</param>
        /// <returns>Type: BSTR</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string avsClientGetCompressionCodecDesc([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Method avsClientStopRecording
        /// </summary>
        /// <returns>Type: VARIANT_BOOL</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        public virtual extern bool avsClientStopRecording();
        
        /// <summary>
        /// Method avsClientPlaybackRecordedVideo
        /// </summary>
        /// <param name="filename">Type: BSTR</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        public virtual extern void avsClientPlaybackRecordedVideo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// Method avsClientCaptureImage
        /// </summary>
        /// <param name="toFileName">Type: BSTR</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        public virtual extern void avsClientCaptureImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string toFileName);
        
        /// <summary>
        /// Method avsClientSetAudioOutDevice
        /// </summary>
        /// <param name="deviceindex">Type: int</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        public virtual extern void avsClientSetAudioOutDevice([System.Runtime.InteropServices.InAttribute()] int deviceindex);
        
        /// <summary>
        /// Method avsClientSendChatMessageToServer
        /// </summary>
        /// <param name="chatMessage">Type: BSTR</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        public virtual extern void avsClientSendChatMessageToServer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string chatMessage);
        
        /// <summary>
        /// Method avsClientIsClientConnected
        /// </summary>
        /// <returns>Type: VARIANT_BOOL</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        public virtual extern bool avsClientIsClientConnected();
        
        /// <summary>
        /// Method avsClientPause
        /// </summary>
        /// <param name="video">Type: VARIANT_BOOL</param>
        /// <param name="audio">Type: VARIANT_BOOL</param>
        /// <returns>Type: void</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        public virtual extern void avsClientPause([System.Runtime.InteropServices.InAttribute()] bool video, [System.Runtime.InteropServices.InAttribute()] bool audio);
        
        /// <summary>
        /// Method avsClientGetVersion
        /// </summary>
        /// <returns>Type: BSTR</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string avsClientGetVersion();
        
        /// <summary>
        /// Like every event below, this is extern. Adding a handler on the runtime-callable wrapper
        /// goes through IAVSIconfClientEvents_EventProvider, which the runtime finds through
        /// ComEventInterfaceAttribute on IAVSIconfClientEvents_Event and which advises a sink on
        /// the control. These events are declared alphabetically, not in DispId order; the
        /// provider's accessor, not this order, decides which sink method serves an event.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnActivateEventHandler OnActivate;
        
        /// <summary>
        /// Handlers get the chat text only after the control's BSTR has been turned into a managed
        /// string; the sink passes it on without a null check.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived;
        
        /// <summary>
        /// Takes no arguments. The provider gives each OnClick handler its own advised sink, so two
        /// handlers mean two sinks, each invoking one of them.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnClickEventHandler OnClick;
        
        /// <summary>
        /// remoteAddress reaches the handler as the string the control sent, unparsed.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnClientConnectEventHandler OnClientConnect;
        
        public virtual extern event IAVSIconfClientEvents_OnClientDisconnectEventHandler OnClientDisconnect;
        
        /// <summary>
        /// The accepted flag arrives from the control as a VARIANT_BOOL and reaches the handler as
        /// a bool.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler OnConnectionRequestResponse;
        
        public virtual extern event IAVSIconfClientEvents_OnCreateEventHandler OnCreate;
        
        public virtual extern event IAVSIconfClientEvents_OnDblClickEventHandler OnDblClick;
        
        public virtual extern event IAVSIconfClientEvents_OnDeactivateEventHandler OnDeactivate;
        
        /// <summary>
        /// Routed like the others: only handlers currently added through the provider receive it.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnDestroyEventHandler OnDestroy;
        
        /// <summary>
        /// filename is passed through from the control unchanged.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnImageCapturedEventHandler OnImageCaptured;
        
        /// <summary>
        /// Key is an In/Out short. The sink gives the handler a reference to it, so a value the
        /// handler stores is returned to the control.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnKeyPressEventHandler OnKeyPress;
        
        /// <summary>
        /// Last of the thirteen events; this list, the provider's thirteen accessors and the sink
        /// helper's thirteen methods cover the same events.
        /// </summary>
        public virtual extern event IAVSIconfClientEvents_OnPaintEventHandler OnPaint;
    }
    
    /// <summary>
    ///Dispatch interface IAVSIconfClient
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("720E6C72-5A75-4DA4-B809-D4EA7A513876")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IAVSIconfClient {
        /// <summary>
        /// With no InterfaceType attribute the runtime treats this interface as dual, so
        /// declaration order fixes the vtable slots used by early-bound calls. Members must keep
        /// their order and signatures, and each DispId must equal the one on the same method of
        /// AVSIconfClientClass. Without PreserveSig, a failing HRESULT from any method here is
        /// raised as an exception. In avsClientCall, port, audioport, videowidth and videoheight
        /// are ints while callbackPort and callbackAudioPort are BSTRs, so a callback port of 5000
        /// goes as the string "5000".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        void avsClientCall(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ip, 
                    [System.Runtime.InteropServices.InAttribute()] int port, 
                    [System.Runtime.InteropServices.InAttribute()] int audioport, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string authenticationdatatosend, 
                    [System.Runtime.InteropServices.InAttribute()] int videowidth, 
                    [System.Runtime.InteropServices.InAttribute()] int videoheight, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string audiocodec, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string requestCallback, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string callbackPort, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string callbackAudioPort);
        
        /// <summary>
        /// Returns the count exactly as the control reports it; nothing on the managed side caches
        /// or checks it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        int avsClientGetAudioOutDeviceCount();

        /// <summary>
        /// deviceindex is passed through unchecked, so any range rule is enforced by the control,
        /// not here. The returned BSTR is converted to a managed string by the marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string avsClientGetAudioOutDeviceName([System.Runtime.InteropServices.InAttribute()] int deviceindex);

        /// <summary>
        /// Takes no arguments and returns nothing; a failure reported by the control shows up as an
        /// exception rather than a return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        void avsClientDisconnect();

        /// <summary>
        /// Distinct from avsClientSetAudioOutDevice at DispId 231, although both take a single int
        /// deviceindex; each call reaches its own member of the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        void avsClientSelectAudioOuputDevice([System.Runtime.InteropServices.InAttribute()] int deviceindex);

        /// <summary>
        /// The three bool flags go as VARIANT_BOOLs in the order audio, video, AutoSize, and the
        /// result comes back as a bool. Unlike in avsClientCall, videowidth and videoheight are
        /// BSTRs here, so a width of 640 is passed as "640", while frametime stays an int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        bool avsClientStartRecording(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string avifilename, 
                    [System.Runtime.InteropServices.InAttribute()] int frametime, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string codec, 
                    [System.Runtime.InteropServices.InAttribute()] bool audio, 
                    [System.Runtime.InteropServices.InAttribute()] bool video, 
                    [System.Runtime.InteropServices.InAttribute()] bool AutoSize, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string videowidth, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string videoheight);
        
        /// <summary>
        /// Count taken from the control; it is neither checked nor stored here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        int avsClientGetCompressionCodecCount();

        /// <summary>
        /// index is passed unchecked, as in avsClientGetAudioOutDeviceName, and the description
        /// comes back as a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string avsClientGetCompressionCodecDesc([System.Runtime.InteropServices.InAttribute()] int index);

        /// <summary>
        /// Returns the control's VARIANT_BOOL result as a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        bool avsClientStopRecording();

        /// <summary>
        /// filename is sent as a BSTR with no check on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        void avsClientPlaybackRecordedVideo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);

        /// <summary>
        /// toFileName is sent as a BSTR, the same way as in avsClientPlaybackRecordedVideo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        void avsClientCaptureImage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string toFileName);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        void avsClientSetAudioOutDevice([System.Runtime.InteropServices.InAttribute()] int deviceindex);

        /// <summary>
        /// DispId 218 sits out of numeric order. Late binding finds members by DispId and vtable
        /// calls find them by position, so neither this value nor this position may be changed on
        /// its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        void avsClientSendChatMessageToServer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string chatMessage);

        /// <summary>
        /// Returns the control's VARIANT_BOOL answer as a bool; nothing is cached on the managed
        /// side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        bool avsClientIsClientConnected();

        /// <summary>
        /// Parameters run video then audio, the reverse of the audio, video order in
        /// avsClientStartRecording. Because both are bools, swapped arguments still type-check and
        /// raise no error.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        void avsClientPause([System.Runtime.InteropServices.InAttribute()] bool video, [System.Runtime.InteropServices.InAttribute()] bool audio);

        /// <summary>
        /// Last member, so its vtable slot comes after all the others; adding members after it
        /// leaves the earlier slots where they are.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string avsClientGetVersion();
    }
    
    /// <summary>
    ///Dispatch interface IAVSIconfClientEvents
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0014BCC4-4DAC-48D7-B908-70421354B285")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IAVSIconfClientEvents {
        
        /// <summary>
        /// PreserveSig is set on this member and the seven after it up to OnPaint, but not on the
        /// five from OnChatMessageReceived on, so HRESULT translation differs between the two
        /// groups. If the control raises events through IDispatch, the DispId (201 to 213,
        /// ascending in declaration order) is what selects the sink method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        void OnActivate();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        void OnClick();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        void OnCreate();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        void OnDblClick();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        void OnDestroy();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        void OnDeactivate();
        
        /// <summary>
        /// Key is marked In and Out, so its value flows to the sink and back;
        /// IAVSIconfClientEvents_SinkHelper.OnKeyPress keeps this by passing it to the handler by
        /// ref.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        void OnKeyPress([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short Key);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        void OnPaint();
        
        /// <summary>
        /// First member without PreserveSig.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        void OnChatMessageReceived([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string chatMessage);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        void OnClientDisconnect();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        void OnClientConnect([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string remoteAddress);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        void OnImageCaptured([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// Last event, DispId 213. IAVSIconfClientEvents_SinkHelper implements this whole
        /// interface, so any member added here needs a matching method there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        void OnConnectionRequestResponse([System.Runtime.InteropServices.InAttribute()] bool accepted);
    }
    
    /// <summary>
    /// ComVisible(false) keeps the handler delegates out of what COM sees; they let the sink fields
    /// and provider events hold managed handlers. Each delegate's parameter list matches one
    /// IAVSIconfClientEvents method, which lets the sink forward its arguments unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnActivateEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnDblClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnDeactivateEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnDestroyEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnClickEventHandler();
    
    /// <summary>
    /// Same string parameter as IAVSIconfClientEvents.OnChatMessageReceived, so the sink passes
    /// chatMessage straight through.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnChatMessageReceivedEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string chatMessage);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnClientDisconnectEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnClientConnectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string remoteAddress);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnImageCapturedEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string filename);
    
    /// <summary>
    /// Matches the bool of IAVSIconfClientEvents.OnConnectionRequestResponse, so the sink forwards
    /// accepted as is.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler([System.Runtime.InteropServices.InAttribute()] bool accepted);
    
    /// <summary>
    /// ref carries the sink's by-reference Key, so a change made by the handler is seen by the
    /// sink.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnKeyPressEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref short Key);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnCreateEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IAVSIconfClientEvents_OnPaintEventHandler();
    
    /// <summary>
    ///Dispatch interface AVSIconfClient
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F483FE44-10BC-4D71-95F6-3F4262A1533B")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(AVSIconfClientClass))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface AVSIconfClient : IAVSIconfClient {
    }
    
    /// <summary>
    ///Outgoing interface IAVSIconfClientEvents
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(IAVSIconfClientEvents), typeof(IAVSIconfClientEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface IAVSIconfClientEvents_Event {
        
        /// <summary>
        /// Implemented by AVSIconfClientClass, whose extern events the runtime routes to the
        /// provider, and by IAVSIconfClientEvents_EventProvider itself. ComEventInterfaceAttribute
        /// ties this interface to the source interface IAVSIconfClientEvents and to that provider.
        /// Each event added here needs an accessor in the provider and a field and method in the
        /// sink helper.
        /// </summary>
        event IAVSIconfClientEvents_OnActivateEventHandler OnActivate;
        

        event IAVSIconfClientEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived;
        

        event IAVSIconfClientEvents_OnClickEventHandler OnClick;
        

        event IAVSIconfClientEvents_OnClientConnectEventHandler OnClientConnect;
        

        event IAVSIconfClientEvents_OnClientDisconnectEventHandler OnClientDisconnect;
        

        event IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler OnConnectionRequestResponse;
        

        event IAVSIconfClientEvents_OnCreateEventHandler OnCreate;
        

        event IAVSIconfClientEvents_OnDblClickEventHandler OnDblClick;
        

        event IAVSIconfClientEvents_OnDeactivateEventHandler OnDeactivate;
        

        event IAVSIconfClientEvents_OnDestroyEventHandler OnDestroy;
        

        event IAVSIconfClientEvents_OnImageCapturedEventHandler OnImageCaptured;
        

        /// <summary>
        /// Handlers are IAVSIconfClientEvents_OnKeyPressEventHandler delegates, so they receive Key
        /// by reference.
        /// </summary>
        event IAVSIconfClientEvents_OnKeyPressEventHandler OnKeyPress;
        

        event IAVSIconfClientEvents_OnPaintEventHandler OnPaint;
    }
    
    /// <summary>
    ///Enumeration TxPrintScale
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3D0C08AC-955A-4B5F-A017-882844E78C28")]
    public enum TxPrintScale {
        /// <summary>
        /// Explicit values starting at 0. The integer, not the name, is what crosses to the
        /// control, so renumbering would break agreement with it.
        /// </summary>
        poNone = 0,
        poProportional = 1,
        poPrintToFit = 2,
    }
    
    /// <summary>
    ///Enumeration TxActiveFormBorderStyle
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F17C662B-2FEF-43D2-85A8-63A745DCB203")]
    public enum TxActiveFormBorderStyle {
        /// <summary>
        /// Four explicit values, 0 to 3; as with TxPrintScale, the numbers have to stay as they
        /// are.
        /// </summary>
        afbNone = 0,
        afbSingle = 1,
        afbSunken = 2,
        afbRaised = 3,
    }
    
    /// <summary>
    ///Enumeration TxMouseButton
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4E78DB97-7C31-4F95-AAE2-A2E7D8306DC0")]
    public enum TxMouseButton {
        /// <summary>
        /// Values 0 to 2 are fixed explicitly; the names play no part in marshaling.
        /// </summary>
        mbLeft = 0,
        mbRight = 1,
        mbMiddle = 2,
    }
}
