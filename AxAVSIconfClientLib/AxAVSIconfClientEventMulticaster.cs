/*
 * Implements the COM events interface of the receiving control and is advised as the sink for it.
 * Each method the control calls builds an args object and calls the parent wrapper's matching
 * RaiseOn method, passing the parent as sender. OnKeyPress takes its key by reference and copies a
 * handler's change back. The delegate types at the end give the typed signatures for the events
 * that carry data.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace AxAVSIconfClientLib
{
	/// <summary>
	///Wrapper for interface 'IAVSIconfClientEvents' which contains more than one event. The user can register for the events 
	///he needs from the interface. Interface for all events located in library 'AVSIconfClientLib'
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxAVSIconfClientEventMulticaster : AVSIconfClientLib.IAVSIconfClientEvents
	{
		#region Member variables
		/// <summary>
		/// Set once in the constructor; every callback forwards to it.
		/// </summary>
		private AxAVSIconfClient parent;
		#endregion Member variables

		#region Constructor
		/// <summary>
		/// The parent is not checked, so a null parent fails with NullReferenceException at the
		/// first event.
		/// </summary>
		public AxAVSIconfClientEventMulticaster(AxAVSIconfClient parent)
		{
			this.parent = parent;
		}
		#endregion Constructor
		
		#region IAVSIconfClientEvents Members
		/// <summary>
		/// Events with no data get a fresh EventArgs each time.
		/// </summary>
		public virtual void OnActivate()
		{
			parent.RaiseOnOnActivate(parent, new EventArgs());
		}
		public virtual void OnClick()
		{
			parent.RaiseOnOnClick(parent, new EventArgs());
		}
		public virtual void OnCreate()
		{
			parent.RaiseOnOnCreate(parent, new EventArgs());
		}
		public virtual void OnDblClick()
		{
			parent.RaiseOnOnDblClick(parent, new EventArgs());
		}
		public virtual void OnDestroy()
		{
			parent.RaiseOnOnDestroy(parent, new EventArgs());
		}
		public virtual void OnDeactivate()
		{
			parent.RaiseOnOnDeactivate(parent, new EventArgs());
		}
		/// <summary>
		/// The key arrives by reference: for example, if the control passes 5 and a handler sets
		/// e.key to 7, the control reads back 7 after the call returns.
		/// </summary>
		public virtual void OnKeyPress(ref short key)
		{
			// -- set up wrapper EventArgs --
			IAVSIconfClientEvents_OnKeyPressEvent ev6Args = new IAVSIconfClientEvents_OnKeyPressEvent(key);
			parent.RaiseOnOnKeyPress(parent, ev6Args);
			// Without this copy a handler's change to the key would never reach the control.
			key = ev6Args.key;
		}
		public virtual void OnPaint()
		{
			parent.RaiseOnOnPaint(parent, new EventArgs());
		}

        public virtual void OnChatMessageReceived(string chatMessage)
        {
            // The message text is passed through unchanged inside a new args object.
            parent.RaiseOnOnChatMessageReceived(parent, new IAVSIconfClientEvents_OnChatMessageReceivedEvent(chatMessage));
        }
        
        public virtual void OnClientDisconnect()
        {
            parent.RaiseOnOnClientDisconnect(parent, new EventArgs());
        }
        
        public virtual void OnClientConnect(string remoteAddress)
        {
            // The remote address string is forwarded unchanged.
            parent.RaiseOnOnClientConnect(parent, new IAVSIconfClientEvents_OnClientConnectEvent(remoteAddress));
        }

        public virtual void OnImageCaptured(string filename)
        {
            parent.RaiseOnOnImageCaptured(parent, new IAVSIconfClientEvents_OnImageCapturedEvent(filename));
        }
        public virtual void OnConnectionRequestResponse(bool accepted)
        {
            // The accepted flag from the control is wrapped as-is for the handlers.
            parent.RaiseOnOnConnectionRequestResponse(parent, new IAVSIconfClientEvents_OnConnectionRequestResponseEvent(accepted));
        }
        #endregion IAVSIconfClientEvents Members
	}

    // event definition: OnChatMessageReceived 
    public delegate void IAVSIconfClientEvents_OnChatMessageReceivedEventHandler(object sender, IAVSIconfClientEvents_OnChatMessageReceivedEvent e);
    
    // event definition: OnClientConnect 
    public delegate void IAVSIconfClientEvents_OnClientConnectEventHandler(object sender, IAVSIconfClientEvents_OnClientConnectEvent e);
    
    // event definition: OnConnectionRequestResponse 
    public delegate void IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler(object sender, IAVSIconfClientEvents_OnConnectionRequestResponseEvent e);
    
    // event definition: OnImageCaptured 
    public delegate void IAVSIconfClientEvents_OnImageCapturedEventHandler(object sender, IAVSIconfClientEvents_OnImageCapturedEvent e);
    
    // event definition: OnKeyPress 
    public delegate void IAVSIconfClientEvents_OnKeyPressEventHandler(object sender, IAVSIconfClientEvents_OnKeyPressEvent e);
}
