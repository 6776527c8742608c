Partial Class dstartvmainform
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dstartvmainform))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebcamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BroadcastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TargetedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RepeaterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ID1VideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ID1VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FAQS = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LicenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txlabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.sendbutton = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.fileprogress = New System.Windows.Forms.StatusStrip
        Me.comportstatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.baudlabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.callsignstatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.modestrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.autosavelabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.webcam_toolstrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.spacer = New System.Windows.Forms.ToolStripStatusLabel
        Me.isconnected = New System.Windows.Forms.ToolStripStatusLabel
        Me.receivewindow = New System.Windows.Forms.TextBox
        Me.lbldatamonitor = New System.Windows.Forms.Label
        Me.beaconbutton = New System.Windows.Forms.Button
        Me.colourtimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.rxcallsignbox = New System.Windows.Forms.Label
        Me.cancelrxbutton = New System.Windows.Forms.Button
        Me.rxtimeouttimer = New System.Timers.Timer
        Me.heardcallsigns = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.beacontimer = New System.Windows.Forms.Timer(Me.components)
        Me.connectto = New System.Windows.Forms.TextBox
        Me.lblconnect = New System.Windows.Forms.Label
        Me.rxprogress = New System.Windows.Forms.ProgressBar
        Me.blockcounterbox = New System.Windows.Forms.Label
        Me.checksumoklabel = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.LoadToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolstripoptions = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.connecttoolstrip = New System.Windows.Forms.ToolStripButton
        Me.disconnectbutton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.broadcastbutton = New System.Windows.Forms.ToolStripButton
        Me.targetedbutton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.webcambutton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.id1button = New System.Windows.Forms.ToolStripButton
        Me.record = New System.Windows.Forms.ToolStripButton
        Me.stoprecord = New System.Windows.Forms.ToolStripButton
        Me.capturebutton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.txvideo = New AxDalteDor.AxAVSIconfServer
        Me.rxvideo = New AxAVSIconfClientLib.AxAVSIconfClient
        Me.stopstreaming = New System.Windows.Forms.Button
        Me.id1disconnect = New System.Windows.Forms.Button
        Me.VuMeter1 = New VU_MeterLibrary.VuMeter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.hiddenpanel = New System.Windows.Forms.Panel
        Me.vfolbl = New System.Windows.Forms.Label
        Me.tssetting = New System.Windows.Forms.Label
        Me.rxbox = New VU_MeterLibrary.VuMeter
        Me.txbox = New VU_MeterLibrary.VuMeter
        Me.powersetting = New System.Windows.Forms.Label
        Me.radiomode = New System.Windows.Forms.Label
        Me.txlbl = New System.Windows.Forms.Label
        Me.rxlbl = New System.Windows.Forms.Label
        Me.txinhibit = New System.Windows.Forms.Label
        Me.id1freqdisplay = New System.Windows.Forms.Label
        Me.ip = New System.Windows.Forms.TextBox
        Me.iplbl = New System.Windows.Forms.Label
        Me.tune = New System.Windows.Forms.Button
        Me.tunefreq = New System.Windows.Forms.TextBox
        Me.stepcombo = New System.Windows.Forms.ComboBox
        Me.lblstep = New System.Windows.Forms.Label
        Me.tunedownbutton = New System.Windows.Forms.Button
        Me.tuneupbutton = New System.Windows.Forms.Button
        Me.receivebox = New System.Windows.Forms.PictureBox
        Me.tximage = New System.Windows.Forms.PictureBox
        Me.BellaRexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DStarTVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.fileprogress.SuspendLayout()
        CType(Me.rxtimeouttimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.txvideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rxvideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.receivebox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tximage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ConnectionToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        resources.ApplyResources(Me.LoadToolStripMenuItem, "LoadToolStripMenuItem")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolbarToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'ToolbarToolStripMenuItem
        '
        Me.ToolbarToolStripMenuItem.Name = "ToolbarToolStripMenuItem"
        resources.ApplyResources(Me.ToolbarToolStripMenuItem, "ToolbarToolStripMenuItem")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.WebcamToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'WebcamToolStripMenuItem
        '
        Me.WebcamToolStripMenuItem.Name = "WebcamToolStripMenuItem"
        resources.ApplyResources(Me.WebcamToolStripMenuItem, "WebcamToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BroadcastToolStripMenuItem, Me.TargetedToolStripMenuItem, Me.RepeaterToolStripMenuItem, Me.ID1VideoToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'BroadcastToolStripMenuItem
        '
        Me.BroadcastToolStripMenuItem.Checked = True
        Me.BroadcastToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BroadcastToolStripMenuItem.Name = "BroadcastToolStripMenuItem"
        resources.ApplyResources(Me.BroadcastToolStripMenuItem, "BroadcastToolStripMenuItem")
        '
        'TargetedToolStripMenuItem
        '
        Me.TargetedToolStripMenuItem.Name = "TargetedToolStripMenuItem"
        resources.ApplyResources(Me.TargetedToolStripMenuItem, "TargetedToolStripMenuItem")
        '
        'RepeaterToolStripMenuItem
        '
        resources.ApplyResources(Me.RepeaterToolStripMenuItem, "RepeaterToolStripMenuItem")
        Me.RepeaterToolStripMenuItem.Name = "RepeaterToolStripMenuItem"
        '
        'ID1VideoToolStripMenuItem
        '
        Me.ID1VideoToolStripMenuItem.Name = "ID1VideoToolStripMenuItem"
        resources.ApplyResources(Me.ID1VideoToolStripMenuItem, "ID1VideoToolStripMenuItem")
        '
        'ConnectionToolStripMenuItem
        '
        Me.ConnectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ID1VersionToolStripMenuItem})
        Me.ConnectionToolStripMenuItem.Name = "ConnectionToolStripMenuItem"
        resources.ApplyResources(Me.ConnectionToolStripMenuItem, "ConnectionToolStripMenuItem")
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        resources.ApplyResources(Me.ConnectToolStripMenuItem, "ConnectToolStripMenuItem")
        '
        'DisconnectToolStripMenuItem
        '
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        resources.ApplyResources(Me.DisconnectToolStripMenuItem, "DisconnectToolStripMenuItem")
        '
        'ID1VersionToolStripMenuItem
        '
        resources.ApplyResources(Me.ID1VersionToolStripMenuItem, "ID1VersionToolStripMenuItem")
        Me.ID1VersionToolStripMenuItem.Name = "ID1VersionToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FAQS, Me.LicenceToolStripMenuItem, Me.DStarTVToolStripMenuItem, Me.BellaRexToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'FAQS
        '
        Me.FAQS.Name = "FAQS"
        resources.ApplyResources(Me.FAQS, "FAQS")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'LicenceToolStripMenuItem
        '
        Me.LicenceToolStripMenuItem.Name = "LicenceToolStripMenuItem"
        resources.ApplyResources(Me.LicenceToolStripMenuItem, "LicenceToolStripMenuItem")
        '
        'txlabel
        '
        resources.ApplyResources(Me.txlabel, "txlabel")
        Me.txlabel.Name = "txlabel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'sendbutton
        '
        resources.ApplyResources(Me.sendbutton, "sendbutton")
        Me.sendbutton.Name = "sendbutton"
        Me.sendbutton.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.ReadBufferSize = 2048
        Me.SerialPort1.WriteBufferSize = 1024
        '
        'fileprogress
        '
        Me.fileprogress.BackColor = System.Drawing.SystemColors.Control
        Me.fileprogress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.comportstatus, Me.baudlabel, Me.callsignstatus, Me.modestrip, Me.autosavelabel, Me.webcam_toolstrip, Me.spacer, Me.isconnected})
        resources.ApplyResources(Me.fileprogress, "fileprogress")
        Me.fileprogress.Name = "fileprogress"
        '
        'comportstatus
        '
        Me.comportstatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.comportstatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.comportstatus.Name = "comportstatus"
        resources.ApplyResources(Me.comportstatus, "comportstatus")
        '
        'baudlabel
        '
        Me.baudlabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.baudlabel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.baudlabel.Name = "baudlabel"
        resources.ApplyResources(Me.baudlabel, "baudlabel")
        '
        'callsignstatus
        '
        Me.callsignstatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.callsignstatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.callsignstatus.Name = "callsignstatus"
        resources.ApplyResources(Me.callsignstatus, "callsignstatus")
        '
        'modestrip
        '
        Me.modestrip.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.modestrip.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.modestrip.Name = "modestrip"
        resources.ApplyResources(Me.modestrip, "modestrip")
        '
        'autosavelabel
        '
        Me.autosavelabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.autosavelabel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.autosavelabel.Name = "autosavelabel"
        resources.ApplyResources(Me.autosavelabel, "autosavelabel")
        '
        'webcam_toolstrip
        '
        Me.webcam_toolstrip.Name = "webcam_toolstrip"
        resources.ApplyResources(Me.webcam_toolstrip, "webcam_toolstrip")
        '
        'spacer
        '
        Me.spacer.Name = "spacer"
        resources.ApplyResources(Me.spacer, "spacer")
        Me.spacer.Spring = True
        '
        'isconnected
        '
        Me.isconnected.ActiveLinkColor = System.Drawing.Color.Black
        Me.isconnected.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.isconnected, "isconnected")
        Me.isconnected.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.isconnected.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.isconnected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.isconnected.DoubleClickEnabled = True
        Me.isconnected.Name = "isconnected"
        '
        'receivewindow
        '
        resources.ApplyResources(Me.receivewindow, "receivewindow")
        Me.receivewindow.Name = "receivewindow"
        Me.receivewindow.ReadOnly = True
        '
        'lbldatamonitor
        '
        resources.ApplyResources(Me.lbldatamonitor, "lbldatamonitor")
        Me.lbldatamonitor.Name = "lbldatamonitor"
        '
        'beaconbutton
        '
        resources.ApplyResources(Me.beaconbutton, "beaconbutton")
        Me.beaconbutton.Name = "beaconbutton"
        Me.beaconbutton.UseVisualStyleBackColor = False
        '
        'colourtimer
        '
        Me.colourtimer.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DereferenceLinks = False
        '
        'rxcallsignbox
        '
        resources.ApplyResources(Me.rxcallsignbox, "rxcallsignbox")
        Me.rxcallsignbox.Name = "rxcallsignbox"
        '
        'cancelrxbutton
        '
        resources.ApplyResources(Me.cancelrxbutton, "cancelrxbutton")
        Me.cancelrxbutton.Name = "cancelrxbutton"
        Me.cancelrxbutton.UseVisualStyleBackColor = True
        '
        'rxtimeouttimer
        '
        Me.rxtimeouttimer.Enabled = True
        Me.rxtimeouttimer.SynchronizingObject = Me
        '
        'heardcallsigns
        '
        Me.heardcallsigns.FormattingEnabled = True
        resources.ApplyResources(Me.heardcallsigns, "heardcallsigns")
        Me.heardcallsigns.Name = "heardcallsigns"
        Me.heardcallsigns.Sorted = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'beacontimer
        '
        Me.beacontimer.Enabled = True
        '
        'connectto
        '
        Me.connectto.CausesValidation = False
        Me.connectto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.connectto, "connectto")
        Me.connectto.Name = "connectto"
        '
        'lblconnect
        '
        resources.ApplyResources(Me.lblconnect, "lblconnect")
        Me.lblconnect.Name = "lblconnect"
        '
        'rxprogress
        '
        resources.ApplyResources(Me.rxprogress, "rxprogress")
        Me.rxprogress.Name = "rxprogress"
        '
        'blockcounterbox
        '
        resources.ApplyResources(Me.blockcounterbox, "blockcounterbox")
        Me.blockcounterbox.Name = "blockcounterbox"
        '
        'checksumoklabel
        '
        resources.ApplyResources(Me.checksumoklabel, "checksumoklabel")
        Me.checksumoklabel.Name = "checksumoklabel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripButton, Me.SaveToolStripButton, Me.toolstripoptions, Me.toolStripSeparator, Me.connecttoolstrip, Me.disconnectbutton, Me.ToolStripSeparator1, Me.broadcastbutton, Me.targetedbutton, Me.ToolStripSeparator3, Me.webcambutton, Me.ToolStripSeparator4, Me.id1button, Me.record, Me.stoprecord, Me.capturebutton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'LoadToolStripButton
        '
        Me.LoadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.LoadToolStripButton, "LoadToolStripButton")
        Me.LoadToolStripButton.Name = "LoadToolStripButton"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'toolstripoptions
        '
        Me.toolstripoptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.toolstripoptions, "toolstripoptions")
        Me.toolstripoptions.Name = "toolstripoptions"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'connecttoolstrip
        '
        Me.connecttoolstrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.connecttoolstrip, "connecttoolstrip")
        Me.connecttoolstrip.Name = "connecttoolstrip"
        '
        'disconnectbutton
        '
        Me.disconnectbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.disconnectbutton, "disconnectbutton")
        Me.disconnectbutton.Name = "disconnectbutton"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'broadcastbutton
        '
        Me.broadcastbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.broadcastbutton, "broadcastbutton")
        Me.broadcastbutton.Name = "broadcastbutton"
        '
        'targetedbutton
        '
        Me.targetedbutton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.targetedbutton, "targetedbutton")
        Me.targetedbutton.Name = "targetedbutton"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'webcambutton
        '
        resources.ApplyResources(Me.webcambutton, "webcambutton")
        Me.webcambutton.Name = "webcambutton"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'id1button
        '
        resources.ApplyResources(Me.id1button, "id1button")
        Me.id1button.Name = "id1button"
        '
        'record
        '
        resources.ApplyResources(Me.record, "record")
        Me.record.Name = "record"
        '
        'stoprecord
        '
        resources.ApplyResources(Me.stoprecord, "stoprecord")
        Me.stoprecord.Name = "stoprecord"
        '
        'capturebutton
        '
        resources.ApplyResources(Me.capturebutton, "capturebutton")
        Me.capturebutton.Name = "capturebutton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.HelpToolStripButton, "HelpToolStripButton")
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        '
        'txvideo
        '
        resources.ApplyResources(Me.txvideo, "txvideo")
        Me.txvideo.Name = "txvideo"
        Me.txvideo.OcxState = CType(resources.GetObject("txvideo.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'rxvideo
        '
        resources.ApplyResources(Me.rxvideo, "rxvideo")
        Me.rxvideo.Name = "rxvideo"
        Me.rxvideo.OcxState = CType(resources.GetObject("rxvideo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.rxvideo.TabStop = False
        '
        'stopstreaming
        '
        resources.ApplyResources(Me.stopstreaming, "stopstreaming")
        Me.stopstreaming.Name = "stopstreaming"
        Me.stopstreaming.UseVisualStyleBackColor = True
        '
        'id1disconnect
        '
        resources.ApplyResources(Me.id1disconnect, "id1disconnect")
        Me.id1disconnect.Name = "id1disconnect"
        Me.id1disconnect.UseVisualStyleBackColor = True
        '
        'VuMeter1
        '
        Me.VuMeter1.AnalogMeter = True
        Me.VuMeter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VuMeter1.DialBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VuMeter1.DialTextNegative = System.Drawing.Color.Red
        Me.VuMeter1.DialTextPositive = System.Drawing.Color.Black
        Me.VuMeter1.DialTextZero = System.Drawing.Color.Black
        Me.VuMeter1.Led1ColorOff = System.Drawing.Color.Maroon
        Me.VuMeter1.Led1ColorOn = System.Drawing.Color.Red
        Me.VuMeter1.Led1Count = 4
        Me.VuMeter1.Led2ColorOff = System.Drawing.Color.Olive
        Me.VuMeter1.Led2ColorOn = System.Drawing.Color.Yellow
        Me.VuMeter1.Led2Count = 3
        Me.VuMeter1.Led3ColorOff = System.Drawing.Color.DarkOliveGreen
        Me.VuMeter1.Led3ColorOn = System.Drawing.Color.Lime
        Me.VuMeter1.Led3Count = 4
        Me.VuMeter1.LedSize = New System.Drawing.Size(4, 14)
        Me.VuMeter1.LedSpace = 3
        Me.VuMeter1.Level = 0
        Me.VuMeter1.LevelMax = 256
        resources.ApplyResources(Me.VuMeter1, "VuMeter1")
        Me.VuMeter1.MeterScale = VU_MeterLibrary.MeterScale.Analog
        Me.VuMeter1.Name = "VuMeter1"
        Me.VuMeter1.NeedleColor = System.Drawing.Color.Yellow
        Me.VuMeter1.PeakHold = False
        Me.VuMeter1.Peakms = 100
        Me.VuMeter1.PeakNeedleColor = System.Drawing.Color.Red
        Me.VuMeter1.ShowDialOnly = True
        Me.VuMeter1.ShowLedPeak = False
        Me.VuMeter1.ShowTextInDial = True
        Me.VuMeter1.TextInDial = New String() {"0", "3", "5", "7", "9", "+20", "+40", "+60"}
        Me.VuMeter1.UseLedLight = True
        Me.VuMeter1.VerticalBar = False
        Me.VuMeter1.VuText = "S"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.hiddenpanel)
        Me.Panel1.Controls.Add(Me.vfolbl)
        Me.Panel1.Controls.Add(Me.tssetting)
        Me.Panel1.Controls.Add(Me.rxbox)
        Me.Panel1.Controls.Add(Me.txbox)
        Me.Panel1.Controls.Add(Me.powersetting)
        Me.Panel1.Controls.Add(Me.radiomode)
        Me.Panel1.Controls.Add(Me.VuMeter1)
        Me.Panel1.Controls.Add(Me.txlbl)
        Me.Panel1.Controls.Add(Me.rxlbl)
        Me.Panel1.Controls.Add(Me.txinhibit)
        Me.Panel1.Controls.Add(Me.id1freqdisplay)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'hiddenpanel
        '
        Me.hiddenpanel.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.hiddenpanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.hiddenpanel, "hiddenpanel")
        Me.hiddenpanel.Name = "hiddenpanel"
        '
        'vfolbl
        '
        resources.ApplyResources(Me.vfolbl, "vfolbl")
        Me.vfolbl.Name = "vfolbl"
        '
        'tssetting
        '
        resources.ApplyResources(Me.tssetting, "tssetting")
        Me.tssetting.ForeColor = System.Drawing.Color.Black
        Me.tssetting.Name = "tssetting"
        '
        'rxbox
        '
        Me.rxbox.AnalogMeter = False
        Me.rxbox.DialBackground = System.Drawing.Color.White
        Me.rxbox.DialTextNegative = System.Drawing.Color.Red
        Me.rxbox.DialTextPositive = System.Drawing.Color.Black
        Me.rxbox.DialTextZero = System.Drawing.Color.DarkGreen
        Me.rxbox.Led1ColorOff = System.Drawing.Color.DarkGreen
        Me.rxbox.Led1ColorOn = System.Drawing.Color.LimeGreen
        Me.rxbox.Led1Count = 0
        Me.rxbox.Led2ColorOff = System.Drawing.Color.Olive
        Me.rxbox.Led2ColorOn = System.Drawing.Color.Yellow
        Me.rxbox.Led2Count = 0
        Me.rxbox.Led3ColorOff = System.Drawing.Color.DarkGreen
        Me.rxbox.Led3ColorOn = System.Drawing.Color.Lime
        Me.rxbox.Led3Count = 1
        Me.rxbox.LedSize = New System.Drawing.Size(20, 20)
        Me.rxbox.LedSpace = 0
        Me.rxbox.Level = 0
        Me.rxbox.LevelMax = 1
        resources.ApplyResources(Me.rxbox, "rxbox")
        Me.rxbox.MeterScale = VU_MeterLibrary.MeterScale.Analog
        Me.rxbox.Name = "rxbox"
        Me.rxbox.NeedleColor = System.Drawing.Color.Black
        Me.rxbox.PeakHold = False
        Me.rxbox.Peakms = 1000
        Me.rxbox.PeakNeedleColor = System.Drawing.Color.Red
        Me.rxbox.ShowDialOnly = False
        Me.rxbox.ShowLedPeak = False
        Me.rxbox.ShowTextInDial = False
        Me.rxbox.TextInDial = New String() {"-40", "-20", "-10", "-5", "0", "+6"}
        Me.rxbox.UseLedLight = True
        Me.rxbox.VerticalBar = False
        Me.rxbox.VuText = "VU"
        '
        'txbox
        '
        Me.txbox.AnalogMeter = False
        Me.txbox.DialBackground = System.Drawing.Color.White
        Me.txbox.DialTextNegative = System.Drawing.Color.Red
        Me.txbox.DialTextPositive = System.Drawing.Color.Black
        Me.txbox.DialTextZero = System.Drawing.Color.DarkGreen
        Me.txbox.Led1ColorOff = System.Drawing.Color.DarkGreen
        Me.txbox.Led1ColorOn = System.Drawing.Color.LimeGreen
        Me.txbox.Led1Count = 0
        Me.txbox.Led2ColorOff = System.Drawing.Color.Olive
        Me.txbox.Led2ColorOn = System.Drawing.Color.Yellow
        Me.txbox.Led2Count = 0
        Me.txbox.Led3ColorOff = System.Drawing.Color.Maroon
        Me.txbox.Led3ColorOn = System.Drawing.Color.Red
        Me.txbox.Led3Count = 1
        Me.txbox.LedSize = New System.Drawing.Size(20, 20)
        Me.txbox.LedSpace = 0
        Me.txbox.Level = 0
        Me.txbox.LevelMax = 1
        resources.ApplyResources(Me.txbox, "txbox")
        Me.txbox.MeterScale = VU_MeterLibrary.MeterScale.Analog
        Me.txbox.Name = "txbox"
        Me.txbox.NeedleColor = System.Drawing.Color.Black
        Me.txbox.PeakHold = False
        Me.txbox.Peakms = 1000
        Me.txbox.PeakNeedleColor = System.Drawing.Color.Red
        Me.txbox.ShowDialOnly = False
        Me.txbox.ShowLedPeak = False
        Me.txbox.ShowTextInDial = False
        Me.txbox.TextInDial = New String() {"-40", "-20", "-10", "-5", "0", "+6"}
        Me.txbox.UseLedLight = True
        Me.txbox.VerticalBar = False
        Me.txbox.VuText = "VU"
        '
        'powersetting
        '
        resources.ApplyResources(Me.powersetting, "powersetting")
        Me.powersetting.ForeColor = System.Drawing.Color.Black
        Me.powersetting.Name = "powersetting"
        '
        'radiomode
        '
        resources.ApplyResources(Me.radiomode, "radiomode")
        Me.radiomode.ForeColor = System.Drawing.Color.Black
        Me.radiomode.Name = "radiomode"
        '
        'txlbl
        '
        resources.ApplyResources(Me.txlbl, "txlbl")
        Me.txlbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txlbl.Name = "txlbl"
        '
        'rxlbl
        '
        resources.ApplyResources(Me.rxlbl, "rxlbl")
        Me.rxlbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rxlbl.Name = "rxlbl"
        '
        'txinhibit
        '
        resources.ApplyResources(Me.txinhibit, "txinhibit")
        Me.txinhibit.ForeColor = System.Drawing.Color.Black
        Me.txinhibit.Name = "txinhibit"
        '
        'id1freqdisplay
        '
        resources.ApplyResources(Me.id1freqdisplay, "id1freqdisplay")
        Me.id1freqdisplay.ForeColor = System.Drawing.Color.Black
        Me.id1freqdisplay.Name = "id1freqdisplay"
        '
        'ip
        '
        Me.ip.BackColor = System.Drawing.SystemColors.Window
        Me.ip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ip, "ip")
        Me.ip.Name = "ip"
        '
        'iplbl
        '
        resources.ApplyResources(Me.iplbl, "iplbl")
        Me.iplbl.ForeColor = System.Drawing.Color.Black
        Me.iplbl.Name = "iplbl"
        '
        'tune
        '
        resources.ApplyResources(Me.tune, "tune")
        Me.tune.Name = "tune"
        Me.tune.UseVisualStyleBackColor = True
        '
        'tunefreq
        '
        Me.tunefreq.BackColor = System.Drawing.SystemColors.Window
        Me.tunefreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tunefreq, "tunefreq")
        Me.tunefreq.Name = "tunefreq"
        '
        'stepcombo
        '
        Me.stepcombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.stepcombo.Items.AddRange(New Object() {resources.GetString("stepcombo.Items"), resources.GetString("stepcombo.Items1"), resources.GetString("stepcombo.Items2"), resources.GetString("stepcombo.Items3"), resources.GetString("stepcombo.Items4"), resources.GetString("stepcombo.Items5"), resources.GetString("stepcombo.Items6"), resources.GetString("stepcombo.Items7")})
        resources.ApplyResources(Me.stepcombo, "stepcombo")
        Me.stepcombo.Name = "stepcombo"
        '
        'lblstep
        '
        resources.ApplyResources(Me.lblstep, "lblstep")
        Me.lblstep.Name = "lblstep"
        '
        'tunedownbutton
        '
        Me.tunedownbutton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.tunedownbutton, "tunedownbutton")
        Me.tunedownbutton.Image = My.Resources.Resources.FillDownHS
        Me.tunedownbutton.Name = "tunedownbutton"
        Me.tunedownbutton.UseVisualStyleBackColor = True
        '
        'tuneupbutton
        '
        Me.tuneupbutton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.tuneupbutton, "tuneupbutton")
        Me.tuneupbutton.Image = My.Resources.Resources.FillUpHS
        Me.tuneupbutton.Name = "tuneupbutton"
        Me.tuneupbutton.UseVisualStyleBackColor = True
        '
        'receivebox
        '
        Me.receivebox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.receivebox, "receivebox")
        Me.receivebox.Name = "receivebox"
        Me.receivebox.TabStop = False
        '
        'tximage
        '
        Me.tximage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tximage, "tximage")
        Me.tximage.Name = "tximage"
        Me.tximage.TabStop = False
        '
        'BellaRexToolStripMenuItem
        '
        Me.BellaRexToolStripMenuItem.Name = "BellaRexToolStripMenuItem"
        resources.ApplyResources(Me.BellaRexToolStripMenuItem, "BellaRexToolStripMenuItem")
        '
        'DStarTVToolStripMenuItem
        '
        Me.DStarTVToolStripMenuItem.Name = "DStarTVToolStripMenuItem"
        resources.ApplyResources(Me.DStarTVToolStripMenuItem, "DStarTVToolStripMenuItem")
        '
        'dstartvmainform
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tunedownbutton)
        Me.Controls.Add(Me.tuneupbutton)
        Me.Controls.Add(Me.lblstep)
        Me.Controls.Add(Me.stepcombo)
        Me.Controls.Add(Me.tunefreq)
        Me.Controls.Add(Me.tune)
        Me.Controls.Add(Me.iplbl)
        Me.Controls.Add(Me.ip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.checksumoklabel)
        Me.Controls.Add(Me.blockcounterbox)
        Me.Controls.Add(Me.rxprogress)
        Me.Controls.Add(Me.lblconnect)
        Me.Controls.Add(Me.connectto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.heardcallsigns)
        Me.Controls.Add(Me.rxcallsignbox)
        Me.Controls.Add(Me.beaconbutton)
        Me.Controls.Add(Me.lbldatamonitor)
        Me.Controls.Add(Me.fileprogress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txlabel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.stopstreaming)
        Me.Controls.Add(Me.rxvideo)
        Me.Controls.Add(Me.txvideo)
        Me.Controls.Add(Me.id1disconnect)
        Me.Controls.Add(Me.sendbutton)
        Me.Controls.Add(Me.tximage)
        Me.Controls.Add(Me.receivebox)
        Me.Controls.Add(Me.cancelrxbutton)
        Me.Controls.Add(Me.receivewindow)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "dstartvmainform"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.fileprogress.ResumeLayout(False)
        Me.fileprogress.PerformLayout()
        CType(Me.rxtimeouttimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.txvideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rxvideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.receivebox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tximage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
