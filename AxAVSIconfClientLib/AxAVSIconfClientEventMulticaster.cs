using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace AxAVSIconfClientLib
{
	/// <summary>
	///Wrapper for interface 'IAVSIconfClientEvents' which contains more than one event. The user can register for the events 
	///he needs from the interface. Interface for all events located in library 'DRAMEVANIconfClient'
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxDRAMEVANIconfClientEventMulticaster : AVSIconfClientLib.IAVSIconfClientEvents
	{
		#region Member variables
		private AxAVSIconfClient parent;
		#endregion Member variables

		#region Constructor
		public AxDRAMEVANIconfClientEventMulticaster(AxAVSIconfClient parent)
		{
			this.parent = parent;
		}
		#endregion Constructor
		
		#region DRAMEVANIconfClientEvents Members
		public virtual void OnActivate()
		{
			EventArgs ev0Args = new EventArgs();
			parent.RaiseOnOnActivate(parent, ev0Args);
		}
		public virtual void OnClick()
		{
			EventArgs ev1Args = new EventArgs();
			parent.RaiseOnOnClick(parent, ev1Args);
		}
		public virtual void OnCreate()
		{
			EventArgs ev2Args = new EventArgs();
			parent.RaiseOnOnCreate(parent, ev2Args);
		}
		public virtual void OnDblClick()
		{
			EventArgs ev3Args = new EventArgs();
			parent.RaiseOnOnDblClick(parent, ev3Args);
		}
		public virtual void OnDestroy()
		{
			EventArgs ev4Args = new EventArgs();
			parent.RaiseOnOnDestroy(parent, ev4Args);
		}
		public virtual void OnDeactivate()
		{
			EventArgs ev5Args = new EventArgs();
			parent.RaiseOnOnDeactivate(parent, ev5Args);
		}
		public virtual void OnKeyPress(ref short key)
		{
			// -- set up wrapper EventArgs --
			IAVSIconfClientEvents_OnKeyPressEvent ev6Args = new IAVSIconfClientEvents_OnKeyPressEvent(key);
			parent.RaiseOnOnKeyPress(parent, ev6Args);
			key = ev6Args.key;
		}
		public virtual void OnPaint()
		{
			EventArgs ev7Args = new EventArgs();
			parent.RaiseOnOnPaint(parent, ev7Args);
		}

        public virtual void OnChatMessageReceived(string chatMessage)
        {
            IAVSIconfClientEvents_OnChatMessageReceivedEvent ev8Args = new IAVSIconfClientEvents_OnChatMessageReceivedEvent(chatMessage);
            parent.RaiseOnOnChatMessageReceived(parent, ev8Args);
        }
        
        public virtual void OnClientDisconnect()
        {
            EventArgs ev9Args = new EventArgs();
            parent.RaiseOnOnClientDisconnect(parent, ev9Args);
        }
        
        public virtual void OnClientConnect(string remoteAddress)
        {
            IAVSIconfClientEvents_OnClientConnectEvent ev10Args = new IAVSIconfClientEvents_OnClientConnectEvent(remoteAddress);
            parent.RaiseOnOnClientConnect(parent, ev10Args);
        }

        public virtual void OnImageCaptured(string filename)
        {
            IAVSIconfClientEvents_OnImageCapturedEvent ev11Args = new IAVSIconfClientEvents_OnImageCapturedEvent(filename);
            parent.RaiseOnOnImageCaptured(parent, ev11Args);
        }
        public virtual void OnConnectionRequestResponse(bool accepted)
        {
            IAVSIconfClientEvents_OnConnectionRequestResponseEvent ev12Args = new IAVSIconfClientEvents_OnConnectionRequestResponseEvent(accepted);
            parent.RaiseOnOnConnectionRequestResponse(parent, ev12Args);
        }
        #endregion DRAMEVANIconfClientEvents Members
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
