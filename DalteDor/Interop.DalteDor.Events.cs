/*
 * Declares the .NET face of the server control's COM types. AVSIconfServer is a ComImport
 * interface with a CoClass attribute, so `new AVSIconfServer()` in C# creates AVSIconfServerClass.
 * IAVSIconfServerEvents_Event presents the outgoing events interface as .NET events and names
 * IAVSIconfServerEvents_EventProvider as the type that implements them. The delegates declare how
 * string arguments are marshaled as BSTRs. The provider's explicit event accessors forward to its
 * add_ and remove_ methods, and Finalize tears down every advised sink helper.
 */
namespace DalteDor {
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface of the server control: AVSIconfServerClass implements it.
    /// </summary>
    [Guid("5E0F2C8A-6B1D-4C57-9A43-2D7B8E1F6C30")]
    [CoClass(typeof(AVSIconfServerClass))]
    [ComImport()]
    public interface AVSIconfServer : IAVSIconfServer {
    }

    /// <summary>
    /// Outgoing interface IAVSIconfServerEvents as .NET events.
    /// </summary>
    [ComEventInterface(typeof(IAVSIconfServerEvents), typeof(IAVSIconfServerEvents_EventProvider))]
    [ComVisible(false)]
    public interface IAVSIconfServerEvents_Event {
        /// <summary>
        /// ComEventInterface links this interface to the events interface and to the provider type
        /// that backs these events.
        /// </summary>
        event IAVSIconfServerEvents_OnActivateEventHandler OnActivate;
        event IAVSIconfServerEvents_OnClickEventHandler OnClick;
        event IAVSIconfServerEvents_OnCreateEventHandler OnCreate;
        event IAVSIconfServerEvents_OnDblClickEventHandler OnDblClick;
        event IAVSIconfServerEvents_OnDestroyEventHandler OnDestroy;
        event IAVSIconfServerEvents_OnDeactivateEventHandler OnDeactivate;
        event IAVSIconfServerEvents_OnKeyPressEventHandler OnKeyPress;
        event IAVSIconfServerEvents_OnPaintEventHandler OnPaint;
        event IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler OnAuthorizationRequestReceived;
        event IAVSIconfServerEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived;
        event IAVSIconfServerEvents_OnSocketEventEventHandler OnSocketEvent;
        event IAVSIconfServerEvents_OnLoginResponseEventHandler OnLoginResponse;
        event IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler OnDisconnectedFromcentralServer;
        event IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler OnConnectedToCentralServer;
        event IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler OnCentralServerUnavailable;
        event IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler OnViewUserStreamResponse;
        event IAVSIconfServerEvents_OnMotionDetectedEventHandler OnMotionDetected;
        event IAVSIconfServerEvents_OnNoMotionDetectedEventHandler OnNoMotionDetected;
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of what COM sees; the string parameters are
    /// marshaled as BSTRs.
    /// </summary>
    [ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string ip, [In()] int port, [In()] [MarshalAs(UnmanagedType.BStr)] string authenticationdata, [In()] bool callback, [In()] int sockHandle, [In()] int callbackPort, [In()] int callbackAudioPort);
    [ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnChatMessageReceivedEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string messageReceived);
    [ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnSocketEventEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string eventName, [In()] [MarshalAs(UnmanagedType.BStr)] string remoteAddress, [In()] int socketHandle);
    [ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnLoginResponseEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string msg, [In()] bool success, [In()] [MarshalAs(UnmanagedType.BStr)] string welcomemsg);
    /// <summary>
    /// Ports, size and codec come as BSTR strings here, so handlers must parse them if they need
    /// numbers.
    /// </summary>
    [ComVisible(false)]
    public delegate void IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler([In()] [MarshalAs(UnmanagedType.BStr)] string userid, [In()] [MarshalAs(UnmanagedType.BStr)] string videoport, [In()] [MarshalAs(UnmanagedType.BStr)] string audioPort, [In()] [MarshalAs(UnmanagedType.BStr)] string videosize, [In()] [MarshalAs(UnmanagedType.BStr)] string audiocodec, [In()] [MarshalAs(UnmanagedType.BStr)] string ip);

    internal sealed partial class IAVSIconfServerEvents_EventProvider {

        /// <summary>
        /// Subscribing through the interface goes through add_OnActivate and unsubscribing through
        /// remove_OnActivate; each event below follows the same pairing.
        /// </summary>
        event IAVSIconfServerEvents_OnActivateEventHandler IAVSIconfServerEvents_Event.OnActivate {
            add { add_OnActivate(value); }
            remove { remove_OnActivate(value); }
        }

        event IAVSIconfServerEvents_OnClickEventHandler IAVSIconfServerEvents_Event.OnClick {
            add { add_OnClick(value); }
            remove { remove_OnClick(value); }
        }

        event IAVSIconfServerEvents_OnCreateEventHandler IAVSIconfServerEvents_Event.OnCreate {
            add { add_OnCreate(value); }
            remove { remove_OnCreate(value); }
        }

        event IAVSIconfServerEvents_OnDblClickEventHandler IAVSIconfServerEvents_Event.OnDblClick {
            add { add_OnDblClick(value); }
            remove { remove_OnDblClick(value); }
        }

        event IAVSIconfServerEvents_OnDestroyEventHandler IAVSIconfServerEvents_Event.OnDestroy {
            add { add_OnDestroy(value); }
            remove { remove_OnDestroy(value); }
        }

        event IAVSIconfServerEvents_OnDeactivateEventHandler IAVSIconfServerEvents_Event.OnDeactivate {
            add { add_OnDeactivate(value); }
            remove { remove_OnDeactivate(value); }
        }

        /// <summary>
        /// The key-press handler type carries the key by reference, matching the sink helper's ref
        /// parameter.
        /// </summary>
        event IAVSIconfServerEvents_OnKeyPressEventHandler IAVSIconfServerEvents_Event.OnKeyPress {
            add { add_OnKeyPress(value); }
            remove { remove_OnKeyPress(value); }
        }

        event IAVSIconfServerEvents_OnPaintEventHandler IAVSIconfServerEvents_Event.OnPaint {
            add { add_OnPaint(value); }
            remove { remove_OnPaint(value); }
        }

        /// <summary>
        /// AxAVSIconfServer calls add_OnAuthorizationRequestReceived directly instead of going
        /// through this interface event.
        /// </summary>
        event IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler IAVSIconfServerEvents_Event.OnAuthorizationRequestReceived {
            add { add_OnAuthorizationRequestReceived(value); }
            remove { remove_OnAuthorizationRequestReceived(value); }
        }

        event IAVSIconfServerEvents_OnChatMessageReceivedEventHandler IAVSIconfServerEvents_Event.OnChatMessageReceived {
            add { add_OnChatMessageReceived(value); }
            remove { remove_OnChatMessageReceived(value); }
        }

        event IAVSIconfServerEvents_OnSocketEventEventHandler IAVSIconfServerEvents_Event.OnSocketEvent {
            add { add_OnSocketEvent(value); }
            remove { remove_OnSocketEvent(value); }
        }

        event IAVSIconfServerEvents_OnLoginResponseEventHandler IAVSIconfServerEvents_Event.OnLoginResponse {
            add { add_OnLoginResponse(value); }
            remove { remove_OnLoginResponse(value); }
        }

        event IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler IAVSIconfServerEvents_Event.OnDisconnectedFromcentralServer {
            add { add_OnDisconnectedFromcentralServer(value); }
            remove { remove_OnDisconnectedFromcentralServer(value); }
        }

        event IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler IAVSIconfServerEvents_Event.OnConnectedToCentralServer {
            add { add_OnConnectedToCentralServer(value); }
            remove { remove_OnConnectedToCentralServer(value); }
        }

        event IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler IAVSIconfServerEvents_Event.OnCentralServerUnavailable {
            add { add_OnCentralServerUnavailable(value); }
            remove { remove_OnCentralServerUnavailable(value); }
        }

        event IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler IAVSIconfServerEvents_Event.OnViewUserStreamResponse {
            add { add_OnViewUserStreamResponse(value); }
            remove { remove_OnViewUserStreamResponse(value); }
        }

        event IAVSIconfServerEvents_OnMotionDetectedEventHandler IAVSIconfServerEvents_Event.OnMotionDetected {
            add { add_OnMotionDetected(value); }
            remove { remove_OnMotionDetected(value); }
        }

        /// <summary>
        /// This is the last event pair, and it follows the same forwarding pattern.
        /// </summary>
        event IAVSIconfServerEvents_OnNoMotionDetectedEventHandler IAVSIconfServerEvents_Event.OnNoMotionDetected {
            add { add_OnNoMotionDetected(value); }
            remove { remove_OnNoMotionDetected(value); }
        }

        // Dispose calls this: every sink helper is unadvised and the connection point let go.
#pragma warning disable 465
        private void Finalize() {
#pragma warning restore 465
            // Takes a lock on the provider for the teardown; the finally block releases it even if
            // an Unadvise throws.
            System.Threading.Monitor.Enter(this);
            try {
                // When the connection point is already null, the method does nothing, so a second
                // call is harmless.
                if (m_ConnectionPoint != null) {
                    // Each helper is detached using the cookie it stored when it was advised.
                    foreach (IAVSIconfServerEvents_SinkHelper EvSink in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
                    // ReleaseComObject applies only to a runtime-callable wrapper, so it is
                    // skipped for any other kind of object.
                    if (Marshal.IsComObject(m_ConnectionPoint))
                        Marshal.ReleaseComObject(m_ConnectionPoint);
                    // Clearing both fields marks the provider as torn down for any later call.
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
            finally {
                // Always releases the lock taken above.
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
