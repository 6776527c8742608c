namespace DalteDor {
    using System;
    using System.Threading;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;


    internal sealed partial class IAVSIconfServerEvents_EventProvider : IAVSIconfServerEvents_Event, IDisposable {
        
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init() {
            // Locate an IConnectionPoint implementation that supports events of our
            // interest that is exposed by the COM object.
            Guid g = typeof(IAVSIconfServerEvents).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out m_ConnectionPoint);

            // Create the list to store the event sink helpers.
            m_aEventSinkHelpers = new ArrayList();
        }
    
        public void add_OnActivate(IAVSIconfServerEvents_OnActivateEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnActivateDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnActivate(IAVSIconfServerEvents_OnActivateEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnActivateDelegate != null) && (EvSink.m_OnActivateDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnClick(IAVSIconfServerEvents_OnClickEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnClickDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnClick(IAVSIconfServerEvents_OnClickEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnClickDelegate != null) && (EvSink.m_OnClickDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnCreate(IAVSIconfServerEvents_OnCreateEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnCreateDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnCreate(IAVSIconfServerEvents_OnCreateEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnCreateDelegate != null) && (EvSink.m_OnCreateDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnDblClick(IAVSIconfServerEvents_OnDblClickEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDblClickDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnDblClick(IAVSIconfServerEvents_OnDblClickEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnDblClickDelegate != null) && (EvSink.m_OnDblClickDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnDestroy(IAVSIconfServerEvents_OnDestroyEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDestroyDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnDestroy(IAVSIconfServerEvents_OnDestroyEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnDestroyDelegate != null) && (EvSink.m_OnDestroyDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnDeactivate(IAVSIconfServerEvents_OnDeactivateEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDeactivateDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnDeactivate(IAVSIconfServerEvents_OnDeactivateEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnDeactivateDelegate != null) && (EvSink.m_OnDeactivateDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnKeyPress(IAVSIconfServerEvents_OnKeyPressEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnKeyPressDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnKeyPress(IAVSIconfServerEvents_OnKeyPressEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnKeyPressDelegate != null) && (EvSink.m_OnKeyPressDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnPaint(IAVSIconfServerEvents_OnPaintEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnPaintDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnPaint(IAVSIconfServerEvents_OnPaintEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnPaintDelegate != null) && (EvSink.m_OnPaintDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnAuthorizationRequestReceived(IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnAuthorizationRequestReceivedDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnAuthorizationRequestReceived(IAVSIconfServerEvents_OnAuthorizationRequestReceivedEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnAuthorizationRequestReceivedDelegate != null) && (EvSink.m_OnAuthorizationRequestReceivedDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnChatMessageReceived(IAVSIconfServerEvents_OnChatMessageReceivedEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnChatMessageReceivedDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnChatMessageReceived(IAVSIconfServerEvents_OnChatMessageReceivedEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnChatMessageReceivedDelegate != null) && (EvSink.m_OnChatMessageReceivedDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnSocketEvent(IAVSIconfServerEvents_OnSocketEventEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnSocketEventDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnSocketEvent(IAVSIconfServerEvents_OnSocketEventEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnSocketEventDelegate != null) && (EvSink.m_OnSocketEventDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnLoginResponse(IAVSIconfServerEvents_OnLoginResponseEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnLoginResponseDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnLoginResponse(IAVSIconfServerEvents_OnLoginResponseEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnLoginResponseDelegate != null) && (EvSink.m_OnLoginResponseDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnDisconnectedFromcentralServer(IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDisconnectedFromcentralServerDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnDisconnectedFromcentralServer(IAVSIconfServerEvents_OnDisconnectedFromcentralServerEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnDisconnectedFromcentralServerDelegate != null) && (EvSink.m_OnDisconnectedFromcentralServerDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnConnectedToCentralServer(IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnConnectedToCentralServerDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnConnectedToCentralServer(IAVSIconfServerEvents_OnConnectedToCentralServerEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnConnectedToCentralServerDelegate != null) && (EvSink.m_OnConnectedToCentralServerDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnCentralServerUnavailable(IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnCentralServerUnavailableDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnCentralServerUnavailable(IAVSIconfServerEvents_OnCentralServerUnavailableEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnCentralServerUnavailableDelegate != null) && (EvSink.m_OnCentralServerUnavailableDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnViewUserStreamResponse(IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnViewUserStreamResponseDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnViewUserStreamResponse(IAVSIconfServerEvents_OnViewUserStreamResponseEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnViewUserStreamResponseDelegate != null) && (EvSink.m_OnViewUserStreamResponseDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnMotionDetected(IAVSIconfServerEvents_OnMotionDetectedEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnMotionDetectedDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnMotionDetected(IAVSIconfServerEvents_OnMotionDetectedEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnMotionDetectedDelegate != null) && (EvSink.m_OnMotionDetectedDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        public void add_OnNoMotionDetected(IAVSIconfServerEvents_OnNoMotionDetectedEventHandler d)  {
            Monitor.Enter(this);
            try  {   
                if(m_ConnectionPoint == null)   
                    Init();

                // Create a new sink and put it in the array of event sinks.
                IAVSIconfServerEvents_SinkHelper EvSink = new IAVSIconfServerEvents_SinkHelper();
                int cookie=0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnNoMotionDetectedDelegate = d;
                m_aEventSinkHelpers.Add(EvSink);
            }
            finally  {
                Monitor.Exit(this);
            }
        }

        public void remove_OnNoMotionDetected(IAVSIconfServerEvents_OnNoMotionDetectedEventHandler d)  {
            Monitor.Enter(this);
            try {
                if(m_aEventSinkHelpers != null) {

                    // Search for the sink to be removed.

                    int cnt = m_aEventSinkHelpers.Count;
                    for(int i=0; i<cnt; i++) {
                    
                        IAVSIconfServerEvents_SinkHelper EvSink = (IAVSIconfServerEvents_SinkHelper) m_aEventSinkHelpers[i];
                        if((EvSink.m_OnNoMotionDetectedDelegate != null) && (EvSink.m_OnNoMotionDetectedDelegate.Equals(d))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EvSink.m_dwCookie);
    
                            // If this was the last event that was being listened to, clean
                            // up our IConnectionPoint reference as well.

                            if (cnt == 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                Monitor.Exit(this);
            }
        }

        // This is the constructor that takes an object that is known to support
        // IConnectionPointContainer.
        public IAVSIconfServerEvents_EventProvider(Object ConnectionPointContainer) {    
            m_ConnectionPointContainer = (IConnectionPointContainer) ConnectionPointContainer;
        }

        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
