<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dstartvmainform
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tximage As System.Windows.Forms.PictureBox
    Friend WithEvents receivebox As System.Windows.Forms.PictureBox
    Friend WithEvents txlabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sendbutton As System.Windows.Forms.Button
    Friend WithEvents fileprogress As System.Windows.Forms.StatusStrip
    Friend WithEvents comportstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents isconnected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbldatamonitor As System.Windows.Forms.Label
    Friend WithEvents beaconbutton As System.Windows.Forms.Button
    Friend WithEvents colourtimer As System.Windows.Forms.Timer
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents WebcamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents webcam_toolstrip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents baudlabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents callsignstatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents spacer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BroadcastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TargetedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rxcallsignbox As System.Windows.Forms.Label
    Friend WithEvents cancelrxbutton As System.Windows.Forms.Button
    Friend WithEvents RepeaterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rxtimeouttimer As System.Timers.Timer
    Friend WithEvents heardcallsigns As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblconnect As System.Windows.Forms.Label
    Friend WithEvents modestrip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rxprogress As System.Windows.Forms.ProgressBar
    Friend WithEvents blockcounterbox As System.Windows.Forms.Label
    Friend WithEvents checksumoklabel As System.Windows.Forms.Label
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FAQS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents autosavelabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ID1VideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents LoadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolstripoptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents connecttoolstrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents disconnectbutton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents broadcastbutton As System.Windows.Forms.ToolStripButton
    Friend WithEvents targetedbutton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents webcambutton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LicenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id1button As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rxvideo As AxAVSIconfClientLib.AxAVSIconfClient
    Friend WithEvents txvideo As AxDalteDor.AxAVSIconfServer
    Friend WithEvents stopstreaming As System.Windows.Forms.Button
    Friend WithEvents id1disconnect As System.Windows.Forms.Button
    Friend WithEvents record As System.Windows.Forms.ToolStripButton
    Friend WithEvents stoprecord As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID1VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VuMeter1 As VU_MeterLibrary.VuMeter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents id1freqdisplay As System.Windows.Forms.Label
    Friend WithEvents radiomode As System.Windows.Forms.Label
    Friend WithEvents powersetting As System.Windows.Forms.Label
    Friend WithEvents txbox As VU_MeterLibrary.VuMeter
    Friend WithEvents rxbox As VU_MeterLibrary.VuMeter
    Friend WithEvents txlbl As System.Windows.Forms.Label
    Friend WithEvents rxlbl As System.Windows.Forms.Label
    Friend WithEvents ip As System.Windows.Forms.TextBox
    Friend WithEvents iplbl As System.Windows.Forms.Label
    Friend WithEvents txinhibit As System.Windows.Forms.Label
    Friend WithEvents tssetting As System.Windows.Forms.Label
    Friend WithEvents tunefreq As System.Windows.Forms.TextBox
    Friend WithEvents tune As System.Windows.Forms.Button
    Friend WithEvents lblstep As System.Windows.Forms.Label
    Friend WithEvents stepcombo As System.Windows.Forms.ComboBox
    Friend WithEvents capturebutton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tunedownbutton As System.Windows.Forms.Button
    Friend WithEvents tuneupbutton As System.Windows.Forms.Button
    Friend WithEvents vfolbl As System.Windows.Forms.Label
    Friend WithEvents hiddenpanel As System.Windows.Forms.Panel
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BellaRexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DStarTVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Shared callsign As String
    Public Shared currentmode As String
    Public Shared portcount As Integer
    Public Shared liveport As String
    Public Shared connected As Boolean
    Public Shared initsequence As Boolean
    Public Shared receivedata As String
    Public Shared _continue As Boolean
    Public Shared receivedate As String
    Public Shared protocolcheckstring As String
    Public Shared tempstring As String
    Public Shared rxdata As String
    Public Shared beacon As Boolean
    Public Shared beacontime As Integer
    Public Shared transmitimage As System.Drawing.Image
    Public Shared tximageloaded As Boolean
    Public Shared rgbsize As Integer
    Public Shared protocoltype As String
    Public Shared rxheader As String
    Public Shared rxcallsign As String
    Public Shared overlaytext As String
    Public Shared quality As Integer
    Public Shared imagesize As Integer
    Public Shared imagestore As Byte()
    Public Shared alreadyconnected As Boolean
    Public Shared imageloaded As Boolean
    Public Shared validdata As Integer
    Public Shared rxfilesize As Integer
    Public Shared strcount As Integer
    Public Shared rximage As String
    Public Shared rxchar As Byte
    Public Shared realimage As System.Drawing.Bitmap
    Public Shared baudrate As Integer
    Public Shared oldbaud As Integer
    Public Shared handshaking As String
    Public Shared connecttocallsign As String
    Public Shared bimage As Boolean
    Public Shared rxbytearray As Byte()
    Public Shared dateTimeInfo As Date
    Public Shared cancelrx As Boolean
    Public Shared timeout As Integer
    Public Shared packetdelay As Integer
    Public Shared targetflag As Integer
    Public Shared sendingimage As Boolean
    Public Shared rxing As Boolean
    Public Shared mode As String
    Public Shared currentAudioCodecString As String
    Public Shared firmware As String
    Public Shared newrxcallsign As String
    Public Shared blocksize As Integer
    Public Shared compression As Integer
    Public Shared rxblocksize As Integer
    Public Shared rxblockcounter As Integer
    Public Shared overlaytextsize As Integer
    Public Shared targetdatastring As String
    Public Shared retrydelay As Integer
    Public Shared retries As Integer
    Public Shared autosave As Boolean
    Public Shared overlaytextcheck As Boolean
    Public Shared autosavefolder As String
    Public Shared autosavefilename As String
    Public Shared overlaytextfont As String
    Public Shared overlaytextfontcolour As String
    Public Shared overlaytextfontstyle As String
    Public Shared position As String
    Public Shared connectipaddress As String
    Public Shared originalimage As System.Drawing.Bitmap
    Public Shared ID1 As Boolean
    Public Shared id1control As Boolean
    Public Shared autotxinhibit As Boolean
    Public Shared iCount As Integer
    Public Shared port As Integer
    Public Shared audioport As Integer
    Public mycam As New iCam()
    Public Shared webcamon As Boolean
    Public Shared inputstring As Byte
    Public Shared preamble As Byte
    Public Shared postamble As Byte
    Public Shared controller As Byte
    Public Shared txcvr As Byte
    Public Shared command As Byte
    Public Shared subcommand As Byte
    Public Shared out As String
    Public Shared buffer As String
    Public Shared calls As String
    Public Shared frequency As String
    Public Shared id1mode As String
    Public Shared mycallsign As String
    Public Shared counter As Integer
    Public Shared counter2 As Integer
    Public Shared counter3 As Integer
    Public Shared smeter As Integer
    Public Shared poweron As Boolean
End Class
