Imports AxVAXEXTENDEDOCXLib

Public Class MainForm

	''' <summary>
	''' STAThread puts the UI thread in a single-threaded COM apartment, which Windows Forms and
	''' the hosted ActiveX voice control need; Application.Run then pumps messages until the
	''' form closes.
	''' </summary>
	<STAThread()> _
	Public Shared Sub Main()
		Application.Run(New MainForm())
	End Sub

	''' <summary>
	''' Shows the message for the voice control's last error code after a method of it returns
	''' False. Codes 10 to 28 each have one message, and any other code shows nothing. The If
	''' blocks are independent, but only one can match a given code.
	''' </summary>
	Private Sub ErrorMessages()
		Dim ErrorCode As Object
		ErrorCode = VaxExtendedOCX.GetVaxObjectError

		If ErrorCode = 10 Then
			MsgBox("You are not online, please click the 'Online' button.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 11 Then
			MsgBox("Cann't access Input/Mic device or device is already in use.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 12 Then
			MsgBox("Cann't access Output/Speaker device or device is already in use.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 13 Then
			MsgBox("Local communication port could not be opened or Port is already in use.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 14 Then
			MsgBox("Fail to initialize voice compression manager.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 15 Then
			MsgBox("Fail to initialize VaxVoice task manager.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 16 Then
			MsgBox("Invalid IP and Port to Accept or Cancel the request.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 17 Then
			MsgBox("Invalid License Key.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 18 Then
			MsgBox("Recording Media Initialization Error.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 19 Then
			MsgBox("Cannot open the file.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 20 Then
			MsgBox("Already adding into the conference.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 21 Then
			MsgBox("Already in the conference.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 22 Then
			MsgBox("Person is not in the conversation.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 23 Then
			MsgBox("Fail to open voice recording channel.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 24 Then
			MsgBox("You are already in the conversation, please disconnect it first.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 25 Then
			MsgBox("Already connecting, please disconnect it first.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 26 Then
			MsgBox("Unable to enable the Cryptography, because Cryptography Key is not provided, while intializing the VaxVoice Object.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 27 Then
			MsgBox("Fail to access the Mic/Input device Volume.", MsgBoxStyle.OKOnly, Nothing)
		End If

		If ErrorCode = 28 Then
			MsgBox("Fail to access the Speaker/Output device Volume.", MsgBoxStyle.OKOnly, Nothing)
		End If
	End Sub

	''' <summary>
	''' InitializeComponent builds every control, including the hidden voice control and the
	''' enabled 500 ms Timer1, so nothing here may touch VaxExtendedOCX before it runs.
	''' </summary>
	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' Starts listening on the local port. The steps run in a fixed order: set the licence key,
	''' then Initialize, which also takes the cryptography key (error 26 says cryptography
	''' cannot be enabled otherwise), and only then enable cryptography. Each failure stops the
	''' sequence and shows ErrorMessages. CInt throws if the port box is not numeric.
	''' </summary>
	Private Sub BtnOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOnline.Click
		Dim ReturnStatus As Object

		VaxExtendedOCX.SetLicenceKey("TRIAL-LICENSE-KEY")
		ReturnStatus = VaxExtendedOCX.Initialize(CInt(TxtListenPort.Text), "CRYPTO-KEY-PLACEHOLDER")

		' ReturnStatus is an Object, so this is a late-bound comparison against the Boolean
		' result.
		If ReturnStatus = False Then
			ErrorMessages()
			Return
		End If

		ReturnStatus = VaxExtendedOCX.EnableCryptography

		If ReturnStatus = False Then
			ErrorMessages()
			Return
		End If

		' The TrackBars keep their default 0 to 10 range, and each step stands for 25 volume
		' units. For example, 130 / 25 = 5.2 is stored as 5. Writing Value raises ValueChanged
		' when it changes, which sends 5 * 25 = 125 back to the device.
		ReturnStatus = VaxExtendedOCX.GetSpkVolume

		SliderSpkVol.Value = ReturnStatus / 25

		ReturnStatus = VaxExtendedOCX.GetMicVolume

		SliderMicVol.Value = ReturnStatus / 25

		MsgBox("You are online now!", MsgBoxStyle.OKOnly, Nothing)
	End Sub

	''' <summary>
	''' Stops listening. The member lists and status text are left as they are.
	''' </summary>
	Private Sub BtnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOffline.Click
		VaxExtendedOCX.UnInitialize()
	End Sub

	''' <summary>
	''' While checked, the control reports this side as busy. Callers then see status 55 on
	''' their own side.
	''' </summary>
	Private Sub ChkBusyState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBusyState.CheckedChanged
		If ChkBusyState.Checked = True Then
			VaxExtendedOCX.EnableBusyState()
		Else
			VaxExtendedOCX.DisableBusyState()
		End If
	End Sub

	''' <summary>
	''' While checked, the control reports this side as not available. Callers then see status
	''' 56.
	''' </summary>
	Private Sub ChkUnavailable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkUnavailable.CheckedChanged
		If ChkUnavailable.Checked = True Then
			VaxExtendedOCX.EnableNotAvailableState()
		Else
			VaxExtendedOCX.DisableNotAvailableState()
		End If
	End Sub

	''' <summary>
	''' The checkbox state is passed straight through: True mutes, False unmutes. A failure
	''' leaves the box checked as the user set it.
	''' </summary>
	Private Sub CheckSpkMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSpkMute.CheckedChanged
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.MuteSpk(CheckSpkMute.Checked)

		If ReturnStatus = False Then
			ErrorMessages()
		End If
	End Sub

	Private Sub CheckMuteMic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMuteMic.CheckedChanged
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.MuteMic(CheckMuteMic.Checked)

		If ReturnStatus = False Then
			ErrorMessages()
		End If
	End Sub

	''' <summary>
	''' Sends to the whole conference. Empty text is ignored. The message is echoed locally as
	''' "You: ..." and the box is cleared only after the send succeeds, so on failure the text
	''' stays for a retry.
	''' </summary>
	Private Sub BtnSendText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendText.Click
		Dim ReturnStatus As Object

		If EditTextSend.Text = "" Then
			Return
		End If

		ReturnStatus = VaxExtendedOCX.SendTextMsg(EditTextSend.Text, "")

		If ReturnStatus = False Then
			ErrorMessages()
			Return
		End If

		ListReceiveMsg.Items.Add("You: " & EditTextSend.Text)

		EditTextSend.Text = ""
	End Sub

	''' <summary>
	''' Polls traffic every 500 ms. PicRx/PicRxB and PicTx/PicTxB each sit at the same position,
	''' so showing one of a pair and hiding the other swaps the icon. A rate of 0 shows the B
	''' image, and anything else shows the active one.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.GetInBoundDataRate()

		If ReturnStatus = 0 Then
			PicRx.Visible = False
			PicRxB.Visible = True
		Else
			PicRx.Visible = True
			PicRxB.Visible = False
		End If

		ReturnStatus = VaxExtendedOCX.GetOutBoundDataRate()

		If ReturnStatus = 0 Then
			PicTx.Visible = False
			PicTxB.Visible = True
		Else
			PicTx.Visible = True
			PicTxB.Visible = False
		End If
	End Sub


	''' <summary>
	''' Calls the peer in ComboRemoteIP on the port in TxtRemotPort. The peer is only added to
	''' the member lists later, by status 53. On success the typed IP is added to the combo's
	''' history; Items.Add allows duplicates, so repeating a call lists the IP again.
	''' </summary>
	Private Sub BtnStartConversation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartConversation.Click
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.Connect(ComboRemoteIP.Text, CInt(TxtRemotPort.Text), "", 20)

		If ReturnStatus = False Then
			ErrorMessages()
			Return
		Else
			ComboRemoteIP.Items.Add(ComboRemoteIP.Text)
		End If
	End Sub

	''' <summary>
	''' Clears the status line and both member lists here rather than waiting for per-peer
	''' status events.
	''' </summary>
	Private Sub BtnEndConversation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEndConversation.Click
		VaxExtendedOCX.Disconnect()
		EditStatus.Text = ""

		ComboPrivateIP.Items.Clear()
		ListMembers.Items.Clear()
	End Sub

	''' <summary>
	''' Same inputs and history handling as starting a conversation, but it asks the peer to
	''' join the current conference. The member lists are updated by status 60.
	''' </summary>
	Private Sub BtnAddConversation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddConversation.Click
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.AddInConf(ComboRemoteIP.Text, CInt(TxtRemotPort.Text), "", 20)

		If ReturnStatus = False Then
			ErrorMessages()
			Return
		Else
			ComboRemoteIP.Items.Add(ComboRemoteIP.Text)
		End If

	End Sub

	Private Sub ChkStartRecording_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStartRecording.CheckedChanged
		If ChkStartRecording.Checked = True Then
			VaxExtendedOCX.StartRecording()
		Else
			VaxExtendedOCX.StopRecording()
		End If
	End Sub

	''' <summary>
	''' Keeps ListMembers and ComboPrivateIP in step. Remove drops only the first matching
	''' entry, so an IP added twice leaves one copy behind.
	''' </summary>
	Private Sub RemoveIPFromList(ByVal IP As String)
		ListMembers.Items.Remove(IP)
		ComboPrivateIP.Items.Remove(IP)
	End Sub

	''' <summary>
	''' Status codes from the voice control are shown in EditStatus, and each new status
	''' replaces the last. Only 53 and 60 add the peer to the lists, and only 52 and 54 remove
	''' it. The other codes change the text alone.
	''' </summary>
	Private Sub VaxExtendedOCX_OnStatusEvent(ByVal sender As Object, ByVal e As AxVAXEXTENDEDOCXLib._DVaxExtendedOCXEvents_OnStatusEventEvent) Handles VaxExtendedOCX.OnStatusEvent

		If e.statusCode = 50 Then	'connection failed
			EditStatus.Text = "Failed to connect to Person [IP: " & e.iP & "]"
		End If

		If e.statusCode = 51 Then	'connecting
			EditStatus.Text = "Connecting to Person [IP: " & e.iP & "]"
		End If

		If e.statusCode = 52 Then	'connection lost
			EditStatus.Text = "Connection lost to Person [IP: " & e.iP & "]"
			RemoveIPFromList(e.iP)
		End If

		If e.statusCode = 53 Then	'connected
			EditStatus.Text = "Successfully connected to Person [IP: " & e.iP & "]" & ", you may start conversation now."
			ListMembers.Items.Add(e.iP)
			ComboPrivateIP.Items.Add(e.iP)
		End If

		If e.statusCode = 54 Then	'conversation closed
			EditStatus.Text = "Conversation closed by the Person [IP: " & e.iP & "]"
			RemoveIPFromList(e.iP)
		End If

		If e.statusCode = 55 Then	'the person is busy
			EditStatus.Text = "Person to which you are trying to connect is busy"
		End If

		If e.statusCode = 56 Then
			EditStatus.Text = "Person to which you are trying to connect is not available"
		End If

		If e.statusCode = 57 Then
			EditStatus.Text = "Conversation request is rejected by the other party."
		End If

		If e.statusCode = 58 Then
			EditStatus.Text = "Person [IP: " & e.iP & "]" & " is already having the conversation."
		End If

		If e.statusCode = 59 Then
			EditStatus.Text = "Adding Person [IP: " & e.iP & "]" & " in the conversation."
		End If

		If e.statusCode = 60 Then
			EditStatus.Text = "Successfully Added Person [IP: " & e.iP & "]" & " in the conversation."
			ListMembers.Items.Add(e.iP)
			ComboPrivateIP.Items.Add(e.iP)
		End If

		If e.statusCode = 61 Then
			EditStatus.Text = "Person [IP: " & e.iP & "]" & " has rejected the add conference request."
		End If

		If e.statusCode = 62 Then
			EditStatus.Text = "Adding Person [IP: " & e.iP & "]" & " in conversation failed."
		End If

		If e.statusCode = 63 Then
			EditStatus.Text = "Receiving Encrypted Data, enable the Cryptography."
		End If

	End Sub

	''' <summary>
	''' Asks the user whether to join the conference offered by e.iP. Yes accepts and No
	''' cancels, both on the sender's IP and port.
	''' </summary>
	Private Sub VaxExtendedOCX_OnAddConferenceEvent(ByVal sender As Object, ByVal e As AxVAXEXTENDEDOCXLib._DVaxExtendedOCXEvents_OnAddConferenceEventEvent) Handles VaxExtendedOCX.OnAddConferenceEvent
		Dim ReturnStatus As Object

		ReturnStatus = MsgBox("Add Conference Request: Do you want to accept?", MsgBoxStyle.YesNo, "Request from IP: " & e.iP)

		If ReturnStatus = MsgBoxResult.Yes Then
			ReturnStatus = VaxExtendedOCX.AcceptAddInConf(e.iP, e.port, 15)

			If ReturnStatus = False Then
				ErrorMessages()
				Return
			End If
		End If

		' After Yes, ReturnStatus holds the Boolean result of the accept, which never equals
		' MsgBoxResult.No, so only one branch runs per request.
		If ReturnStatus = MsgBoxResult.No Then
			ReturnStatus = VaxExtendedOCX.CancelAddInConf(e.iP, e.port)

			If ReturnStatus = False Then
				ErrorMessages()
				Return
			Else

			End If
		Else

		End If
	End Sub

	''' <summary>
	''' Handles an incoming call in the same way as a conference request. The dialog blocks the
	''' UI thread until the user answers. A failed accept shows ErrorMessages, and the peer
	''' appears in the lists only once status 53 arrives.
	''' </summary>
	Private Sub VaxExtendedOCX_OnConnectionEvent(ByVal sender As Object, ByVal e As AxVAXEXTENDEDOCXLib._DVaxExtendedOCXEvents_OnConnectionEventEvent) Handles VaxExtendedOCX.OnConnectionEvent
		Dim ReturnStatus As Object

		ReturnStatus = MsgBox("Do you want to accept?", MsgBoxStyle.YesNo, "Request from IP: " & e.iP)

		If ReturnStatus = MsgBoxResult.Yes Then
			' As in the conference handler, the accept result replaces the dialog result, so
			' the No test below cannot also run.
			ReturnStatus = VaxExtendedOCX.AcceptIncomingCall(e.iP, e.port, 15)

			If ReturnStatus = False Then
				ErrorMessages()
				Return
			End If
		End If

		If ReturnStatus = MsgBoxResult.No Then
			ReturnStatus = VaxExtendedOCX.CancelIncomingCall(e.iP, e.port)

			If ReturnStatus = False Then
				ErrorMessages()
				Return
			Else

			End If
		Else

		End If
	End Sub

	''' <summary>
	''' Conference text is shown as "IP: message" in the same list where this side's own
	''' messages are echoed.
	''' </summary>
	Private Sub VaxExtendedOCX_OnTextEvent(ByVal sender As Object, ByVal e As AxVAXEXTENDEDOCXLib._DVaxExtendedOCXEvents_OnTextEventEvent) Handles VaxExtendedOCX.OnTextEvent
		ListReceiveMsg.Items.Add(e.iP & ": " & e.textMsg)
	End Sub

	''' <summary>
	''' Sends private text to one member. ComboPrivateIP is a drop-down list filled only by the
	''' connect and add events, so the target is always a current member or blank. The port
	''' comes from its own box and CInt throws if it is not numeric. Like group text, it is
	''' echoed and cleared only on success.
	''' </summary>
	Private Sub BtnSendPrivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendPrivate.Click
		Dim ReturnStatus As Object

		If TextPrivateText.Text = "" Then
			Return
		End If

		ReturnStatus = VaxExtendedOCX.SendWhisperTextMsg(TextPrivateText.Text, ComboPrivateIP.Text, CInt(TextPrivatePort.Text), "")


		If ReturnStatus = False Then
			ErrorMessages()
			Return
		End If

		ListPrivateChat.Items.Add("You: " & TextPrivateText.Text)
		TextPrivateText.Text = ""
	End Sub

	Private Sub CheckMicBoost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMicBoost.CheckedChanged
		If CheckMicBoost.Checked = True Then
			VaxExtendedOCX.EnableMicBoost()
		Else
			VaxExtendedOCX.DisableMicBoost()
		End If
	End Sub

	''' <summary>
	''' Turning detection on can fail and is reported. Turning it off ignores the result.
	''' </summary>
	Private Sub CheckBoxVAD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxVAD.CheckedChanged
		If CheckBoxVAD.Checked = True Then

			Dim ReturnStatus As Object
			ReturnStatus = VaxExtendedOCX.EnableVoiceActivityDetection(90, 5)

			If ReturnStatus = False Then
				ErrorMessages()
			Else

			End If
		Else
			VaxExtendedOCX.DisableVoiceActivityDetection()
		End If
	End Sub

	''' <summary>
	''' Writes the recorded buffer to the file named in the text box. A success message appears
	''' only when the call returns True.
	''' </summary>
	Private Sub BtnSaveToWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveToWave.Click
		Dim ReturnStatus As Object
		ReturnStatus = VaxExtendedOCX.SaveRecordingToWaveFile(TxtSaveFileName.Text)

		If ReturnStatus = False Then
			ErrorMessages()
		Else
			MsgBox("Saved Successfully!", MsgBoxStyle.OKOnly, Nothing)
		End If
	End Sub

	''' <summary>
	''' Clears the recording buffer so that a later save starts from what is recorded after this
	''' point.
	''' </summary>
	Private Sub BtnResetRecordBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetRecordBuffer.Click
		VaxExtendedOCX.ResetRecording()
	End Sub

	''' <summary>
	''' Private messages go only to ListPrivateChat, kept apart from the group chat list.
	''' </summary>
	Private Sub VaxExtendedOCX_OnWhisperTextEvent(ByVal sender As Object, ByVal e As AxVAXEXTENDEDOCXLib._DVaxExtendedOCXEvents_OnWhisperTextEventEvent) Handles VaxExtendedOCX.OnWhisperTextEvent
		ListPrivateChat.Items.Add(e.iP & ": " & e.textMsg)
	End Sub

	''' <summary>
	''' Maps slider steps back to device volume: step 4 sends 100, and step 10 sends the maximum
	''' of 250.
	''' </summary>
	Private Sub SliderSpkVol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderSpkVol.ValueChanged
		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.SetSpkVolume((SliderSpkVol.Value * 25))

		If ReturnStatus = False Then
			ErrorMessages()
		End If
	End Sub

	''' <summary>
	''' Uses the same 25-per-step scale as the speaker slider, so step 6 sets the microphone to
	''' 150.
	''' </summary>
	Private Sub SliderMicVol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderMicVol.ValueChanged

		Dim ReturnStatus As Object

		ReturnStatus = VaxExtendedOCX.SetMicVolume((SliderMicVol.Value * 25))

		If ReturnStatus = False Then
			ErrorMessages()
		End If
	End Sub
End Class
