/*
 * Declares managed COM bindings for one native object, whose member names cover camera, audio,
 * recording, chat, motion and central-server operations. IAVSIconfServer is the call direction: a
 * ComImport dual interface whose members have no managed bodies, so every call is forwarded by the
 * runtime to the native object. Strings cross as BSTRs and bools as VARIANT_BOOL, and a failing
 * HRESULT is raised as a managed exception. IAVSIconfServerEvents is a dispatch-only interface
 * whose members are resolved by DispId through IDispatch::Invoke. The ComVisible(false) delegates
 * mirror the parameterless events and OnKeyPress for managed handlers, and three enums fix integer
 * values under their own GUIDs. Warning CS1591 is silenced because the public members carry no XML
 * documentation.
 */
#pragma warning disable CS1591

namespace DalteDor {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ïðåäñòàâëÿåò äâîéíîé èíòåðôåéñ ïðîãðàììíîãî îáúåêòà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.Guid("8095AFCC-E29F-4998-BF00-1BFE2084E9FF")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface IAVSIconfServer {
        
        /// <summary>
        /// With no InterfaceType attribute, a ComImport interface defaults to dual, so early-bound
        /// calls go through the vtable in declaration order. After the three IUnknown and four
        /// IDispatch slots, this member takes slot 7 and avsStartCamPreview takes slot 8.
        /// Reordering or inserting members shifts every later slot. The DispId only matters for
        /// late-bound IDispatch calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(224)]
        void avsSetKeyFrameInterval([In()] int interval);
        
        /// <summary>
        /// The bool arguments and the bool result marshal as VARIANT_BOOL, so true crosses as -1
        /// and false as 0. The returned bool is the native method's retval. If the native call
        /// reports a failing HRESULT, an exception is thrown instead and no bool is returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(229)]
        bool avsStartCamPreview([In()] int videosize, [In()] bool stream, [In()] int videoport);
        
        /// <summary>
        /// Takes no arguments, so it has no counterpart to the videosize, stream and videoport
        /// values passed to avsStartCamPreview.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(230)]
        bool avsStopCamPreview();
        
        /// <summary>
        /// The returned int is passed through unchanged, and with no managed body nothing is
        /// cached, so each call crosses into the native object again.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(225)]
        int avsGetVideoSizeCount();
        
        /// <summary>
        /// The marshaler converts the native BSTR result into a new managed string and frees the
        /// BSTR, so the caller holds only the managed copy. A null BSTR comes back as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(226)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetVideoSizeName([In()] int index);
        
        /// <summary>
        /// The filename is allocated as a BSTR for the duration of the call and released
        /// afterwards. A null filename is sent as a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(228)]
        bool avsCaptureSingleFrame([In()] [MarshalAs(UnmanagedType.BStr)] string filename);
        
        /// <summary>
        /// The index is forwarded as given, and the managed side does no range check against
        /// avsGetVideoCaptureDeviceCount.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(231)]
        bool avsSelectVideoDevice([In()] int index);
        
        /// <summary>
        /// The handle is a plain 32-bit int, the same type as OnAuthorizationRequestReceived's
        /// sockHandle and OnSocketEvent's socketHandle, so such values can be passed without
        /// conversion. The handle comes first and the ID string second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(233)]
        void avsAcceptRequest([In()] int socketHandle, [In()] [MarshalAs(UnmanagedType.BStr)] string myID);
        
        /// <summary>
        /// Takes an int named authHandle rather than socketHandle. This binding applies no mapping
        /// between the two, and the value reaches the native method unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(234)]
        void avsRejectRequest([In()] int authHandle);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(235)]
        void avsDisconnectClient([In()] int Handle, [In()] bool disconnectall);
        
        /// <summary>
        /// The message string comes first and the handle second, the reverse of avsAcceptRequest's
        /// handle-then-string order. avsShareImg uses the same string-then-handle order as this
        /// method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(238)]
        void avsSendChatMessage([In()] [MarshalAs(UnmanagedType.BStr)] string messageToSend, [In()] int socketHandle);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(227)]
        void avsShareImg([In()] [MarshalAs(UnmanagedType.BStr)] string imgFile, [In()] int socketHandle);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(240)]
        void avsShowDeviceConfigurationDialog();
        
        /// <summary>
        /// Returns a single BSTR rather than a count-and-index pair like
        /// avsGetVideoCaptureDeviceCount and avsGetVideoCaptureDeviceName. Nothing in these
        /// bindings parses the string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(244)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetDeviceList();
        
        /// <summary>
        /// Compressor is an int. avsGetCompressionCodecCount and avsGetCompressionCodecDesc expose
        /// an int-indexed list, but nothing in this binding converts between that index and this
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(220)]
        bool avsStartRecordingVideoStream([In()] [MarshalAs(UnmanagedType.BStr)] string filename, [In()] int Compressor);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(249)]
        void avsStopRecordingVideoStream();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(250)]
        int avsGetCompressionCodecCount();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(251)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetCompressionCodecDesc([In()] int index);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(221)]
        void avsSetInitialKeyFrameCounter([In()] int Value);
        
        /// <summary>
        /// The ten arguments are positional and several share a type: four ints for ports and five
        /// strings. Swapping port, audioPort, callbackPort and callbackAudioPort, or any two of the
        /// strings, still compiles but sends the wrong values. callbackNeeded crosses as
        /// VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(222)]
        void avsCall(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string ip, 
                    [In()] int port, 
                    [In()] int audioPort, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string authenticationdata, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string vidformat, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string audiocodec, 
                    [In()] bool callbackNeeded, 
                    [In()] int callbackPort, 
                    [In()] int callbackAudioPort, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string forceclientcaption);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(255)]
        int avsGetAudioInDeviceCount();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(256)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetAudioInDeviceName([In()] int index);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(260)]
        void avsCentralRegister([In()] int userid, [In()] int password);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(262)]
        void avsCentralLogout([In()] [MarshalAs(UnmanagedType.BStr)] string userid, [In()] [MarshalAs(UnmanagedType.BStr)] string password);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(263)]
        void avsViewUserStream([In()] [MarshalAs(UnmanagedType.BStr)] string userid, [In()] [MarshalAs(UnmanagedType.BStr)] string url);
        
        /// <summary>
        /// The strings are passed in userid, password, url order, and avsCentralLogout takes only
        /// the first two. This call returns nothing. The events interface declares OnLoginResponse,
        /// which carries a msg, a success flag and welcomemsg.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(264)]
        void avsCentralLogin(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string password, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string url);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(265)]
        void avsGetUserList([In()] [MarshalAs(UnmanagedType.BStr)] string myuserid);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(267)]
        void avsCentralSaveProfileImage([In()] [MarshalAs(UnmanagedType.BStr)] string userid, [In()] [MarshalAs(UnmanagedType.BStr)] string password);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(268)]
        void avsCentralGetProfile([In()] [MarshalAs(UnmanagedType.BStr)] string userid);
        
        /// <summary>
        /// Unlike most string-taking members here, this one returns its answer directly, as a
        /// VARIANT_BOOL converted to bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(274)]
        bool avsValidateIpAddress([In()] [MarshalAs(UnmanagedType.BStr)] string ipAddress);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(275)]
        void avsCentralChangeStatus([In()] [MarshalAs(UnmanagedType.BStr)] string newStatus);
        
        /// <summary>
        /// deviceIndex, format and audioPort are also the first three parameters of
        /// avsOpenAudioInEx, in the same order, so a call can move to the extended form by
        /// appending arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(279)]
        bool avsOpenAudioIn(
                    [In()] int deviceIndex, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string format, 
                    [In()] int audioPort);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(280)]
        bool avsCloseAudioIn();
        
        /// <summary>
        /// Uses DispId 241, which the events interface also gives to OnViewUserStreamResponse.
        /// DispIds are scoped to one interface, so the two do not collide.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(241)]
        void avsLog([In()] bool Enabled);

        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(217)]
        int avsGetVideoCaptureDeviceCount();
        
        /// <summary>
        /// Forms a count-and-name pair with avsGetVideoCaptureDeviceCount, with the same shape as
        /// the video-size and audio-input pairs. The index is forwarded unchecked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(218)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetVideoCaptureDeviceName([In()] int index);
        
        /// <summary>
        /// The level is an int with no managed range check, and the value reaches the native method
        /// unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(219)]
        void avsSetEncoderCompressionLevel([In()] int compression);
        
        /// <summary>
        /// Takes separate flags for video and audio, so a call such as (true, false) passes
        /// different values for each. Each flag crosses as a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(223)]
        void avsPauseStream([In()] bool video, [In()] bool audio);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(232)]
        void avsSetAudioOnlyMode([In()] bool Enabled);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(237)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsGetVersion();
        
        /// <summary>
        /// After the three avsOpenAudioIn parameters come two triples of format ints, the input_
        /// set first and the unprefixed set second, then silenceDetection. The six ints sit in one
        /// run, so transposing a frequency and a channel count still compiles but sends the wrong
        /// values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(239)]
        bool avsOpenAudioInEx(
                    [In()] int deviceIndex, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string format, 
                    [In()] int audioPort, 
                    [In()] int input_frequency, 
                    [In()] int input_bitsPerSample, 
                    [In()] int input_numChannels, 
                    [In()] int frequency, 
                    [In()] int bitsPerSample, 
                    [In()] int numChannels, 
                    [In()] bool silenceDetection);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(236)]
        int avsGetNumConnectedClients();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(242)]
        void avsRestartFiltergraph();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(243)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsSelectAudioCodec();
        
        /// <summary>
        /// Both the argument and the result are BSTRs converted by the marshaler. The returned
        /// string is a separate managed object, not codecString itself, even when the text is
        /// equal.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(245)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string avsSetAudioCodec([In()] [MarshalAs(UnmanagedType.BStr)] string codecString);
        
        /// <summary>
        /// sensitivity is a plain int forwarded as given. The events interface declares
        /// OnMotionDetected and OnNoMotionDetected, which carry no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(246)]
        void avsStartMotionDetection([In()] int sensitivity);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(247)]
        void avsStopMotionDetection();
    }
    
    /// <summary>
    /// Èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.Guid("E3DCCFD2-5132-4646-9CFC-23ADDFBC6D79")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.ComImport()]
    public interface IAVSIconfServerEvents {
        
        /// <summary>
        /// The members through OnPaint carry PreserveSig together with InternalCall, so the runtime
        /// keeps their signatures as declared instead of applying HRESULT translation. The members
        /// after OnPaint omit it. Because the interface is IDispatch-only, a sink is matched by
        /// DispIds, 201 to 208 here, not by declaration order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(201)]
        void OnActivate();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(202)]
        void OnClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(203)]
        void OnCreate();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(204)]
        void OnDblClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(205)]
        void OnDestroy();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(206)]
        void OnDeactivate();
        
        /// <summary>
        /// The key is passed by reference in both directions. A handler that assigns Key a new
        /// value hands that value back to the caller. The matching delegate type keeps the same ref
        /// signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(207)]
        void OnKeyPress([In()] [Out()] ref short Key);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(208)]
        void OnPaint();
        
        /// <summary>
        /// The seven arguments arrive in this order. sockHandle and the two callback ports are
        /// plain ints of the same type as the handle and port parameters of IAVSIconfServer, and
        /// callback crosses as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(211)]
        void OnAuthorizationRequestReceived(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string ip, 
                    [In()] int port, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string authenticationdata, 
                    [In()] bool callback, 
                    [In()] int sockHandle, 
                    [In()] int callbackPort, 
                    [In()] int callbackAudioPort);
        
        /// <summary>
        /// Carries only the message text, with no socket handle, unlike avsSendChatMessage, which
        /// takes one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(213)]
        void OnChatMessageReceived([In()] [MarshalAs(UnmanagedType.BStr)] string messageReceived);
        
        /// <summary>
        /// The kind of event arrives as the string eventName, not as a numeric code. remoteAddress
        /// and socketHandle follow in that order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(214)]
        void OnSocketEvent(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string eventName, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string remoteAddress, 
                    [In()] int socketHandle);
        
        /// <summary>
        /// Reuses DispId 218, which in IAVSIconfServer belongs to avsGetVideoCaptureDeviceName. The
        /// ids are per interface, so they do not conflict.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(218)]
        void OnLoginResponse(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string msg, 
                    [In()] bool success, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string welcomemsg);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(224)]
        void OnDisconnectedFromcentralServer();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(225)]
        void OnConnectedToCentralServer();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(226)]
        void OnCentralServerUnavailable();
        
        /// <summary>
        /// All six values arrive as BSTR strings, including videoport, audioPort and videosize.
        /// They must be converted before they can be used as the int port arguments of avsCall or
        /// avsOpenAudioIn.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(241)]
        void OnViewUserStreamResponse(
                    [In()] [MarshalAs(UnmanagedType.BStr)] string userid, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string videoport, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string audioPort, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string videosize, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string audiocodec, 
                    [In()] [MarshalAs(UnmanagedType.BStr)] string ip);
        
        /// <summary>
        /// DispIds 209 and 210 fall numerically between OnPaint (208) and
        /// OnAuthorizationRequestReceived (211), though these members are declared last. For this
        /// dispatch-only interface that placement has no effect.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(209)]
        void OnMotionDetected();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(210)]
        void OnNoMotionDetected();
    }
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnActivateEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnClickEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnCreateEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnDblClickEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnDestroyEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnDeactivateEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnKeyPressEventHandler([In()] [Out()] ref short Key);
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnMotionDetectedEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnNoMotionDetectedEventHandler();
    
    /// <summary>
    /// Ïðåäñòàâëÿåò èñõîäÿùèé èíòåðôåéñ ññûëêè ïðîãðàììíûé îáúåêò íà TAVSIconfServer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnPaintEventHandler();
    
    /// <summary>
    /// Ñîäåðæèò ïåðå÷èñëåíèå çíà÷åíèé äëÿ "TActiveFormBorderStyle".
    /// </summary>
    [System.Runtime.InteropServices.Guid("63C7805A-DF65-4EF4-8D71-E04FF604C83C")]
    public enum TxActiveFormBorderStyle {
        
        /// <summary>
        /// The values are explicit and contiguous from 0. Code that converts this enum to or from
        /// int depends on these numbers, so renumbering a member changes what it maps to.
        /// </summary>
        afbNone = 0,
        
        afbSingle = 1,
        
        afbSunken = 2,
        
        afbRaised = 3,
    }
    
    /// <summary>
    /// Ñîäåðæèò ïåðå÷èñëåíèå çíà÷åíèé äëÿ "TMouseButton".
    /// </summary>
    [System.Runtime.InteropServices.Guid("615EFB84-0791-427D-AD05-736DA9E2FC72")]
    public enum TxMouseButton {
        
        /// <summary>
        /// mbLeft is 0, which is also default(TxMouseButton), so an uninitialized field of this
        /// type reads as mbLeft.
        /// </summary>
        mbLeft = 0,
        
        mbRight = 1,
        
        mbMiddle = 2,
    }
    
    /// <summary>
    /// Ñîäåðæèò ïåðå÷èñëåíèå çíà÷åíèé äëÿ "TPrintScale".
    /// </summary>
    [System.Runtime.InteropServices.Guid("7595EA78-A02C-4C2B-AEDB-39EA7F0D8C83")]
    public enum TxPrintScale {
        
        /// <summary>
        /// poNone is 0 and is therefore the value of a default-initialized TxPrintScale, just as
        /// afbNone is for TxActiveFormBorderStyle.
        /// </summary>
        poNone = 0,
        
        poProportional = 1,
        
        poPrintToFit = 2,
    }
}
