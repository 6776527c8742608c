/*
 * Bridges managed event handlers to the outgoing IAVSIconfClientEvents interface of a COM control
 * through its connection point. Adding a handler to IAVSIconfClientEvents_EventProvider looks up
 * the connection point the first time, builds a new IAVSIconfClientEvents_SinkHelper, stores the
 * handler in that sink's field for the event, advises the sink and keeps the returned cookie on
 * it. When the control calls a sink method, the sink forwards the call to its stored delegate if
 * that field is set. Removing a handler unadvises the first sink holding an equal delegate. Once
 * no sinks remain, or on Dispose, the connection point is released and the provider goes back to
 * its unconnected state, with all of its state read and changed under lock(this).
 */
namespace AVSIconfClientLib {
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Sink advised on the control's IAVSIconfClientEvents connection point: each event goes to the
    /// handler it holds.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IAVSIconfClientEvents_SinkHelper : IAVSIconfClientEvents {
        /// <summary>
        /// These are handler slots, one per event. In the shown code Add sets exactly one of them
        /// on each new sink and leaves the other twelve null, so a sink serves a single event; for
        /// example, a sink made for OnClick does nothing when OnPaint reaches it.
        /// </summary>
        public IAVSIconfClientEvents_OnActivateEventHandler m_OnActivateDelegate;
        public IAVSIconfClientEvents_OnClickEventHandler m_OnClickDelegate;
        public IAVSIconfClientEvents_OnCreateEventHandler m_OnCreateDelegate;
        public IAVSIconfClientEvents_OnDblClickEventHandler m_OnDblClickDelegate;
        public IAVSIconfClientEvents_OnDestroyEventHandler m_OnDestroyDelegate;
        public IAVSIconfClientEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;
        public IAVSIconfClientEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
        public IAVSIconfClientEvents_OnPaintEventHandler m_OnPaintDelegate;
        public IAVSIconfClientEvents_OnChatMessageReceivedEventHandler m_OnChatMessageReceivedDelegate;
        public IAVSIconfClientEvents_OnClientDisconnectEventHandler m_OnClientDisconnectDelegate;
        public IAVSIconfClientEvents_OnClientConnectEventHandler m_OnClientConnectDelegate;
        public IAVSIconfClientEvents_OnImageCapturedEventHandler m_OnImageCapturedDelegate;
        public IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler m_OnConnectionRequestResponseDelegate;
        /// <summary>
        /// Cookie returned by Advise in Add; Remove and Dispose hand it back to Unadvise, so it
        /// must stay unchanged while the sink is advised.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The null test turns a call for an event this sink holds no handler for into a no-op
        /// instead of a NullReferenceException.
        /// </summary>
        public void OnActivate() { if (m_OnActivateDelegate != null) m_OnActivateDelegate(); }
        public void OnClick() { if (m_OnClickDelegate != null) m_OnClickDelegate(); }
        public void OnCreate() { if (m_OnCreateDelegate != null) m_OnCreateDelegate(); }
        public void OnDblClick() { if (m_OnDblClickDelegate != null) m_OnDblClickDelegate(); }
        public void OnDestroy() { if (m_OnDestroyDelegate != null) m_OnDestroyDelegate(); }
        public void OnDeactivate() { if (m_OnDeactivateDelegate != null) m_OnDeactivateDelegate(); }
        /// <summary>
        /// Key goes to the handler by reference, so any value the handler writes into it is what
        /// this method hands back through its own ref parameter.
        /// </summary>
        public void OnKeyPress(ref short Key) { if (m_OnKeyPressDelegate != null) m_OnKeyPressDelegate(ref Key); }
        public void OnPaint() { if (m_OnPaintDelegate != null) m_OnPaintDelegate(); }
        public void OnChatMessageReceived(string chatMessage) { if (m_OnChatMessageReceivedDelegate != null) m_OnChatMessageReceivedDelegate(chatMessage); }
        public void OnClientDisconnect() { if (m_OnClientDisconnectDelegate != null) m_OnClientDisconnectDelegate(); }
        public void OnClientConnect(string remoteAddress) { if (m_OnClientConnectDelegate != null) m_OnClientConnectDelegate(remoteAddress); }
        public void OnImageCaptured(string filename) { if (m_OnImageCapturedDelegate != null) m_OnImageCapturedDelegate(filename); }
        public void OnConnectionRequestResponse(bool accepted) { if (m_OnConnectionRequestResponseDelegate != null) m_OnConnectionRequestResponseDelegate(accepted); }
    }

    /// <summary>
    /// The events of IAVSIconfClientEvents_Event on a control object (the connection point container
    /// it is made with): each handler added gets a sink of its own, advised on the control's
    /// IAVSIconfClientEvents connection point, and removing the handler unadvises its sink.
    /// </summary>
    internal sealed class IAVSIconfClientEvents_EventProvider : IAVSIconfClientEvents_Event, IDisposable {
        /// <summary>
        /// Only used to find the connection point; the cast in the constructor throws
        /// InvalidCastException if the object passed in is not an IConnectionPointContainer.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sinks currently advised, in the order they were added; null whenever m_ConnectionPoint
        /// is null, because both are set together in Add and cleared together in Release.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means nothing is advised: no handler added yet, the last one removed, or Dispose
        /// already run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        public IAVSIconfClientEvents_EventProvider(Object ConnectionPointContainer) {
            m_ConnectionPointContainer = (IConnectionPointContainer) ConnectionPointContainer;
        }

        /// <summary>
        /// Shared body of every add accessor: hold writes the new handler into its field of a fresh
        /// sink. The handler is stored before Advise so the sink is complete by the time the
        /// control can call it. The sink joins the list only after Advise returns, so a failed
        /// Advise leaves no listed sink without a cookie.
        /// </summary>
        private void Add(Action<IAVSIconfClientEvents_SinkHelper> hold) {
            lock (this) {
                // Runs on the first add and again after Release cleared the connection point, so
                // handlers can be added after all earlier ones were removed.
                if (m_ConnectionPoint == null) {
                    // The GUID comes from the GuidAttribute on IAVSIconfClientEvents, and
                    // FindConnectionPoint uses it to pick the control's connection point for that
                    // interface.
                    Guid g = typeof(IAVSIconfClientEvents).GUID;
                    m_ConnectionPointContainer.FindConnectionPoint(ref g, out m_ConnectionPoint);
                    m_aEventSinkHelpers = new ArrayList();
                }
                IAVSIconfClientEvents_SinkHelper EvSink = new IAVSIconfClientEvents_SinkHelper();
                hold(EvSink);
                m_ConnectionPoint.Advise(EvSink, out EvSink.m_dwCookie);
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Shared body of every remove accessor: held reads this event's field from a sink, and the
        /// first sink whose field equals d is unadvised and dropped. Delegate equality compares
        /// target and method, so adding the same handler twice makes two sinks and each removal
        /// takes away one. Removing a handler that was never added changes nothing.
        /// </summary>
        private void Remove(Delegate d, Func<IAVSIconfClientEvents_SinkHelper, Delegate> held) {
            lock (this) {
                if (m_aEventSinkHelpers == null) return;
                foreach (IAVSIconfClientEvents_SinkHelper EvSink in m_aEventSinkHelpers) {
                    // The null test comes first because sinks made for other events hold null in
                    // this field.
                    if (held(EvSink) == null || !held(EvSink).Equals(d)) continue;
                    m_aEventSinkHelpers.Remove(EvSink);
                    m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
                    // With the last handler gone, the connection point is let go as well.
                    if (m_aEventSinkHelpers.Count == 0) Release();
                    // The return right after changing the list is needed: moving the foreach
                    // enumerator on after ArrayList.Remove would throw InvalidOperationException.
                    return;
                }
            }
        }

        /// <summary>
        /// Called only with the lock held, from Remove and Dispose. ReleaseComObject runs only when
        /// the connection point is a runtime-callable wrapper; both fields are then nulled so the
        /// next Add looks the connection point up again.
        /// </summary>
        private void Release() {
            if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
            m_ConnectionPoint = null;
            m_aEventSinkHelpers = null;
        }

        /// <summary>
        /// Each add makes its own sink and connection; for example, adding one OnActivate and one
        /// OnClick handler advises two sinks with two cookies. The remove accessor matches only
        /// sinks whose OnActivate slot holds an equal delegate.
        /// </summary>
        public event IAVSIconfClientEvents_OnActivateEventHandler OnActivate {
            add { Add(s => s.m_OnActivateDelegate = value); }
            remove { Remove(value, s => s.m_OnActivateDelegate); }
        }

        public event IAVSIconfClientEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived {
            add { Add(s => s.m_OnChatMessageReceivedDelegate = value); }
            remove { Remove(value, s => s.m_OnChatMessageReceivedDelegate); }
        }

        public event IAVSIconfClientEvents_OnClickEventHandler OnClick {
            add { Add(s => s.m_OnClickDelegate = value); }
            remove { Remove(value, s => s.m_OnClickDelegate); }
        }

        public event IAVSIconfClientEvents_OnClientConnectEventHandler OnClientConnect {
            add { Add(s => s.m_OnClientConnectDelegate = value); }
            remove { Remove(value, s => s.m_OnClientConnectDelegate); }
        }

        public event IAVSIconfClientEvents_OnClientDisconnectEventHandler OnClientDisconnect {
            add { Add(s => s.m_OnClientDisconnectDelegate = value); }
            remove { Remove(value, s => s.m_OnClientDisconnectDelegate); }
        }

        public event IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler OnConnectionRequestResponse {
            add { Add(s => s.m_OnConnectionRequestResponseDelegate = value); }
            remove { Remove(value, s => s.m_OnConnectionRequestResponseDelegate); }
        }

        public event IAVSIconfClientEvents_OnCreateEventHandler OnCreate {
            add { Add(s => s.m_OnCreateDelegate = value); }
            remove { Remove(value, s => s.m_OnCreateDelegate); }
        }

        public event IAVSIconfClientEvents_OnDblClickEventHandler OnDblClick {
            add { Add(s => s.m_OnDblClickDelegate = value); }
            remove { Remove(value, s => s.m_OnDblClickDelegate); }
        }

        public event IAVSIconfClientEvents_OnDeactivateEventHandler OnDeactivate {
            add { Add(s => s.m_OnDeactivateDelegate = value); }
            remove { Remove(value, s => s.m_OnDeactivateDelegate); }
        }

        public event IAVSIconfClientEvents_OnDestroyEventHandler OnDestroy {
            add { Add(s => s.m_OnDestroyDelegate = value); }
            remove { Remove(value, s => s.m_OnDestroyDelegate); }
        }

        public event IAVSIconfClientEvents_OnImageCapturedEventHandler OnImageCaptured {
            add { Add(s => s.m_OnImageCapturedDelegate = value); }
            remove { Remove(value, s => s.m_OnImageCapturedDelegate); }
        }

        public event IAVSIconfClientEvents_OnKeyPressEventHandler OnKeyPress {
            add { Add(s => s.m_OnKeyPressDelegate = value); }
            remove { Remove(value, s => s.m_OnKeyPressDelegate); }
        }

        public event IAVSIconfClientEvents_OnPaintEventHandler OnPaint {
            add { Add(s => s.m_OnPaintDelegate = value); }
            remove { Remove(value, s => s.m_OnPaintDelegate); }
        }

        // Every sink is unadvised and the connection point let go.
        public void Dispose() {
            // Returns at once when nothing is advised, so a second Dispose, or one after every
            // handler was removed, does nothing. Otherwise each listed sink is unadvised by its
            // cookie before Release drops the connection point.
            lock (this) {
                if (m_ConnectionPoint == null) return;
                foreach (IAVSIconfClientEvents_SinkHelper EvSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
                Release();
            }
        }
    }
}
