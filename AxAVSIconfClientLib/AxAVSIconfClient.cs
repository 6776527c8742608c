/*
 * Hosts a COM receiving-video control inside a Windows Forms control and forwards calls to it.
 * CreateOcx builds the control object on first need, either at EndInit or at the first forwarded
 * call, and caches it. It then finds the control's connection point for IAVSIconfClientEvents and
 * advises an AxAVSIconfClientEventMulticaster, keeping the cookie. The control calls the
 * multicaster, which calls the internal RaiseOn methods here, and these raise the public events
 * with this wrapper as sender. Dispose unadvises with the stored cookie, which detaches the
 * multicaster.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices.ComTypes;

namespace AxAVSIconfClientLib
{
	/// <summary>
	///Wrapper of the receiving video control. It hosts the control object that
	///CreateObject("AVSIconfClientLib.AVSIconfClient") makes and forwards the members the program
	///calls; the control's events come back through its connection point and the multicaster.
	/// </summary>
	public class AxAVSIconfClient : Control, ISupportInitialize
	{
		/// <summary>
		/// Null until CreateOcx runs and never reset afterwards, so each wrapper creates the
		/// control object at most once.
		/// </summary>
		private AVSIconfClientLib.IAVSIconfClient ocx;
		/// <summary>
		/// Sink handed to Advise; it keeps a back-reference to this wrapper, so events reach it
		/// only while the advise is in place.
		/// </summary>
		private AxAVSIconfClientEventMulticaster eventMulticaster;
		/// <summary>
		/// Non-null while an advise is active; Dispose clears it so a second Dispose does not call
		/// Unadvise again.
		/// </summary>
		private IConnectionPoint connectionPoint;
		/// <summary>
		/// Value returned by Advise; Unadvise must receive this same value to detach the
		/// multicaster.
		/// </summary>
		private int cookie;

		public AxHost.State OcxState { get; set; }

		public event EventHandler OnActivate;
		/// <summary>
		/// Control already has a protected OnClick method, so `new` is needed for this event to
		/// reuse the name.
		/// </summary>
		public new event EventHandler OnClick;
		public event EventHandler OnCreate;
		public event EventHandler OnDblClick;
		public event EventHandler OnDestroy;
		public event EventHandler OnDeactivate;
		/// <summary>
		/// Handlers get an args object whose key field they may change; the multicaster copies that
		/// value back to the control.
		/// </summary>
		public event IAVSIconfClientEvents_OnKeyPressEventHandler OnKeyPress;
		/// <summary>
		/// Like OnClick, `new` hides Control's protected OnPaint method of the same name.
		/// </summary>
		public new event EventHandler OnPaint;
		public event IAVSIconfClientEvents_OnChatMessageReceivedEventHandler OnChatMessageReceived;
		public event EventHandler OnClientDisconnect;
		public event IAVSIconfClientEvents_OnClientConnectEventHandler OnClientConnect;
		public event IAVSIconfClientEvents_OnImageCapturedEventHandler OnImageCaptured;
		public event IAVSIconfClientEvents_OnConnectionRequestResponseEventHandler OnConnectionRequestResponse;

		public void BeginInit() { }

		/// <summary>
		/// Creating the control at EndInit lets designer-style initialization end with the control
		/// already built and advised.
		/// </summary>
		public void EndInit() { CreateOcx(); }

		/// <summary>
		/// Returns the cached control if there is one, otherwise creates it and wires up events
		/// first. Because ocx is assigned before the connection point is looked up, a throw from
		/// FindConnectionPoint or Advise still leaves ocx set, and later calls return it without
		/// advising again.
		/// </summary>
		private AVSIconfClientLib.IAVSIconfClient CreateOcx()
		{
			if (ocx == null)
			{
				// An empty server name creates the object on the local machine; this throws if the
				// ProgID cannot be created.
				object control = Microsoft.VisualBasic.Interaction.CreateObject("AVSIconfClientLib.AVSIconfClient", "");
				// The cast throws InvalidCastException if the created object does not implement
				// IAVSIconfClient.
				ocx = (AVSIconfClientLib.IAVSIconfClient)control;
				// The events interface's GUID selects which connection point the container
				// returns.
				Guid events = typeof(AVSIconfClientLib.IAVSIconfClientEvents).GUID;
				((IConnectionPointContainer)control).FindConnectionPoint(ref events, out connectionPoint);
				eventMulticaster = new AxAVSIconfClientEventMulticaster(this);
				// From here on the control calls the multicaster's methods for its events.
				connectionPoint.Advise(eventMulticaster, out cookie);
			}
			return ocx;
		}

		protected override void Dispose(bool disposing)
		{
			// Skipped when called from the finalizer path (disposing false), so COM calls happen
			// only on explicit disposal.
			if (disposing && connectionPoint != null)
			{
				connectionPoint.Unadvise(cookie);
				connectionPoint = null;
			}
			base.Dispose(disposing);
		}

		public virtual void avsClientCall(string ip, int port, int audioport, string authenticationdatatosend, int videowidth, int videoheight, string audiocodec, string requestCallback, string callbackPort, string callbackAudioPort)
		{
			// Every forwarded member calls CreateOcx first, so whichever one runs first may create
			// and advise the control; arguments pass through unchanged.
			CreateOcx().avsClientCall(ip, port, audioport, authenticationdatatosend, videowidth, videoheight, audiocodec, requestCallback, callbackPort, callbackAudioPort);
		}

		public virtual void avsClientDisconnect() { CreateOcx().avsClientDisconnect(); }

		public virtual bool avsClientIsClientConnected() { return CreateOcx().avsClientIsClientConnected(); }

		public virtual bool avsClientStartRecording(string avifilename, int frametime, string codec, bool audio, bool video, bool AutoSize, string videowidth, string videoheight)
		{
			return CreateOcx().avsClientStartRecording(avifilename, frametime, codec, audio, video, AutoSize, videowidth, videoheight);
		}

		public virtual bool avsClientStopRecording() { return CreateOcx().avsClientStopRecording(); }

		public virtual void avsClientCaptureImage(string toFileName) { CreateOcx().avsClientCaptureImage(toFileName); }

		public virtual int avsClientGetAudioOutDeviceCount() { return CreateOcx().avsClientGetAudioOutDeviceCount(); }

		public virtual string avsClientGetAudioOutDeviceName(int deviceindex) { return CreateOcx().avsClientGetAudioOutDeviceName(deviceindex); }

		public virtual void avsClientSetAudioOutDevice(int deviceindex) { CreateOcx().avsClientSetAudioOutDevice(deviceindex); }

		/// <summary>
		/// The null-conditional invoke means an event with no handlers is simply dropped.
		/// </summary>
		internal void RaiseOnOnActivate(object sender, EventArgs e) { OnActivate?.Invoke(sender, e); }
		internal void RaiseOnOnClick(object sender, EventArgs e) { OnClick?.Invoke(sender, e); }
		internal void RaiseOnOnCreate(object sender, EventArgs e) { OnCreate?.Invoke(sender, e); }
		internal void RaiseOnOnDblClick(object sender, EventArgs e) { OnDblClick?.Invoke(sender, e); }
		internal void RaiseOnOnDestroy(object sender, EventArgs e) { OnDestroy?.Invoke(sender, e); }
		internal void RaiseOnOnDeactivate(object sender, EventArgs e) { OnDeactivate?.Invoke(sender, e); }
		/// <summary>
		/// The same args object goes to the handlers, so a change they make to key is visible to
		/// the multicaster afterwards.
		/// </summary>
		internal void RaiseOnOnKeyPress(object sender, IAVSIconfClientEvents_OnKeyPressEvent e) { OnKeyPress?.Invoke(sender, e); }
		internal void RaiseOnOnPaint(object sender, EventArgs e) { OnPaint?.Invoke(sender, e); }
		internal void RaiseOnOnChatMessageReceived(object sender, IAVSIconfClientEvents_OnChatMessageReceivedEvent e) { OnChatMessageReceived?.Invoke(sender, e); }
		internal void RaiseOnOnClientDisconnect(object sender, EventArgs e) { OnClientDisconnect?.Invoke(sender, e); }
		internal void RaiseOnOnClientConnect(object sender, IAVSIconfClientEvents_OnClientConnectEvent e) { OnClientConnect?.Invoke(sender, e); }
		internal void RaiseOnOnImageCaptured(object sender, IAVSIconfClientEvents_OnImageCapturedEvent e) { OnImageCaptured?.Invoke(sender, e); }
		internal void RaiseOnOnConnectionRequestResponse(object sender, IAVSIconfClientEvents_OnConnectionRequestResponseEvent e) { OnConnectionRequestResponse?.Invoke(sender, e); }
	}

	public class IAVSIconfClientEvents_OnKeyPressEvent
	{
		/// <summary>
		/// Public and writable so a key-press handler can replace the key.
		/// </summary>
		public short key;
		public IAVSIconfClientEvents_OnKeyPressEvent(short key) { this.key = key; }
	}

	public class IAVSIconfClientEvents_OnChatMessageReceivedEvent
	{
		public string chatMessage;
		public IAVSIconfClientEvents_OnChatMessageReceivedEvent(string chatMessage) { this.chatMessage = chatMessage; }
	}

	public class IAVSIconfClientEvents_OnClientConnectEvent
	{
		public string remoteAddress;
		public IAVSIconfClientEvents_OnClientConnectEvent(string remoteAddress) { this.remoteAddress = remoteAddress; }
	}

	public class IAVSIconfClientEvents_OnImageCapturedEvent
	{
		public string filename;
		public IAVSIconfClientEvents_OnImageCapturedEvent(string filename) { this.filename = filename; }
	}

	public class IAVSIconfClientEvents_OnConnectionRequestResponseEvent
	{
		public bool accepted;
		public IAVSIconfClientEvents_OnConnectionRequestResponseEvent(bool accepted) { this.accepted = accepted; }
	}
}
