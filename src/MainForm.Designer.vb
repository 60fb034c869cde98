Partial Class MainForm
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents GroupBoxRemote As System.Windows.Forms.GroupBox
	Friend WithEvents LabelRemoteIP As System.Windows.Forms.Label
	Friend WithEvents LabelRemotePort As System.Windows.Forms.Label
	Friend WithEvents GroupLocalSettings As System.Windows.Forms.GroupBox
	Friend WithEvents BtnOffline As System.Windows.Forms.Button
	Friend WithEvents BtnOnline As System.Windows.Forms.Button
	Friend WithEvents TxtListenPort As System.Windows.Forms.TextBox
	Friend WithEvents GroupBoxStatus As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxVolume As System.Windows.Forms.GroupBox
	Friend WithEvents LabelSpeaker As System.Windows.Forms.Label
	Friend WithEvents LabelMic As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents ComboRemoteIP As System.Windows.Forms.ComboBox
	Friend WithEvents TxtRemotPort As System.Windows.Forms.TextBox
	Friend WithEvents ChkBusyState As System.Windows.Forms.CheckBox
	Friend WithEvents CheckMuteMic As System.Windows.Forms.CheckBox
	Friend WithEvents CheckSpkMute As System.Windows.Forms.CheckBox
	Friend WithEvents ListReceiveMsg As System.Windows.Forms.ListBox
	Friend WithEvents EditTextSend As System.Windows.Forms.TextBox
	Friend WithEvents BtnSendText As System.Windows.Forms.Button
	Friend WithEvents LabelTx As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents PicTx As System.Windows.Forms.PictureBox
	Friend WithEvents PicRx As System.Windows.Forms.PictureBox
	Friend WithEvents ChkUnavailable As System.Windows.Forms.CheckBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents BtnStartConversation As System.Windows.Forms.Button
	Friend WithEvents LabelListenPort As System.Windows.Forms.Label
	Friend WithEvents BtnEndConversation As System.Windows.Forms.Button
	Friend WithEvents BtnAddConversation As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents EditStatus As System.Windows.Forms.Label
	Friend WithEvents PicTxB As System.Windows.Forms.PictureBox
	Friend WithEvents PicRxB As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents BtnSaveToWave As System.Windows.Forms.Button
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents TxtSaveFileName As System.Windows.Forms.TextBox
	Friend WithEvents BtnResetRecordBuffer As System.Windows.Forms.Button
	Friend WithEvents ChkStartRecording As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents ListMembers As System.Windows.Forms.ListBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents TextPrivateText As System.Windows.Forms.TextBox
	Friend WithEvents ListPrivateChat As System.Windows.Forms.ListBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents ComboPrivateIP As System.Windows.Forms.ComboBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents TextPrivatePort As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents CheckBoxVAD As System.Windows.Forms.CheckBox
	Friend WithEvents VaxExtendedOCX As AxVAXEXTENDEDOCXLib.AxVaxExtendedOCX
	Friend WithEvents BtnSendPrivate As System.Windows.Forms.Button
	Friend WithEvents CheckMicBoost As System.Windows.Forms.CheckBox
	Friend WithEvents SliderSpkVol As System.Windows.Forms.TrackBar
	Friend WithEvents SliderMicVol As System.Windows.Forms.TrackBar

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
		Me.GroupBoxRemote = New System.Windows.Forms.GroupBox()
		Me.BtnAddConversation = New System.Windows.Forms.Button()
		Me.LabelRemoteIP = New System.Windows.Forms.Label()
		Me.ComboRemoteIP = New System.Windows.Forms.ComboBox()
		Me.BtnEndConversation = New System.Windows.Forms.Button()
		Me.BtnStartConversation = New System.Windows.Forms.Button()
		Me.LabelRemotePort = New System.Windows.Forms.Label()
		Me.TxtRemotPort = New System.Windows.Forms.TextBox()
		Me.GroupLocalSettings = New System.Windows.Forms.GroupBox()
		Me.BtnOffline = New System.Windows.Forms.Button()
		Me.BtnOnline = New System.Windows.Forms.Button()
		Me.LabelListenPort = New System.Windows.Forms.Label()
		Me.TxtListenPort = New System.Windows.Forms.TextBox()
		Me.GroupBoxStatus = New System.Windows.Forms.GroupBox()
		Me.ChkUnavailable = New System.Windows.Forms.CheckBox()
		Me.ChkBusyState = New System.Windows.Forms.CheckBox()
		Me.GroupBoxVolume = New System.Windows.Forms.GroupBox()
		Me.SliderMicVol = New System.Windows.Forms.TrackBar()
		Me.SliderSpkVol = New System.Windows.Forms.TrackBar()
		Me.LabelMic = New System.Windows.Forms.Label()
		Me.CheckMuteMic = New System.Windows.Forms.CheckBox()
		Me.LabelSpeaker = New System.Windows.Forms.Label()
		Me.CheckSpkMute = New System.Windows.Forms.CheckBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.EditStatus = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.BtnSendText = New System.Windows.Forms.Button()
		Me.EditTextSend = New System.Windows.Forms.TextBox()
		Me.ListReceiveMsg = New System.Windows.Forms.ListBox()
		Me.PicTx = New System.Windows.Forms.PictureBox()
		Me.LabelTx = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.PicRx = New System.Windows.Forms.PictureBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.PicTxB = New System.Windows.Forms.PictureBox()
		Me.PicRxB = New System.Windows.Forms.PictureBox()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.CheckBoxVAD = New System.Windows.Forms.CheckBox()
		Me.CheckMicBoost = New System.Windows.Forms.CheckBox()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.BtnSaveToWave = New System.Windows.Forms.Button()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.TxtSaveFileName = New System.Windows.Forms.TextBox()
		Me.BtnResetRecordBuffer = New System.Windows.Forms.Button()
		Me.ChkStartRecording = New System.Windows.Forms.CheckBox()
		Me.GroupBox5 = New System.Windows.Forms.GroupBox()
		Me.ListMembers = New System.Windows.Forms.ListBox()
		Me.GroupBox6 = New System.Windows.Forms.GroupBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.ComboPrivateIP = New System.Windows.Forms.ComboBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.TextPrivatePort = New System.Windows.Forms.TextBox()
		Me.BtnSendPrivate = New System.Windows.Forms.Button()
		Me.TextPrivateText = New System.Windows.Forms.TextBox()
		Me.ListPrivateChat = New System.Windows.Forms.ListBox()
		Me.VaxExtendedOCX = New AxVAXEXTENDEDOCXLib.AxVaxExtendedOCX()
		Me.GroupBoxRemote.SuspendLayout()
		Me.GroupLocalSettings.SuspendLayout()
		Me.GroupBoxStatus.SuspendLayout()
		Me.GroupBoxVolume.SuspendLayout()
		CType(Me.SliderMicVol, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SliderSpkVol, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		CType(Me.VaxExtendedOCX, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'GroupBoxRemote
		'
		Me.GroupBoxRemote.Controls.Add(Me.BtnAddConversation)
		Me.GroupBoxRemote.Controls.Add(Me.LabelRemoteIP)
		Me.GroupBoxRemote.Controls.Add(Me.ComboRemoteIP)
		Me.GroupBoxRemote.Controls.Add(Me.BtnEndConversation)
		Me.GroupBoxRemote.Controls.Add(Me.BtnStartConversation)
		Me.GroupBoxRemote.Controls.Add(Me.LabelRemotePort)
		Me.GroupBoxRemote.Controls.Add(Me.TxtRemotPort)
		Me.GroupBoxRemote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBoxRemote.Location = New System.Drawing.Point(8, 110)
		Me.GroupBoxRemote.Name = "GroupBoxRemote"
		Me.GroupBoxRemote.Size = New System.Drawing.Size(160, 185)
		Me.GroupBoxRemote.TabIndex = 3
		Me.GroupBoxRemote.TabStop = False
		Me.GroupBoxRemote.Text = "Remote Settings"
		'
		'BtnAddConversation
		'
		Me.BtnAddConversation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnAddConversation.Location = New System.Drawing.Point(26, 147)
		Me.BtnAddConversation.Name = "BtnAddConversation"
		Me.BtnAddConversation.Size = New System.Drawing.Size(123, 27)
		Me.BtnAddConversation.TabIndex = 6
		Me.BtnAddConversation.Text = "Add Conversation"
		'
		'LabelRemoteIP
		'
		Me.LabelRemoteIP.Location = New System.Drawing.Point(18, 28)
		Me.LabelRemoteIP.Name = "LabelRemoteIP"
		Me.LabelRemoteIP.Size = New System.Drawing.Size(40, 16)
		Me.LabelRemoteIP.TabIndex = 5
		Me.LabelRemoteIP.Text = "To IP:"
		'
		'ComboRemoteIP
		'
		Me.ComboRemoteIP.Location = New System.Drawing.Point(65, 24)
		Me.ComboRemoteIP.Name = "ComboRemoteIP"
		Me.ComboRemoteIP.Size = New System.Drawing.Size(87, 21)
		Me.ComboRemoteIP.TabIndex = 4
		'
		'BtnEndConversation
		'
		Me.BtnEndConversation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnEndConversation.Location = New System.Drawing.Point(26, 115)
		Me.BtnEndConversation.Name = "BtnEndConversation"
		Me.BtnEndConversation.Size = New System.Drawing.Size(123, 27)
		Me.BtnEndConversation.TabIndex = 3
		Me.BtnEndConversation.Text = "End Conversation"
		'
		'BtnStartConversation
		'
		Me.BtnStartConversation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnStartConversation.Location = New System.Drawing.Point(26, 86)
		Me.BtnStartConversation.Name = "BtnStartConversation"
		Me.BtnStartConversation.Size = New System.Drawing.Size(124, 24)
		Me.BtnStartConversation.TabIndex = 2
		Me.BtnStartConversation.Text = "Start Conversation"
		'
		'LabelRemotePort
		'
		Me.LabelRemotePort.Location = New System.Drawing.Point(6, 57)
		Me.LabelRemotePort.Name = "LabelRemotePort"
		Me.LabelRemotePort.Size = New System.Drawing.Size(56, 16)
		Me.LabelRemotePort.TabIndex = 1
		Me.LabelRemotePort.Text = "To Port:"
		'
		'TxtRemotPort
		'
		Me.TxtRemotPort.Location = New System.Drawing.Point(65, 53)
		Me.TxtRemotPort.Name = "TxtRemotPort"
		Me.TxtRemotPort.Size = New System.Drawing.Size(87, 21)
		Me.TxtRemotPort.TabIndex = 0
		Me.TxtRemotPort.Text = "33550"
		'
		'GroupLocalSettings
		'
		Me.GroupLocalSettings.Controls.Add(Me.BtnOffline)
		Me.GroupLocalSettings.Controls.Add(Me.BtnOnline)
		Me.GroupLocalSettings.Controls.Add(Me.LabelListenPort)
		Me.GroupLocalSettings.Controls.Add(Me.TxtListenPort)
		Me.GroupLocalSettings.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupLocalSettings.Location = New System.Drawing.Point(8, 8)
		Me.GroupLocalSettings.Name = "GroupLocalSettings"
		Me.GroupLocalSettings.Size = New System.Drawing.Size(160, 96)
		Me.GroupLocalSettings.TabIndex = 2
		Me.GroupLocalSettings.TabStop = False
		Me.GroupLocalSettings.Text = "Local Settings"
		'
		'BtnOffline
		'
		Me.BtnOffline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnOffline.Location = New System.Drawing.Point(80, 57)
		Me.BtnOffline.Name = "BtnOffline"
		Me.BtnOffline.Size = New System.Drawing.Size(64, 24)
		Me.BtnOffline.TabIndex = 3
		Me.BtnOffline.Text = "Offline"
		'
		'BtnOnline
		'
		Me.BtnOnline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnOnline.Location = New System.Drawing.Point(8, 57)
		Me.BtnOnline.Name = "BtnOnline"
		Me.BtnOnline.Size = New System.Drawing.Size(64, 24)
		Me.BtnOnline.TabIndex = 2
		Me.BtnOnline.Text = "Online"
		'
		'LabelListenPort
		'
		Me.LabelListenPort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelListenPort.Location = New System.Drawing.Point(8, 27)
		Me.LabelListenPort.Name = "LabelListenPort"
		Me.LabelListenPort.Size = New System.Drawing.Size(72, 16)
		Me.LabelListenPort.TabIndex = 1
		Me.LabelListenPort.Text = "Listen Port:"
		'
		'TxtListenPort
		'
		Me.TxtListenPort.Location = New System.Drawing.Point(80, 25)
		Me.TxtListenPort.Name = "TxtListenPort"
		Me.TxtListenPort.Size = New System.Drawing.Size(72, 21)
		Me.TxtListenPort.TabIndex = 0
		Me.TxtListenPort.Text = "33550"
		'
		'GroupBoxStatus
		'
		Me.GroupBoxStatus.Controls.Add(Me.ChkUnavailable)
		Me.GroupBoxStatus.Controls.Add(Me.ChkBusyState)
		Me.GroupBoxStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBoxStatus.Location = New System.Drawing.Point(8, 481)
		Me.GroupBoxStatus.Name = "GroupBoxStatus"
		Me.GroupBoxStatus.Size = New System.Drawing.Size(160, 56)
		Me.GroupBoxStatus.TabIndex = 4
		Me.GroupBoxStatus.TabStop = False
		Me.GroupBoxStatus.Text = "Change Status"
		'
		'ChkUnavailable
		'
		Me.ChkUnavailable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ChkUnavailable.Location = New System.Drawing.Point(16, 34)
		Me.ChkUnavailable.Name = "ChkUnavailable"
		Me.ChkUnavailable.Size = New System.Drawing.Size(96, 16)
		Me.ChkUnavailable.TabIndex = 1
		Me.ChkUnavailable.Text = "Unavailable"
		'
		'ChkBusyState
		'
		Me.ChkBusyState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ChkBusyState.Location = New System.Drawing.Point(16, 14)
		Me.ChkBusyState.Name = "ChkBusyState"
		Me.ChkBusyState.Size = New System.Drawing.Size(56, 16)
		Me.ChkBusyState.TabIndex = 0
		Me.ChkBusyState.Text = "Busy"
		'
		'GroupBoxVolume
		'
		Me.GroupBoxVolume.Controls.Add(Me.SliderMicVol)
		Me.GroupBoxVolume.Controls.Add(Me.SliderSpkVol)
		Me.GroupBoxVolume.Controls.Add(Me.LabelMic)
		Me.GroupBoxVolume.Controls.Add(Me.CheckMuteMic)
		Me.GroupBoxVolume.Controls.Add(Me.LabelSpeaker)
		Me.GroupBoxVolume.Controls.Add(Me.CheckSpkMute)
		Me.GroupBoxVolume.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBoxVolume.Location = New System.Drawing.Point(8, 355)
		Me.GroupBoxVolume.Name = "GroupBoxVolume"
		Me.GroupBoxVolume.Size = New System.Drawing.Size(160, 97)
		Me.GroupBoxVolume.TabIndex = 5
		Me.GroupBoxVolume.TabStop = False
		Me.GroupBoxVolume.Text = "Volume Settings"
		'
		'SliderMicVol
		'
		Me.SliderMicVol.AutoSize = False
		Me.SliderMicVol.Location = New System.Drawing.Point(16, 74)
		Me.SliderMicVol.Name = "SliderMicVol"
		Me.SliderMicVol.Size = New System.Drawing.Size(128, 16)
		Me.SliderMicVol.TabIndex = 7
		Me.SliderMicVol.TickStyle = System.Windows.Forms.TickStyle.None
		'
		'SliderSpkVol
		'
		Me.SliderSpkVol.AutoSize = False
		Me.SliderSpkVol.Location = New System.Drawing.Point(16, 35)
		Me.SliderSpkVol.Name = "SliderSpkVol"
		Me.SliderSpkVol.Size = New System.Drawing.Size(128, 16)
		Me.SliderSpkVol.TabIndex = 6
		Me.SliderSpkVol.TickStyle = System.Windows.Forms.TickStyle.None
		'
		'LabelMic
		'
		Me.LabelMic.Location = New System.Drawing.Point(8, 54)
		Me.LabelMic.Name = "LabelMic"
		Me.LabelMic.Size = New System.Drawing.Size(80, 16)
		Me.LabelMic.TabIndex = 3
		Me.LabelMic.Text = "Microphone:"
		'
		'CheckMuteMic
		'
		Me.CheckMuteMic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckMuteMic.Location = New System.Drawing.Point(92, 54)
		Me.CheckMuteMic.Name = "CheckMuteMic"
		Me.CheckMuteMic.Size = New System.Drawing.Size(56, 16)
		Me.CheckMuteMic.TabIndex = 2
		Me.CheckMuteMic.Text = "Mute"
		'
		'LabelSpeaker
		'
		Me.LabelSpeaker.Location = New System.Drawing.Point(8, 19)
		Me.LabelSpeaker.Name = "LabelSpeaker"
		Me.LabelSpeaker.Size = New System.Drawing.Size(56, 16)
		Me.LabelSpeaker.TabIndex = 1
		Me.LabelSpeaker.Text = "Speaker:"
		'
		'CheckSpkMute
		'
		Me.CheckSpkMute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckSpkMute.Location = New System.Drawing.Point(92, 19)
		Me.CheckSpkMute.Name = "CheckSpkMute"
		Me.CheckSpkMute.Size = New System.Drawing.Size(56, 16)
		Me.CheckSpkMute.TabIndex = 0
		Me.CheckSpkMute.Text = "Mute"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.EditStatus)
		Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.Location = New System.Drawing.Point(176, 152)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(322, 63)
		Me.GroupBox1.TabIndex = 14
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Connection Status"
		'
		'EditStatus
		'
		Me.EditStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.EditStatus.Location = New System.Drawing.Point(9, 19)
		Me.EditStatus.Name = "EditStatus"
		Me.EditStatus.Size = New System.Drawing.Size(303, 32)
		Me.EditStatus.TabIndex = 28
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Label7)
		Me.GroupBox2.Controls.Add(Me.BtnSendText)
		Me.GroupBox2.Controls.Add(Me.EditTextSend)
		Me.GroupBox2.Controls.Add(Me.ListReceiveMsg)
		Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(176, 351)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(200, 185)
		Me.GroupBox2.TabIndex = 15
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Conference Chat"
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(8, 133)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(40, 16)
		Me.Label7.TabIndex = 4
		Me.Label7.Text = "Text:"
		'
		'BtnSendText
		'
		Me.BtnSendText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnSendText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnSendText.Location = New System.Drawing.Point(118, 152)
		Me.BtnSendText.Name = "BtnSendText"
		Me.BtnSendText.Size = New System.Drawing.Size(74, 24)
		Me.BtnSendText.TabIndex = 3
		Me.BtnSendText.Text = "Send"
		'
		'EditTextSend
		'
		Me.EditTextSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EditTextSend.Location = New System.Drawing.Point(48, 128)
		Me.EditTextSend.Name = "EditTextSend"
		Me.EditTextSend.Size = New System.Drawing.Size(144, 21)
		Me.EditTextSend.TabIndex = 1
		Me.EditTextSend.Text = ""
		'
		'ListReceiveMsg
		'
		Me.ListReceiveMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ListReceiveMsg.Location = New System.Drawing.Point(6, 16)
		Me.ListReceiveMsg.Name = "ListReceiveMsg"
		Me.ListReceiveMsg.Size = New System.Drawing.Size(186, 108)
		Me.ListReceiveMsg.TabIndex = 0
		'
		'PicTx
		'
		Me.PicTx.Image = CType(resources.GetObject("PicTx.Image"), System.Drawing.Image)
		Me.PicTx.Location = New System.Drawing.Point(537, 176)
		Me.PicTx.Name = "PicTx"
		Me.PicTx.Size = New System.Drawing.Size(32, 32)
		Me.PicTx.TabIndex = 16
		Me.PicTx.TabStop = False
		'
		'LabelTx
		'
		Me.LabelTx.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelTx.Location = New System.Drawing.Point(544, 160)
		Me.LabelTx.Name = "LabelTx"
		Me.LabelTx.Size = New System.Drawing.Size(24, 16)
		Me.LabelTx.TabIndex = 17
		Me.LabelTx.Text = "Tx"
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(512, 160)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(24, 16)
		Me.Label8.TabIndex = 19
		Me.Label8.Text = "Rx"
		'
		'PicRx
		'
		Me.PicRx.Image = CType(resources.GetObject("PicRx.Image"), System.Drawing.Image)
		Me.PicRx.Location = New System.Drawing.Point(507, 176)
		Me.PicRx.Name = "PicRx"
		Me.PicRx.Size = New System.Drawing.Size(32, 32)
		Me.PicRx.TabIndex = 18
		Me.PicRx.TabStop = False
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		Me.Timer1.Interval = 500
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(176, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(376, 24)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "1. Execute the application on three or more different computers over the LAN, WAN" & _
		" or Internet."
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(176, 41)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(296, 16)
		Me.Label2.TabIndex = 25
		Me.Label2.Text = "2. Click the Online button on all the computers."
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(176, 64)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(368, 32)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "3. On computer A enter the IP and Port of computer B and click the 'Start Conversa" & _
		"tion' button."
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(176, 101)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(360, 43)
		Me.Label4.TabIndex = 27
		Me.Label4.Text = "4. During the conversation, on computer A or B enter the IP and Port of computer C" & _
		" and click the 'Add Conversation' button."
		'
		'PicTxB
		'
		Me.PicTxB.Image = CType(resources.GetObject("PicTxB.Image"), System.Drawing.Image)
		Me.PicTxB.Location = New System.Drawing.Point(537, 176)
		Me.PicTxB.Name = "PicTxB"
		Me.PicTxB.Size = New System.Drawing.Size(32, 32)
		Me.PicTxB.TabIndex = 29
		Me.PicTxB.TabStop = False
		'
		'PicRxB
		'
		Me.PicRxB.Image = CType(resources.GetObject("PicRxB.Image"), System.Drawing.Image)
		Me.PicRxB.Location = New System.Drawing.Point(507, 176)
		Me.PicRxB.Name = "PicRxB"
		Me.PicRxB.Size = New System.Drawing.Size(32, 32)
		Me.PicRxB.TabIndex = 28
		Me.PicRxB.TabStop = False
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.CheckBoxVAD)
		Me.GroupBox4.Location = New System.Drawing.Point(8, 301)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(160, 48)
		Me.GroupBox4.TabIndex = 30
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "VAD"
		'
		'CheckBoxVAD
		'
		Me.CheckBoxVAD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckBoxVAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBoxVAD.Location = New System.Drawing.Point(8, 19)
		Me.CheckBoxVAD.Name = "CheckBoxVAD"
		Me.CheckBoxVAD.Size = New System.Drawing.Size(144, 16)
		Me.CheckBoxVAD.TabIndex = 1
		Me.CheckBoxVAD.Text = "Voice Activity Detection"
		'
		'CheckMicBoost
		'
		Me.CheckMicBoost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CheckMicBoost.Location = New System.Drawing.Point(90, 461)
		Me.CheckMicBoost.Name = "CheckMicBoost"
		Me.CheckMicBoost.Size = New System.Drawing.Size(72, 16)
		Me.CheckMicBoost.TabIndex = 31
		Me.CheckMicBoost.Text = "Mic Boost"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.BtnSaveToWave)
		Me.GroupBox3.Controls.Add(Me.Label9)
		Me.GroupBox3.Controls.Add(Me.TxtSaveFileName)
		Me.GroupBox3.Controls.Add(Me.BtnResetRecordBuffer)
		Me.GroupBox3.Controls.Add(Me.ChkStartRecording)
		Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.Location = New System.Drawing.Point(176, 222)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(200, 122)
		Me.GroupBox3.TabIndex = 32
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = " Voice Conversation Recording "
		'
		'BtnSaveToWave
		'
		Me.BtnSaveToWave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnSaveToWave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnSaveToWave.Location = New System.Drawing.Point(128, 88)
		Me.BtnSaveToWave.Name = "BtnSaveToWave"
		Me.BtnSaveToWave.Size = New System.Drawing.Size(64, 24)
		Me.BtnSaveToWave.TabIndex = 7
		Me.BtnSaveToWave.Text = "Save"
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(13, 47)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(115, 11)
		Me.Label9.TabIndex = 6
		Me.Label9.Text = "File Name:  (.wav)"
		'
		'TxtSaveFileName
		'
		Me.TxtSaveFileName.Location = New System.Drawing.Point(13, 63)
		Me.TxtSaveFileName.Name = "TxtSaveFileName"
		Me.TxtSaveFileName.Size = New System.Drawing.Size(179, 21)
		Me.TxtSaveFileName.TabIndex = 5
		Me.TxtSaveFileName.Text = ""
		'
		'BtnResetRecordBuffer
		'
		Me.BtnResetRecordBuffer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnResetRecordBuffer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnResetRecordBuffer.Location = New System.Drawing.Point(127, 19)
		Me.BtnResetRecordBuffer.Name = "BtnResetRecordBuffer"
		Me.BtnResetRecordBuffer.Size = New System.Drawing.Size(65, 24)
		Me.BtnResetRecordBuffer.TabIndex = 4
		Me.BtnResetRecordBuffer.Text = "Reset"
		'
		'ChkStartRecording
		'
		Me.ChkStartRecording.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ChkStartRecording.Location = New System.Drawing.Point(8, 24)
		Me.ChkStartRecording.Name = "ChkStartRecording"
		Me.ChkStartRecording.Size = New System.Drawing.Size(112, 16)
		Me.ChkStartRecording.TabIndex = 1
		Me.ChkStartRecording.Text = "Start Recording"
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.ListMembers)
		Me.GroupBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox5.Location = New System.Drawing.Point(384, 222)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(184, 122)
		Me.GroupBox5.TabIndex = 33
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Confernce Members"
		'
		'ListMembers
		'
		Me.ListMembers.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ListMembers.Location = New System.Drawing.Point(6, 19)
		Me.ListMembers.Name = "ListMembers"
		Me.ListMembers.Size = New System.Drawing.Size(170, 95)
		Me.ListMembers.TabIndex = 0
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.Label10)
		Me.GroupBox6.Controls.Add(Me.Label5)
		Me.GroupBox6.Controls.Add(Me.ComboPrivateIP)
		Me.GroupBox6.Controls.Add(Me.Label6)
		Me.GroupBox6.Controls.Add(Me.TextPrivatePort)
		Me.GroupBox6.Controls.Add(Me.BtnSendPrivate)
		Me.GroupBox6.Controls.Add(Me.TextPrivateText)
		Me.GroupBox6.Controls.Add(Me.ListPrivateChat)
		Me.GroupBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox6.Location = New System.Drawing.Point(384, 352)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(184, 185)
		Me.GroupBox6.TabIndex = 34
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Private Chat"
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(24, 128)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 16)
		Me.Label10.TabIndex = 10
		Me.Label10.Text = "Text:"
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(21, 80)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(40, 16)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "To IP:"
		'
		'ComboPrivateIP
		'
		Me.ComboPrivateIP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboPrivateIP.Location = New System.Drawing.Point(73, 76)
		Me.ComboPrivateIP.Name = "ComboPrivateIP"
		Me.ComboPrivateIP.Size = New System.Drawing.Size(103, 21)
		Me.ComboPrivateIP.TabIndex = 8
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(9, 104)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(56, 16)
		Me.Label6.TabIndex = 7
		Me.Label6.Text = "To Port:"
		'
		'TextPrivatePort
		'
		Me.TextPrivatePort.Location = New System.Drawing.Point(73, 104)
		Me.TextPrivatePort.Name = "TextPrivatePort"
		Me.TextPrivatePort.Size = New System.Drawing.Size(103, 21)
		Me.TextPrivatePort.TabIndex = 6
		Me.TextPrivatePort.Text = "33550"
		'
		'BtnSendPrivate
		'
		Me.BtnSendPrivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnSendPrivate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnSendPrivate.Location = New System.Drawing.Point(101, 153)
		Me.BtnSendPrivate.Name = "BtnSendPrivate"
		Me.BtnSendPrivate.Size = New System.Drawing.Size(74, 24)
		Me.BtnSendPrivate.TabIndex = 3
		Me.BtnSendPrivate.Text = "Send"
		'
		'TextPrivateText
		'
		Me.TextPrivateText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextPrivateText.Location = New System.Drawing.Point(72, 128)
		Me.TextPrivateText.Name = "TextPrivateText"
		Me.TextPrivateText.Size = New System.Drawing.Size(104, 21)
		Me.TextPrivateText.TabIndex = 1
		Me.TextPrivateText.Text = ""
		'
		'ListPrivateChat
		'
		Me.ListPrivateChat.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ListPrivateChat.Location = New System.Drawing.Point(6, 16)
		Me.ListPrivateChat.Name = "ListPrivateChat"
		Me.ListPrivateChat.Size = New System.Drawing.Size(170, 56)
		Me.ListPrivateChat.TabIndex = 0
		'
		'VaxExtendedOCX
		'
		Me.VaxExtendedOCX.Enabled = True
		Me.VaxExtendedOCX.Location = New System.Drawing.Point(480, 32)
		Me.VaxExtendedOCX.Name = "VaxExtendedOCX"
		Me.VaxExtendedOCX.OcxState = CType(resources.GetObject("VaxExtendedOCX.OcxState"), System.Windows.Forms.AxHost.State)
		Me.VaxExtendedOCX.Size = New System.Drawing.Size(88, 24)
		Me.VaxExtendedOCX.TabIndex = 35
		Me.VaxExtendedOCX.Visible = False
		'
		'MainForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(576, 541)
		Me.Controls.Add(Me.VaxExtendedOCX)
		Me.Controls.Add(Me.GroupBox6)
		Me.Controls.Add(Me.GroupBox5)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.CheckMicBoost)
		Me.Controls.Add(Me.GroupBox4)
		Me.Controls.Add(Me.PicTxB)
		Me.Controls.Add(Me.PicRxB)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.PicRx)
		Me.Controls.Add(Me.LabelTx)
		Me.Controls.Add(Me.PicTx)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.GroupBoxVolume)
		Me.Controls.Add(Me.GroupBoxStatus)
		Me.Controls.Add(Me.GroupBoxRemote)
		Me.Controls.Add(Me.GroupLocalSettings)
		Me.MaximizeBox = False
		Me.Name = "MainForm"
		Me.Text = "Main Form [VB .NET Sample Source Code]"
		Me.GroupBoxRemote.ResumeLayout(False)
		Me.GroupLocalSettings.ResumeLayout(False)
		Me.GroupBoxStatus.ResumeLayout(False)
		Me.GroupBoxVolume.ResumeLayout(False)
		CType(Me.SliderMicVol, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SliderSpkVol, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox6.ResumeLayout(False)
		CType(Me.VaxExtendedOCX, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
