#pragma warning disable 1591

namespace DalteDor {
    
    
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so COM sees the object only
    /// through IAVSIconfServerEvents; FHidden marks the type as hidden in type libraries.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IAVSIconfServerEvents_SinkHelper : DalteDor.IAVSIconfServerEvents {
        
        /// <summary>
        /// Null until assigned; while a field is null its event is ignored.
        /// </summary>
        public DalteDor.IAVSIconfServerEvents_OnActivateEventHandler m_OnActivateDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnClickEventHandler m_OnClickDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnCreateEventHandler m_OnCreateDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnDblClickEventHandler m_OnDblClickDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnDestroyEventHandler m_OnDestroyDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;
        
        /// <summary>
        /// This delegate takes the key by reference, so a handler can change the value the control
        /// gets back.
        /// </summary>
        public DalteDor.IAVSIconfServerEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnPaintEventHandler m_OnPaintDelegate;
        
        /// <summary>
        /// The only delegate among these the AxAVSIconfServer wrapper subscribes to, through its
        /// provider.
        /// </summary>
        public DalteDor.IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler m_OnAuthorizationRequestReceivedDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnChatMessageReceivedEventHandler m_OnChatMessageReceivedDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnSocketEventEventHandler m_OnSocketEventDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnLoginResponseEventHandler m_OnLoginResponseDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler m_OnDisconnectedFromcentralServerDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler m_OnConnectedToCentralServerDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler m_OnCentralServerUnavailableDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler m_OnViewUserStreamResponseDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnMotionDetectedEventHandler m_OnMotionDetectedDelegate;
        
        public DalteDor.IAVSIconfServerEvents_OnNoMotionDetectedEventHandler m_OnNoMotionDetectedDelegate;
        
        /// <summary>
        /// Holds the cookie from advising this sink; IAVSIconfServerEvents_EventProvider.Finalize
        /// passes it to Unadvise, and until it is set it holds 0.
        /// </summary>
        public int m_dwCookie;
        
        public void OnActivate() {
            // The null check keeps an event with no subscriber from throwing back into the
            // control.
            if ((this.m_OnActivateDelegate != null)) {
                this.m_OnActivateDelegate();
                return;
            }
        }
        
        public void OnClick() {
            if ((this.m_OnClickDelegate != null)) {
                this.m_OnClickDelegate();
                return;
            }
        }
        
        public void OnCreate() {
            if ((this.m_OnCreateDelegate != null)) {
                this.m_OnCreateDelegate();
                return;
            }
        }
        
        public void OnDblClick() {
            if ((this.m_OnDblClickDelegate != null)) {
                this.m_OnDblClickDelegate();
                return;
            }
        }
        
        public void OnDestroy() {
            if ((this.m_OnDestroyDelegate != null)) {
                this.m_OnDestroyDelegate();
                return;
            }
        }
        
        public void OnDeactivate() {
            if ((this.m_OnDeactivateDelegate != null)) {
                this.m_OnDeactivateDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Key is passed on by reference, so whatever the delegate stores in it reaches the control
        /// when this returns.
        /// </summary>
        public void OnKeyPress(ref short Key) {
            if ((this.m_OnKeyPressDelegate != null)) {
                this.m_OnKeyPressDelegate(ref Key);
                return;
            }
        }
        
        public void OnPaint() {
            if ((this.m_OnPaintDelegate != null)) {
                this.m_OnPaintDelegate();
                return;
            }
        }
        
        /// <summary>
        /// All seven values are forwarded in the same order the control supplied them.
        /// </summary>
        public void OnAuthorizationRequestReceived(string ip, int port, string authenticationdata, bool callback, int sockHandle, int callbackPort, int callbackAudioPort) {
            if ((this.m_OnAuthorizationRequestReceivedDelegate != null)) {
                this.m_OnAuthorizationRequestReceivedDelegate(ip, port, authenticationdata, callback, sockHandle, callbackPort, callbackAudioPort);
                return;
            }
        }
        
        /// <summary>
        /// The message string is passed through unchanged.
        /// </summary>
        public void OnChatMessageReceived(string messageReceived) {
            if ((this.m_OnChatMessageReceivedDelegate != null)) {
                this.m_OnChatMessageReceivedDelegate(messageReceived);
                return;
            }
        }
        
        /// <summary>
        /// The event name, remote address and socket handle are forwarded as received.
        /// </summary>
        public void OnSocketEvent(string eventName, string remoteAddress, int socketHandle) {
            if ((this.m_OnSocketEventDelegate != null)) {
                this.m_OnSocketEventDelegate(eventName, remoteAddress, socketHandle);
                return;
            }
        }
        
        /// <summary>
        /// The login message, success flag and welcome message are forwarded unchanged.
        /// </summary>
        public void OnLoginResponse(string msg, bool success, string welcomemsg) {
            if ((this.m_OnLoginResponseDelegate != null)) {
                this.m_OnLoginResponseDelegate(msg, success, welcomemsg);
                return;
            }
        }
        
        public void OnDisconnectedFromcentralServer() {
            if ((this.m_OnDisconnectedFromcentralServerDelegate != null)) {
                this.m_OnDisconnectedFromcentralServerDelegate();
                return;
            }
        }
        
        public void OnConnectedToCentralServer() {
            if ((this.m_OnConnectedToCentralServerDelegate != null)) {
                this.m_OnConnectedToCentralServerDelegate();
                return;
            }
        }
        
        public void OnCentralServerUnavailable() {
            if ((this.m_OnCentralServerUnavailableDelegate != null)) {
                this.m_OnCentralServerUnavailableDelegate();
                return;
            }
        }
        
        /// <summary>
        /// All six values, including ports and size, arrive as strings and are forwarded without
        /// conversion.
        /// </summary>
        public void OnViewUserStreamResponse(string userid, string videoport, string audioPort, string videosize, string audiocodec, string ip) {
            if ((this.m_OnViewUserStreamResponseDelegate != null)) {
                this.m_OnViewUserStreamResponseDelegate(userid, videoport, audioPort, videosize, audiocodec, ip);
                return;
            }
        }
        
        /// <summary>
        /// The two motion events have no parameters and are called only when their delegate is set.
        /// </summary>
        public void OnMotionDetected() {
            if ((this.m_OnMotionDetectedDelegate != null)) {
                this.m_OnMotionDetectedDelegate();
                return;
            }
        }
        
        public void OnNoMotionDetected() {
            if ((this.m_OnNoMotionDetectedDelegate != null)) {
                this.m_OnNoMotionDetectedDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create helpers; it starts with the cookie at
        /// 0 and no delegates, the same state a new object would have by default.
        /// </summary>
        internal IAVSIconfServerEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnActivateDelegate = null;
            this.m_OnClickDelegate = null;
            this.m_OnCreateDelegate = null;
            this.m_OnDblClickDelegate = null;
            this.m_OnDestroyDelegate = null;
            this.m_OnDeactivateDelegate = null;
            this.m_OnKeyPressDelegate = null;
            this.m_OnPaintDelegate = null;
            this.m_OnAuthorizationRequestReceivedDelegate = null;
            this.m_OnChatMessageReceivedDelegate = null;
            this.m_OnSocketEventDelegate = null;
            this.m_OnLoginResponseDelegate = null;
            this.m_OnDisconnectedFromcentralServerDelegate = null;
            this.m_OnConnectedToCentralServerDelegate = null;
            this.m_OnCentralServerUnavailableDelegate = null;
            this.m_OnViewUserStreamResponseDelegate = null;
            this.m_OnMotionDetectedDelegate = null;
            this.m_OnNoMotionDetectedDelegate = null;
        }
    }
}

#pragma warning restore 1591
