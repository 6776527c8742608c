<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(options))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Webcambtn = New System.Windows.Forms.Button
        Me.OptionsNotify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.browsetofolder = New System.Windows.Forms.FolderBrowserDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.autotxinhibit = New System.Windows.Forms.CheckBox
        Me.id1control = New System.Windows.Forms.CheckBox
        Me.compressionlbl = New System.Windows.Forms.Label
        Me.compression = New System.Windows.Forms.Label
        Me.compressionscroll = New System.Windows.Forms.HScrollBar
        Me.streamaudio = New System.Windows.Forms.CheckBox
        Me.autoconnect = New System.Windows.Forms.CheckBox
        Me.loopbackbox = New System.Windows.Forms.CheckBox
        Me.lblKeyFrameInterval = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.keyframeIntervalScroll = New System.Windows.Forms.HScrollBar
        Me.btnSelectAudioCodec = New System.Windows.Forms.Button
        Me.lblAudioCodec = New System.Windows.Forms.Label
        Me.cbRecCodec = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbAudioOutputDevices = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbVideoSizes = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbAudioInputDevices = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbDevices = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ipaddress = New System.Windows.Forms.TextBox
        Me.comms = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.handshake = New System.Windows.Forms.GroupBox
        Me.handshakexonxoff = New System.Windows.Forms.RadioButton
        Me.handshakenone = New System.Windows.Forms.RadioButton
        Me.comport = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.baud38400 = New System.Windows.Forms.RadioButton
        Me.baud19200 = New System.Windows.Forms.RadioButton
        Me.baud4800 = New System.Windows.Forms.RadioButton
        Me.baud9600 = New System.Windows.Forms.RadioButton
        Me.Targeted = New System.Windows.Forms.TabPage
        Me.retries = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.retrydelaybox = New System.Windows.Forms.TextBox
        Me.blocksize = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.qualityvalue = New System.Windows.Forms.Label
        Me.qualitytrackbar = New System.Windows.Forms.TrackBar
        Me.qualityimage = New System.Windows.Forms.PictureBox
        Me.overlaytext = New System.Windows.Forms.TabPage
        Me.overlaytextbox = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.middleposition = New System.Windows.Forms.RadioButton
        Me.bottomposition = New System.Windows.Forms.RadioButton
        Me.toppostition = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.overlaytextcheckbox = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.general = New System.Windows.Forms.TabPage
        Me.autosavebrowse = New System.Windows.Forms.Button
        Me.autosavefolder = New System.Windows.Forms.TextBox
        Me.displaycallsign = New System.Windows.Forms.TextBox
        Me.packetdelay = New System.Windows.Forms.TextBox
        Me.beacontime = New System.Windows.Forms.TextBox
        Me.rxtimeout = New System.Windows.Forms.TextBox
        Me.autosave = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.beacon = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.beaconimage = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.resetdefaults = New System.Windows.Forms.Button
        Me.TabPage2.SuspendLayout()
        Me.comms.SuspendLayout()
        Me.handshake.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Targeted.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.qualitytrackbar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qualityimage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.overlaytext.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.general.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(21, 436)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(285, 436)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Webcambtn
        '
        Me.Webcambtn.AutoSize = True
        Me.Webcambtn.Location = New System.Drawing.Point(129, 436)
        Me.Webcambtn.Name = "Webcambtn"
        Me.Webcambtn.Size = New System.Drawing.Size(111, 23)
        Me.Webcambtn.TabIndex = 17
        Me.Webcambtn.Text = "Webcam Settings"
        Me.Webcambtn.UseVisualStyleBackColor = True
        '
        'OptionsNotify
        '
        Me.OptionsNotify.Icon = CType(resources.GetObject("OptionsNotify.Icon"), System.Drawing.Icon)
        Me.OptionsNotify.Text = "DStarTV Still Running!"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(125, 313)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox1.TabIndex = 57
        Me.CheckBox1.Text = "Stream Audio"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(29, 313)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox2.TabIndex = 56
        Me.CheckBox2.Text = "Auto connect"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(197, 24)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(74, 17)
        Me.CheckBox3.TabIndex = 55
        Me.CheckBox3.Text = "Loopback"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(120, 280)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 13)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "50"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(26, 280)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "Keyframe interval"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(146, 276)
        Me.HScrollBar1.Minimum = 1
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(140, 17)
        Me.HScrollBar1.TabIndex = 52
        Me.HScrollBar1.Value = 50
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(17, 206)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 23)
        Me.Button4.TabIndex = 51
        Me.Button4.Text = "Select Audio Codec"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoEllipsis = True
        Me.Label23.Location = New System.Drawing.Point(14, 188)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(256, 15)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Audio Codec : [audio codec]"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(145, 164)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox1.TabIndex = 32
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(19, 164)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "Video Recording Codec"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(33, 137)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(106, 13)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Audio Output Device"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(145, 137)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox2.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(82, 83)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Video Size"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(145, 83)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox3.TabIndex = 24
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(41, 110)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "Audio Input Device"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(145, 110)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox4.TabIndex = 22
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(68, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Video Device"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(145, 56)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox5.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "IP Address"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(78, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.autotxinhibit)
        Me.TabPage2.Controls.Add(Me.id1control)
        Me.TabPage2.Controls.Add(Me.compressionlbl)
        Me.TabPage2.Controls.Add(Me.compression)
        Me.TabPage2.Controls.Add(Me.compressionscroll)
        Me.TabPage2.Controls.Add(Me.streamaudio)
        Me.TabPage2.Controls.Add(Me.autoconnect)
        Me.TabPage2.Controls.Add(Me.loopbackbox)
        Me.TabPage2.Controls.Add(Me.lblKeyFrameInterval)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.keyframeIntervalScroll)
        Me.TabPage2.Controls.Add(Me.btnSelectAudioCodec)
        Me.TabPage2.Controls.Add(Me.lblAudioCodec)
        Me.TabPage2.Controls.Add(Me.cbRecCodec)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.cbAudioOutputDevices)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.cbVideoSizes)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.cbAudioInputDevices)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.cbDevices)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.ipaddress)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(342, 384)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "ID-1 Video"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'autotxinhibit
        '
        Me.autotxinhibit.AutoSize = True
        Me.autotxinhibit.Location = New System.Drawing.Point(29, 336)
        Me.autotxinhibit.Name = "autotxinhibit"
        Me.autotxinhibit.Size = New System.Drawing.Size(92, 17)
        Me.autotxinhibit.TabIndex = 62
        Me.autotxinhibit.Text = "Auto TXinhibit"
        Me.autotxinhibit.UseVisualStyleBackColor = True
        '
        'id1control
        '
        Me.id1control.AutoSize = True
        Me.id1control.Location = New System.Drawing.Point(230, 313)
        Me.id1control.Name = "id1control"
        Me.id1control.Size = New System.Drawing.Size(79, 17)
        Me.id1control.TabIndex = 61
        Me.id1control.Text = "ID1 Control"
        Me.id1control.UseVisualStyleBackColor = True
        '
        'compressionlbl
        '
        Me.compressionlbl.AutoSize = True
        Me.compressionlbl.Location = New System.Drawing.Point(120, 250)
        Me.compressionlbl.Name = "compressionlbl"
        Me.compressionlbl.Size = New System.Drawing.Size(19, 13)
        Me.compressionlbl.TabIndex = 60
        Me.compressionlbl.Text = "20"
        '
        'compression
        '
        Me.compression.AutoSize = True
        Me.compression.Location = New System.Drawing.Point(26, 250)
        Me.compression.Name = "compression"
        Me.compression.Size = New System.Drawing.Size(67, 13)
        Me.compression.TabIndex = 59
        Me.compression.Text = "Compression"
        '
        'compressionscroll
        '
        Me.compressionscroll.LargeChange = 1
        Me.compressionscroll.Location = New System.Drawing.Point(146, 246)
        Me.compressionscroll.Maximum = 30
        Me.compressionscroll.Minimum = 5
        Me.compressionscroll.Name = "compressionscroll"
        Me.compressionscroll.Size = New System.Drawing.Size(140, 17)
        Me.compressionscroll.TabIndex = 58
        Me.compressionscroll.Value = 15
        '
        'streamaudio
        '
        Me.streamaudio.AutoSize = True
        Me.streamaudio.Location = New System.Drawing.Point(125, 313)
        Me.streamaudio.Name = "streamaudio"
        Me.streamaudio.Size = New System.Drawing.Size(89, 17)
        Me.streamaudio.TabIndex = 57
        Me.streamaudio.Text = "Stream Audio"
        Me.streamaudio.UseVisualStyleBackColor = True
        '
        'autoconnect
        '
        Me.autoconnect.AutoSize = True
        Me.autoconnect.Location = New System.Drawing.Point(29, 313)
        Me.autoconnect.Name = "autoconnect"
        Me.autoconnect.Size = New System.Drawing.Size(90, 17)
        Me.autoconnect.TabIndex = 56
        Me.autoconnect.Text = "Auto connect"
        Me.autoconnect.UseVisualStyleBackColor = True
        '
        'loopbackbox
        '
        Me.loopbackbox.AutoSize = True
        Me.loopbackbox.Location = New System.Drawing.Point(197, 24)
        Me.loopbackbox.Name = "loopbackbox"
        Me.loopbackbox.Size = New System.Drawing.Size(74, 17)
        Me.loopbackbox.TabIndex = 55
        Me.loopbackbox.Text = "Loopback"
        Me.loopbackbox.UseVisualStyleBackColor = True
        '
        'lblKeyFrameInterval
        '
        Me.lblKeyFrameInterval.AutoSize = True
        Me.lblKeyFrameInterval.Location = New System.Drawing.Point(120, 280)
        Me.lblKeyFrameInterval.Name = "lblKeyFrameInterval"
        Me.lblKeyFrameInterval.Size = New System.Drawing.Size(13, 13)
        Me.lblKeyFrameInterval.TabIndex = 54
        Me.lblKeyFrameInterval.Text = "1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(26, 280)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Keyframe interval"
        '
        'keyframeIntervalScroll
        '
        Me.keyframeIntervalScroll.Location = New System.Drawing.Point(146, 276)
        Me.keyframeIntervalScroll.Minimum = 1
        Me.keyframeIntervalScroll.Name = "keyframeIntervalScroll"
        Me.keyframeIntervalScroll.Size = New System.Drawing.Size(140, 17)
        Me.keyframeIntervalScroll.TabIndex = 52
        Me.keyframeIntervalScroll.Value = 1
        '
        'btnSelectAudioCodec
        '
        Me.btnSelectAudioCodec.Location = New System.Drawing.Point(17, 206)
        Me.btnSelectAudioCodec.Name = "btnSelectAudioCodec"
        Me.btnSelectAudioCodec.Size = New System.Drawing.Size(112, 23)
        Me.btnSelectAudioCodec.TabIndex = 51
        Me.btnSelectAudioCodec.Text = "Select Audio Codec"
        Me.btnSelectAudioCodec.UseVisualStyleBackColor = True
        '
        'lblAudioCodec
        '
        Me.lblAudioCodec.AutoEllipsis = True
        Me.lblAudioCodec.Location = New System.Drawing.Point(14, 188)
        Me.lblAudioCodec.Name = "lblAudioCodec"
        Me.lblAudioCodec.Size = New System.Drawing.Size(256, 15)
        Me.lblAudioCodec.TabIndex = 50
        Me.lblAudioCodec.Text = "Audio Codec : [audio codec]"
        '
        'cbRecCodec
        '
        Me.cbRecCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRecCodec.FormattingEnabled = True
        Me.cbRecCodec.Location = New System.Drawing.Point(145, 164)
        Me.cbRecCodec.Name = "cbRecCodec"
        Me.cbRecCodec.Size = New System.Drawing.Size(141, 21)
        Me.cbRecCodec.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(19, 164)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Video Recording Codec"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Audio Output Device"
        '
        'cbAudioOutputDevices
        '
        Me.cbAudioOutputDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAudioOutputDevices.FormattingEnabled = True
        Me.cbAudioOutputDevices.Location = New System.Drawing.Point(145, 137)
        Me.cbAudioOutputDevices.Name = "cbAudioOutputDevices"
        Me.cbAudioOutputDevices.Size = New System.Drawing.Size(141, 21)
        Me.cbAudioOutputDevices.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(82, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Video Size"
        '
        'cbVideoSizes
        '
        Me.cbVideoSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVideoSizes.FormattingEnabled = True
        Me.cbVideoSizes.Location = New System.Drawing.Point(145, 83)
        Me.cbVideoSizes.Name = "cbVideoSizes"
        Me.cbVideoSizes.Size = New System.Drawing.Size(141, 21)
        Me.cbVideoSizes.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(41, 110)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Audio Input Device"
        '
        'cbAudioInputDevices
        '
        Me.cbAudioInputDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAudioInputDevices.FormattingEnabled = True
        Me.cbAudioInputDevices.Location = New System.Drawing.Point(145, 110)
        Me.cbAudioInputDevices.Name = "cbAudioInputDevices"
        Me.cbAudioInputDevices.Size = New System.Drawing.Size(141, 21)
        Me.cbAudioInputDevices.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(68, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Video Device"
        '
        'cbDevices
        '
        Me.cbDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDevices.FormattingEnabled = True
        Me.cbDevices.Location = New System.Drawing.Point(145, 56)
        Me.cbDevices.Name = "cbDevices"
        Me.cbDevices.Size = New System.Drawing.Size(141, 21)
        Me.cbDevices.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "IP Address"
        '
        'ipaddress
        '
        Me.ipaddress.Location = New System.Drawing.Point(78, 22)
        Me.ipaddress.Name = "ipaddress"
        Me.ipaddress.ReadOnly = True
        Me.ipaddress.Size = New System.Drawing.Size(100, 20)
        Me.ipaddress.TabIndex = 0
        '
        'comms
        '
        Me.comms.BackColor = System.Drawing.SystemColors.Control
        Me.comms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.comms.Controls.Add(Me.Label1)
        Me.comms.Controls.Add(Me.handshake)
        Me.comms.Controls.Add(Me.comport)
        Me.comms.Controls.Add(Me.GroupBox1)
        Me.comms.Location = New System.Drawing.Point(4, 25)
        Me.comms.Name = "comms"
        Me.comms.Padding = New System.Windows.Forms.Padding(3)
        Me.comms.Size = New System.Drawing.Size(342, 384)
        Me.comms.TabIndex = 2
        Me.comms.Text = "Comms"
        Me.comms.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Com Port"
        '
        'handshake
        '
        Me.handshake.Controls.Add(Me.handshakexonxoff)
        Me.handshake.Controls.Add(Me.handshakenone)
        Me.handshake.Location = New System.Drawing.Point(252, 16)
        Me.handshake.Name = "handshake"
        Me.handshake.Size = New System.Drawing.Size(89, 83)
        Me.handshake.TabIndex = 18
        Me.handshake.TabStop = False
        Me.handshake.Text = "HandShake"
        '
        'handshakexonxoff
        '
        Me.handshakexonxoff.AutoSize = True
        Me.handshakexonxoff.Location = New System.Drawing.Point(7, 44)
        Me.handshakexonxoff.Name = "handshakexonxoff"
        Me.handshakexonxoff.Size = New System.Drawing.Size(63, 17)
        Me.handshakexonxoff.TabIndex = 1
        Me.handshakexonxoff.TabStop = True
        Me.handshakexonxoff.Text = "XonXoff"
        Me.handshakexonxoff.UseVisualStyleBackColor = True
        '
        'handshakenone
        '
        Me.handshakenone.AutoSize = True
        Me.handshakenone.Location = New System.Drawing.Point(7, 20)
        Me.handshakenone.Name = "handshakenone"
        Me.handshakenone.Size = New System.Drawing.Size(51, 17)
        Me.handshakenone.TabIndex = 0
        Me.handshakenone.TabStop = True
        Me.handshakenone.Text = "None"
        Me.handshakenone.UseVisualStyleBackColor = True
        '
        'comport
        '
        Me.comport.FormattingEnabled = True
        Me.comport.Location = New System.Drawing.Point(71, 16)
        Me.comport.Name = "comport"
        Me.comport.Size = New System.Drawing.Size(69, 173)
        Me.comport.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.baud38400)
        Me.GroupBox1.Controls.Add(Me.baud19200)
        Me.GroupBox1.Controls.Add(Me.baud4800)
        Me.GroupBox1.Controls.Add(Me.baud9600)
        Me.GroupBox1.Location = New System.Drawing.Point(155, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(73, 126)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Baudrate"
        '
        'baud38400
        '
        Me.baud38400.AutoSize = True
        Me.baud38400.Location = New System.Drawing.Point(6, 21)
        Me.baud38400.Name = "baud38400"
        Me.baud38400.Size = New System.Drawing.Size(55, 17)
        Me.baud38400.TabIndex = 3
        Me.baud38400.TabStop = True
        Me.baud38400.Text = "38400"
        Me.baud38400.UseVisualStyleBackColor = True
        '
        'baud19200
        '
        Me.baud19200.AutoSize = True
        Me.baud19200.Location = New System.Drawing.Point(6, 44)
        Me.baud19200.Name = "baud19200"
        Me.baud19200.Size = New System.Drawing.Size(55, 17)
        Me.baud19200.TabIndex = 2
        Me.baud19200.TabStop = True
        Me.baud19200.Text = "19200"
        Me.baud19200.UseVisualStyleBackColor = True
        '
        'baud4800
        '
        Me.baud4800.AutoSize = True
        Me.baud4800.Location = New System.Drawing.Point(6, 91)
        Me.baud4800.Name = "baud4800"
        Me.baud4800.Size = New System.Drawing.Size(49, 17)
        Me.baud4800.TabIndex = 1
        Me.baud4800.TabStop = True
        Me.baud4800.Text = "4800"
        Me.baud4800.UseVisualStyleBackColor = True
        '
        'baud9600
        '
        Me.baud9600.AutoSize = True
        Me.baud9600.Location = New System.Drawing.Point(6, 67)
        Me.baud9600.Name = "baud9600"
        Me.baud9600.Size = New System.Drawing.Size(49, 17)
        Me.baud9600.TabIndex = 0
        Me.baud9600.TabStop = True
        Me.baud9600.Text = "9600"
        Me.baud9600.UseVisualStyleBackColor = True
        '
        'Targeted
        '
        Me.Targeted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Targeted.Controls.Add(Me.retries)
        Me.Targeted.Controls.Add(Me.Label30)
        Me.Targeted.Controls.Add(Me.Label12)
        Me.Targeted.Controls.Add(Me.Label11)
        Me.Targeted.Controls.Add(Me.retrydelaybox)
        Me.Targeted.Controls.Add(Me.blocksize)
        Me.Targeted.Controls.Add(Me.Label10)
        Me.Targeted.Controls.Add(Me.label9)
        Me.Targeted.Location = New System.Drawing.Point(4, 25)
        Me.Targeted.Name = "Targeted"
        Me.Targeted.Size = New System.Drawing.Size(342, 384)
        Me.Targeted.TabIndex = 3
        Me.Targeted.Text = "Targeted"
        Me.Targeted.UseVisualStyleBackColor = True
        '
        'retries
        '
        Me.retries.Location = New System.Drawing.Point(90, 77)
        Me.retries.MaxLength = 2
        Me.retries.Name = "retries"
        Me.retries.Size = New System.Drawing.Size(40, 20)
        Me.retries.TabIndex = 7
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(18, 85)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Retries"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(166, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "milliseconds"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "TX/RX Delay"
        '
        'retrydelaybox
        '
        Me.retrydelaybox.Location = New System.Drawing.Point(90, 45)
        Me.retrydelaybox.MaxLength = 4
        Me.retrydelaybox.Name = "retrydelaybox"
        Me.retrydelaybox.Size = New System.Drawing.Size(70, 20)
        Me.retrydelaybox.TabIndex = 3
        '
        'blocksize
        '
        Me.blocksize.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.blocksize.Location = New System.Drawing.Point(76, 14)
        Me.blocksize.MaxLength = 4
        Me.blocksize.Name = "blocksize"
        Me.blocksize.Size = New System.Drawing.Size(46, 20)
        Me.blocksize.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(128, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "bytes"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(18, 21)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(52, 13)
        Me.label9.TabIndex = 1
        Me.label9.Text = "Blocksize"
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.qualityvalue)
        Me.TabPage1.Controls.Add(Me.qualitytrackbar)
        Me.TabPage1.Controls.Add(Me.qualityimage)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(342, 384)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Image"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(135, 271)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Image Quality"
        '
        'qualityvalue
        '
        Me.qualityvalue.AutoSize = True
        Me.qualityvalue.Location = New System.Drawing.Point(162, 319)
        Me.qualityvalue.Name = "qualityvalue"
        Me.qualityvalue.Size = New System.Drawing.Size(0, 13)
        Me.qualityvalue.TabIndex = 24
        '
        'qualitytrackbar
        '
        Me.qualitytrackbar.Location = New System.Drawing.Point(63, 287)
        Me.qualitytrackbar.Maximum = 100
        Me.qualitytrackbar.Minimum = 1
        Me.qualitytrackbar.Name = "qualitytrackbar"
        Me.qualitytrackbar.Size = New System.Drawing.Size(236, 45)
        Me.qualitytrackbar.TabIndex = 23
        Me.qualitytrackbar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.qualitytrackbar.Value = 1
        '
        'qualityimage
        '
        Me.qualityimage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qualityimage.Image = My.Resources.Resources.milkandsugar
        Me.qualityimage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.qualityimage.Location = New System.Drawing.Point(59, 16)
        Me.qualityimage.Name = "qualityimage"
        Me.qualityimage.Size = New System.Drawing.Size(240, 240)
        Me.qualityimage.TabIndex = 2
        Me.qualityimage.TabStop = False
        '
        'overlaytext
        '
        Me.overlaytext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.overlaytext.Controls.Add(Me.overlaytextbox)
        Me.overlaytext.Controls.Add(Me.GroupBox2)
        Me.overlaytext.Controls.Add(Me.Button3)
        Me.overlaytext.Controls.Add(Me.overlaytextcheckbox)
        Me.overlaytext.Controls.Add(Me.Label13)
        Me.overlaytext.Location = New System.Drawing.Point(4, 25)
        Me.overlaytext.Name = "overlaytext"
        Me.overlaytext.Padding = New System.Windows.Forms.Padding(3)
        Me.overlaytext.Size = New System.Drawing.Size(342, 384)
        Me.overlaytext.TabIndex = 5
        Me.overlaytext.Text = "Overlay"
        Me.overlaytext.UseVisualStyleBackColor = True
        '
        'overlaytextbox
        '
        Me.overlaytextbox.Location = New System.Drawing.Point(53, 16)
        Me.overlaytextbox.Name = "overlaytextbox"
        Me.overlaytextbox.Size = New System.Drawing.Size(276, 20)
        Me.overlaytextbox.TabIndex = 6
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.middleposition)
        Me.GroupBox2.Controls.Add(Me.bottomposition)
        Me.GroupBox2.Controls.Add(Me.toppostition)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(107, 99)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Position"
        '
        'middleposition
        '
        Me.middleposition.AutoSize = True
        Me.middleposition.Location = New System.Drawing.Point(17, 42)
        Me.middleposition.Name = "middleposition"
        Me.middleposition.Size = New System.Drawing.Size(56, 17)
        Me.middleposition.TabIndex = 8
        Me.middleposition.TabStop = True
        Me.middleposition.Text = "Middle"
        Me.middleposition.UseVisualStyleBackColor = True
        '
        'bottomposition
        '
        Me.bottomposition.AutoSize = True
        Me.bottomposition.Location = New System.Drawing.Point(17, 65)
        Me.bottomposition.Name = "bottomposition"
        Me.bottomposition.Size = New System.Drawing.Size(58, 17)
        Me.bottomposition.TabIndex = 7
        Me.bottomposition.TabStop = True
        Me.bottomposition.Text = "Bottom"
        Me.bottomposition.UseVisualStyleBackColor = True
        '
        'toppostition
        '
        Me.toppostition.AutoSize = True
        Me.toppostition.Location = New System.Drawing.Point(17, 19)
        Me.toppostition.Name = "toppostition"
        Me.toppostition.Size = New System.Drawing.Size(44, 17)
        Me.toppostition.TabIndex = 6
        Me.toppostition.TabStop = True
        Me.toppostition.Text = "Top"
        Me.toppostition.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(211, 76)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Font"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'overlaytextcheckbox
        '
        Me.overlaytextcheckbox.AutoSize = True
        Me.overlaytextcheckbox.Location = New System.Drawing.Point(211, 145)
        Me.overlaytextcheckbox.Name = "overlaytextcheckbox"
        Me.overlaytextcheckbox.Size = New System.Drawing.Size(107, 17)
        Me.overlaytextcheckbox.TabIndex = 2
        Me.overlaytextcheckbox.Text = "Superimpose text"
        Me.overlaytextcheckbox.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Text "
        '
        'general
        '
        Me.general.BackColor = System.Drawing.SystemColors.Control
        Me.general.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.general.Controls.Add(Me.resetdefaults)
        Me.general.Controls.Add(Me.autosavebrowse)
        Me.general.Controls.Add(Me.autosavefolder)
        Me.general.Controls.Add(Me.displaycallsign)
        Me.general.Controls.Add(Me.packetdelay)
        Me.general.Controls.Add(Me.beacontime)
        Me.general.Controls.Add(Me.rxtimeout)
        Me.general.Controls.Add(Me.autosave)
        Me.general.Controls.Add(Me.Label2)
        Me.general.Controls.Add(Me.Label8)
        Me.general.Controls.Add(Me.beacon)
        Me.general.Controls.Add(Me.Label7)
        Me.general.Controls.Add(Me.Label6)
        Me.general.Controls.Add(Me.Label3)
        Me.general.Controls.Add(Me.Label5)
        Me.general.Controls.Add(Me.beaconimage)
        Me.general.Location = New System.Drawing.Point(4, 25)
        Me.general.Name = "general"
        Me.general.Padding = New System.Windows.Forms.Padding(3)
        Me.general.Size = New System.Drawing.Size(342, 384)
        Me.general.TabIndex = 1
        Me.general.Text = "General"
        Me.general.UseVisualStyleBackColor = True
        '
        'autosavebrowse
        '
        Me.autosavebrowse.Location = New System.Drawing.Point(263, 150)
        Me.autosavebrowse.Name = "autosavebrowse"
        Me.autosavebrowse.Size = New System.Drawing.Size(61, 23)
        Me.autosavebrowse.TabIndex = 30
        Me.autosavebrowse.Text = "Browse"
        Me.autosavebrowse.UseVisualStyleBackColor = True
        '
        'autosavefolder
        '
        Me.autosavefolder.Location = New System.Drawing.Point(95, 152)
        Me.autosavefolder.Name = "autosavefolder"
        Me.autosavefolder.Size = New System.Drawing.Size(162, 20)
        Me.autosavefolder.TabIndex = 29
        '
        'displaycallsign
        '
        Me.displaycallsign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.displaycallsign.Location = New System.Drawing.Point(73, 15)
        Me.displaycallsign.MaxLength = 8
        Me.displaycallsign.Name = "displaycallsign"
        Me.displaycallsign.Size = New System.Drawing.Size(87, 20)
        Me.displaycallsign.TabIndex = 8
        '
        'packetdelay
        '
        Me.packetdelay.Location = New System.Drawing.Point(96, 116)
        Me.packetdelay.MaxLength = 3
        Me.packetdelay.Name = "packetdelay"
        Me.packetdelay.Size = New System.Drawing.Size(49, 20)
        Me.packetdelay.TabIndex = 26
        '
        'beacontime
        '
        Me.beacontime.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.beacontime.Location = New System.Drawing.Point(95, 49)
        Me.beacontime.MaxLength = 3
        Me.beacontime.Name = "beacontime"
        Me.beacontime.Size = New System.Drawing.Size(53, 20)
        Me.beacontime.TabIndex = 10
        '
        'rxtimeout
        '
        Me.rxtimeout.Location = New System.Drawing.Point(87, 86)
        Me.rxtimeout.MaxLength = 3
        Me.rxtimeout.Name = "rxtimeout"
        Me.rxtimeout.Size = New System.Drawing.Size(52, 20)
        Me.rxtimeout.TabIndex = 22
        '
        'autosave
        '
        Me.autosave.AutoSize = True
        Me.autosave.Location = New System.Drawing.Point(21, 155)
        Me.autosave.Name = "autosave"
        Me.autosave.Size = New System.Drawing.Size(71, 17)
        Me.autosave.TabIndex = 28
        Me.autosave.Text = "Autosave"
        Me.autosave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Callsign"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(154, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Milliseconds"
        '
        'beacon
        '
        Me.beacon.AutoSize = True
        Me.beacon.Location = New System.Drawing.Point(21, 51)
        Me.beacon.Name = "beacon"
        Me.beacon.Size = New System.Drawing.Size(63, 17)
        Me.beacon.TabIndex = 9
        Me.beacon.Text = "Beacon"
        Me.beacon.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Packet Delay"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(145, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Minutes"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Minutes"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "RX Timeout"
        '
        'beaconimage
        '
        Me.beaconimage.AutoSize = True
        Me.beaconimage.Location = New System.Drawing.Point(215, 52)
        Me.beaconimage.Name = "beaconimage"
        Me.beaconimage.Size = New System.Drawing.Size(95, 17)
        Me.beaconimage.TabIndex = 19
        Me.beaconimage.Text = "Beacon Image"
        Me.beaconimage.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.general)
        Me.TabControl1.Controls.Add(Me.overlaytext)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.Targeted)
        Me.TabControl1.Controls.Add(Me.comms)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(350, 413)
        Me.TabControl1.TabIndex = 28
        '
        'resetdefaults
        '
        Me.resetdefaults.Location = New System.Drawing.Point(87, 339)
        Me.resetdefaults.Name = "resetdefaults"
        Me.resetdefaults.Size = New System.Drawing.Size(154, 23)
        Me.resetdefaults.TabIndex = 31
        Me.resetdefaults.Text = "Reset Default Settings"
        Me.resetdefaults.UseVisualStyleBackColor = True
        '
        'options
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(374, 467)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Webcambtn)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "options"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.comms.ResumeLayout(False)
        Me.comms.PerformLayout()
        Me.handshake.ResumeLayout(False)
        Me.handshake.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Targeted.ResumeLayout(False)
        Me.Targeted.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.qualitytrackbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qualityimage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.overlaytext.ResumeLayout(False)
        Me.overlaytext.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.general.ResumeLayout(False)
        Me.general.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Webcambtn As System.Windows.Forms.Button
    Friend WithEvents OptionsNotify As System.Windows.Forms.NotifyIcon
    Friend WithEvents browsetofolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Public WithEvents Button4 As System.Windows.Forms.Button
    Private WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Private WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents autotxinhibit As System.Windows.Forms.CheckBox
    Friend WithEvents id1control As System.Windows.Forms.CheckBox
    Private WithEvents compressionlbl As System.Windows.Forms.Label
    Private WithEvents compression As System.Windows.Forms.Label
    Public WithEvents compressionscroll As System.Windows.Forms.HScrollBar
    Friend WithEvents streamaudio As System.Windows.Forms.CheckBox
    Friend WithEvents autoconnect As System.Windows.Forms.CheckBox
    Friend WithEvents loopbackbox As System.Windows.Forms.CheckBox
    Private WithEvents lblKeyFrameInterval As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents keyframeIntervalScroll As System.Windows.Forms.HScrollBar
    Public WithEvents btnSelectAudioCodec As System.Windows.Forms.Button
    Private WithEvents lblAudioCodec As System.Windows.Forms.Label
    Public WithEvents cbRecCodec As System.Windows.Forms.ComboBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents cbAudioOutputDevices As System.Windows.Forms.ComboBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents cbVideoSizes As System.Windows.Forms.ComboBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents cbAudioInputDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cbDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents ipaddress As System.Windows.Forms.TextBox
    Friend WithEvents comms As System.Windows.Forms.TabPage
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents handshake As System.Windows.Forms.GroupBox
    Friend WithEvents handshakexonxoff As System.Windows.Forms.RadioButton
    Friend WithEvents handshakenone As System.Windows.Forms.RadioButton
    Friend WithEvents comport As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents baud38400 As System.Windows.Forms.RadioButton
    Friend WithEvents baud19200 As System.Windows.Forms.RadioButton
    Friend WithEvents baud4800 As System.Windows.Forms.RadioButton
    Friend WithEvents baud9600 As System.Windows.Forms.RadioButton
    Friend WithEvents Targeted As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents retrydelaybox As System.Windows.Forms.TextBox
    Friend WithEvents blocksize As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qualityvalue As System.Windows.Forms.Label
    Friend WithEvents qualitytrackbar As System.Windows.Forms.TrackBar
    Friend WithEvents qualityimage As System.Windows.Forms.PictureBox
    Friend WithEvents overlaytext As System.Windows.Forms.TabPage
    Friend WithEvents overlaytextbox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents middleposition As System.Windows.Forms.RadioButton
    Friend WithEvents bottomposition As System.Windows.Forms.RadioButton
    Friend WithEvents toppostition As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents overlaytextcheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents general As System.Windows.Forms.TabPage
    Friend WithEvents autosavebrowse As System.Windows.Forms.Button
    Friend WithEvents autosavefolder As System.Windows.Forms.TextBox
    Friend WithEvents displaycallsign As System.Windows.Forms.TextBox
    Friend WithEvents packetdelay As System.Windows.Forms.TextBox
    Friend WithEvents beacontime As System.Windows.Forms.TextBox
    Friend WithEvents rxtimeout As System.Windows.Forms.TextBox
    Friend WithEvents autosave As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents beacon As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents beaconimage As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents retries As System.Windows.Forms.TextBox
    Friend WithEvents resetdefaults As System.Windows.Forms.Button
End Class
