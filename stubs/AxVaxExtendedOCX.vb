' Stand-in for the ActiveX voice control AxVAXEXTENDEDOCXLib.AxVaxExtendedOCX that MainForm hosts.
' The real control cannot be had here (no COM, no Windows, no sound device). This one holds the
' members and events MainForm uses, in the shapes it calls them. Its licence check knows no valid key.

Namespace AxVAXEXTENDEDOCXLib

	Public Class _DVaxExtendedOCXEvents_OnStatusEventEvent
		Public statusCode As Integer
		Public iP As String
	End Class

	Public Class _DVaxExtendedOCXEvents_OnConnectionEventEvent
		Public iP As String
		Public port As Integer
	End Class

	Public Class _DVaxExtendedOCXEvents_OnAddConferenceEventEvent
		Inherits _DVaxExtendedOCXEvents_OnConnectionEventEvent
	End Class

	Public Class _DVaxExtendedOCXEvents_OnTextEventEvent
		Public iP As String
		Public textMsg As String
	End Class

	Public Class _DVaxExtendedOCXEvents_OnWhisperTextEventEvent
		Inherits _DVaxExtendedOCXEvents_OnTextEventEvent
	End Class

	''' <summary>
	''' A TCP connection to another copy. IP is how this side names the peer and Port is the peer's
	''' listen port, which each of its messages tells. Kind is the request this side sent or got.
	''' </summary>
	Friend Class Peer
		Public Client As TcpClient
		Public IP As String
		Public Port As Integer
		Public Kind As String
		Public Deadline As Date
		Public Closed As Boolean
	End Class

	''' <summary>
	''' Copies reach each other over plain TCP: one listener on the listen port and one connection a
	''' peer. A message is its kind, the sender's listen port, whether the payload is encrypted, and
	''' the payload. Socket threads only queue work, and the Pump timer does it and raises the events
	''' on the thread that created the control.
	''' </summary>
	Public Class AxVaxExtendedOCX
		Inherits Control
		Implements ISupportInitialize

		Public Event OnStatusEvent(ByVal sender As Object, ByVal e As _DVaxExtendedOCXEvents_OnStatusEventEvent)
		Public Event OnConnectionEvent(ByVal sender As Object, ByVal e As _DVaxExtendedOCXEvents_OnConnectionEventEvent)
		Public Event OnAddConferenceEvent(ByVal sender As Object, ByVal e As _DVaxExtendedOCXEvents_OnAddConferenceEventEvent)
		Public Event OnTextEvent(ByVal sender As Object, ByVal e As _DVaxExtendedOCXEvents_OnTextEventEvent)
		Public Event OnWhisperTextEvent(ByVal sender As Object, ByVal e As _DVaxExtendedOCXEvents_OnWhisperTextEventEvent)

		Private LicenceKey As String
		Private LastError As Integer
		Private Listener As TcpListener
		Private ListenPort As Integer
		Private CryptoKey As String
		Private CryptographyOn As Boolean
		Private Busy As Boolean
		Private NotAvailable As Boolean
		''' <summary>The call or add this side asked and that has no answer yet.</summary>
		Private Asking As Peer
		Private ReadOnly Peers As New List(Of Peer)
		Private ReadOnly Members As New List(Of Peer)
		''' <summary>Calls and adds from others that wait for this side's answer.</summary>
		Private ReadOnly Pending As New List(Of Peer)
		Private ReadOnly Inbox As New ConcurrentQueue(Of Action)
		Private WithEvents Pump As New Timer With {.Interval = 20, .Enabled = True}
		Private WithEvents Frames As New Timer With {.Interval = 100, .Enabled = True}
		''' <summary>Device volumes, 0 to 255.</summary>
		Private SpkVolume As Integer = 255
		Private MicVolume As Integer = 255
		Private SpkMuted As Boolean
		Private MicMuted As Boolean
		Private MicBoost As Boolean
		Private Detecting As Boolean
		Private VoiceThreshold As Integer
		''' <summary>Frames that reached the speaker since the last microphone frame.</summary>
		Private ReadOnly Played As New List(Of Short())
		Private Recording As Boolean
		''' <summary>The recorded PCM samples, 8000 Hz, 16-bit, mono.</summary>
		Private ReadOnly Recorded As New MemoryStream()
		''' <summary>When and how many bytes came in and went out, for the data rates.</summary>
		Private ReadOnly InBound As New List(Of KeyValuePair(Of Date, Integer))
		Private ReadOnly OutBound As New List(Of KeyValuePair(Of Date, Integer))

		''' <summary>
		''' The designer hands in the saved control state; the stand-in keeps none.
		''' </summary>
		Public Property OcxState As AxHost.State

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

		Protected Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				Pump.Dispose()
				Frames.Dispose()
				UnInitialize()
			End If
			MyBase.Dispose(disposing)
		End Sub

		''' <summary>
		''' Records the code of a failure for GetVaxObjectError and returns False.
		''' </summary>
		Private Function Fail(ByVal ErrorCode As Integer) As Boolean
			LastError = ErrorCode
			Return False
		End Function

		Public Function GetVaxObjectError() As Integer
			Return LastError
		End Function

		Public Sub SetLicenceKey(ByVal Key As String)
			LicenceKey = Key
		End Sub

		''' <summary>
		''' The licence check: no key is valid for the stand-in, so it always refuses with 17 and
		''' never reaches Listen.
		''' </summary>
		Public Function Initialize(ByVal ListenPort As Integer, ByVal CryptoKey As String) As Boolean
			Return Fail(17)
		End Function

		''' <summary>
		''' The work behind the licence check: opens the listener on all addresses and keeps the
		''' crypto key. Nothing in the product calls it.
		''' </summary>
		Private Function Listen(ByVal ListenPort As Integer, ByVal CryptoKey As String) As Boolean
			Try
				Listener = New TcpListener(IPAddress.Any, ListenPort)
				Listener.Start()
			Catch ex As SocketException
				Listener = Nothing
				Return Fail(13)
			End Try
			Me.ListenPort = ListenPort
			Me.CryptoKey = CryptoKey
			Dim Incoming As TcpListener = Listener
			Run(Sub() AcceptPeers(Incoming))
			Return True
		End Function

		Private Sub AcceptPeers(ByVal Incoming As TcpListener)
			Try
				Do
					Dim Peer As New Peer With {.Client = Incoming.AcceptTcpClient()}
					Peer.IP = CType(Peer.Client.Client.RemoteEndPoint, IPEndPoint).Address.ToString()
					Post(Sub() Peers.Add(Peer))
					Run(Sub() Receive(Peer))
				Loop
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Closes the listener and every connection without a word, so that members see the
		''' connection lost, and forgets members and requests.
		''' </summary>
		Public Sub UnInitialize()
			If Listener IsNot Nothing Then
				Listener.Stop()
				Listener = Nothing
			End If
			For Each Peer As Peer In Peers.ToArray()
				Close(Peer)
			Next
			Members.Clear()
			Pending.Clear()
			Asking = Nothing
		End Sub

		Public Function EnableCryptography() As Boolean
			If String.IsNullOrEmpty(CryptoKey) Then
				Return Fail(26)
			End If
			CryptographyOn = True
			Return True
		End Function

		Public Function Connect(ByVal IP As String, ByVal Port As Integer, ByVal Data As String, ByVal TimeOut As Integer) As Boolean
			If Listener Is Nothing Then
				Return Fail(10)
			End If
			If Members.Count > 0 Then
				Return Fail(24)
			End If
			If Asking IsNot Nothing Then
				Return Fail(25)
			End If
			Ask(IP, Port, "CALL", TimeOut)
			RaiseStatus(51, IP)
			Return True
		End Function

		''' <summary>
		''' Tells every member goodbye and forgets them and any request, asked or pending.
		''' </summary>
		Public Sub Disconnect()
			For Each Peer As Peer In Members
				Send(Peer, "BYE")
			Next
			For Each Peer As Peer In Members.Concat(Pending).Concat({Asking}).ToArray()
				Close(Peer)
			Next
			Members.Clear()
			Pending.Clear()
			Asking = Nothing
		End Sub

		Public Function AcceptIncomingCall(ByVal IP As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
			Return Answer(IP, Port, "CALL", "OK", 53)
		End Function

		Public Function CancelIncomingCall(ByVal IP As String, ByVal Port As Integer) As Boolean
			Return Answer(IP, Port, "CALL", "57", 0)
		End Function

		Public Function AddInConf(ByVal IP As String, ByVal Port As Integer, ByVal Data As String, ByVal TimeOut As Integer) As Boolean
			If Listener Is Nothing Then
				Return Fail(10)
			End If
			If Asking IsNot Nothing Then
				Return Fail(20)
			End If
			If Find(Members, IP, Port) IsNot Nothing Then
				Return Fail(21)
			End If
			Ask(IP, Port, "ADD", TimeOut)
			RaiseStatus(59, IP)
			Return True
		End Function

		Public Function AcceptAddInConf(ByVal IP As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
			Return Answer(IP, Port, "ADD", "OK", 60)
		End Function

		Public Function CancelAddInConf(ByVal IP As String, ByVal Port As Integer) As Boolean
			Return Answer(IP, Port, "ADD", "61", 0)
		End Function

		Public Function SendTextMsg(ByVal Text As String, ByVal Data As String) As Boolean
			If Listener Is Nothing Then
				Return Fail(10)
			End If
			If Members.Count = 0 Then
				Return Fail(22)
			End If
			For Each Peer As Peer In Members
				Send(Peer, "TEXT", Encoding.UTF8.GetBytes(Text), True)
			Next
			Return True
		End Function

		Public Function SendWhisperTextMsg(ByVal Text As String, ByVal IP As String, ByVal Port As Integer, ByVal Data As String) As Boolean
			If Listener Is Nothing Then
				Return Fail(10)
			End If
			Dim Peer As Peer = Find(Members, IP, Port)
			If Peer Is Nothing Then
				Return Fail(22)
			End If
			Send(Peer, "WHISPER", Encoding.UTF8.GetBytes(Text), True)
			Return True
		End Function

		Public Function EnableBusyState() As Boolean
			Busy = True
			Return True
		End Function

		Public Function DisableBusyState() As Boolean
			Busy = False
			Return True
		End Function

		Public Function EnableNotAvailableState() As Boolean
			NotAvailable = True
			Return True
		End Function

		Public Function DisableNotAvailableState() As Boolean
			NotAvailable = False
			Return True
		End Function

		Public Function MuteSpk(ByVal Mute As Boolean) As Boolean
			SpkMuted = Mute
			Return True
		End Function

		Public Function MuteMic(ByVal Mute As Boolean) As Boolean
			MicMuted = Mute
			Return True
		End Function

		Public Function GetSpkVolume() As Integer
			Return SpkVolume
		End Function

		Public Function GetMicVolume() As Integer
			Return MicVolume
		End Function

		Public Function SetSpkVolume(ByVal Volume As Integer) As Boolean
			SpkVolume = Volume
			Return True
		End Function

		Public Function SetMicVolume(ByVal Volume As Integer) As Boolean
			MicVolume = Volume
			Return True
		End Function

		Public Function EnableMicBoost() As Boolean
			MicBoost = True
			Return True
		End Function

		Public Function DisableMicBoost() As Boolean
			MicBoost = False
			Return True
		End Function

		''' <summary>
		''' A frame holds voice when its mean absolute sample reaches Threshold. The stand-in takes
		''' the second argument but does not use it.
		''' </summary>
		Public Function EnableVoiceActivityDetection(ByVal Threshold As Integer, ByVal HangOver As Integer) As Boolean
			VoiceThreshold = Threshold
			Detecting = True
			Return True
		End Function

		Public Function DisableVoiceActivityDetection() As Boolean
			Detecting = False
			Return True
		End Function

		Public Function GetInBoundDataRate() As Integer
			Return Rate(InBound)
		End Function

		Public Function GetOutBoundDataRate() As Integer
			Return Rate(OutBound)
		End Function

		Public Function StartRecording() As Boolean
			Recording = True
			Return True
		End Function

		Public Function StopRecording() As Boolean
			Recording = False
			Return True
		End Function

		Public Function ResetRecording() As Boolean
			Recorded.SetLength(0)
			Return True
		End Function

		''' <summary>
		''' Writes the recording as a RIFF/WAVE file: PCM, 8000 Hz, 16-bit, mono.
		''' </summary>
		Public Function SaveRecordingToWaveFile(ByVal FileName As String) As Boolean
			Try
				Using Wave As New BinaryWriter(File.Create(FileName))
					Wave.Write(Encoding.ASCII.GetBytes("RIFF"))
					Wave.Write(CInt(36 + Recorded.Length))
					Wave.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
					Wave.Write(16)
					Wave.Write(CShort(1))
					Wave.Write(CShort(1))
					Wave.Write(8000)
					Wave.Write(16000)
					Wave.Write(CShort(2))
					Wave.Write(CShort(16))
					Wave.Write(Encoding.ASCII.GetBytes("data"))
					Wave.Write(CInt(Recorded.Length))
					Recorded.WriteTo(Wave.BaseStream)
				End Using
			Catch ex As Exception
				Return Fail(19)
			End Try
			Return True
		End Function

		''' <summary>
		''' Bytes counted in the last second.
		''' </summary>
		Private Function Rate(ByVal Traffic As List(Of KeyValuePair(Of Date, Integer))) As Integer
			Traffic.RemoveAll(Function(Entry) Entry.Key < Date.Now.AddSeconds(-1))
			Return Traffic.Sum(Function(Entry) Entry.Value)
		End Function

		''' <summary>
		''' The microphone stand-in: there is no sound device, so each 100 ms frame (800 samples) is
		''' silence, scaled as a real one would be by the microphone volume and the boost.
		''' </summary>
		Private Function Microphone() As Short()
			Dim Frame(799) As Short
			For Index As Integer = 0 To Frame.Length - 1
				Frame(Index) = Clip(Frame(Index) * MicVolume / 255 * If(MicBoost, 2, 1))
			Next
			Return Frame
		End Function

		Private Function Clip(ByVal Sample As Double) As Short
			Return Math.Max(Short.MinValue, Math.Min(Short.MaxValue, Sample))
		End Function

		''' <summary>
		''' Every 100 ms while listening: sends a microphone frame to every member unless the
		''' microphone is muted or detection finds no voice in it, and adds the frame, mixed with the
		''' frames played since the last one, to the recording. The speaker stand-in plays nothing.
		''' </summary>
		Private Sub Frames_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Frames.Tick
			If Listener Is Nothing Then
				Return
			End If
			Dim Frame As Short() = Microphone()
			If Not MicMuted And (Not Detecting OrElse Frame.Average(Function(Sample) Math.Abs(CInt(Sample))) >= VoiceThreshold) Then
				Dim Voice As Byte() = ToBytes(Frame)
				For Each Peer As Peer In Members
					Send(Peer, "VOICE", Voice, True)
				Next
			End If
			If Recording Then
				For Each Other As Short() In Played
					For Index As Integer = 0 To Frame.Length - 1
						Frame(Index) = Clip(CInt(Frame(Index)) + Other(Index))
					Next
				Next
				Recorded.Write(ToBytes(Frame), 0, Frame.Length * 2)
			End If
			Played.Clear()
		End Sub

		Private Function ToBytes(ByVal Frame As Short()) As Byte()
			Dim Bytes(Frame.Length * 2 - 1) As Byte
			Buffer.BlockCopy(Frame, 0, Bytes, 0, Bytes.Length)
			Return Bytes
		End Function

		Private Sub RaiseStatus(ByVal StatusCode As Integer, ByVal IP As String)
			RaiseEvent OnStatusEvent(Me, New _DVaxExtendedOCXEvents_OnStatusEventEvent With {.statusCode = StatusCode, .iP = IP})
		End Sub

		Private Function Find(ByVal List As List(Of Peer), ByVal IP As String, ByVal Port As Integer) As Peer
			Return List.Find(Function(Peer) Peer.IP = IP And Peer.Port = Port)
		End Function

		''' <summary>
		''' Sends a call or add request to IP and Port and waits TimeOut seconds for the answer.
		''' </summary>
		Private Sub Ask(ByVal IP As String, ByVal Port As Integer, ByVal Kind As String, ByVal TimeOut As Integer)
			Asking = Dial(IP, Port, Kind)
			Asking.Deadline = Date.Now.AddSeconds(TimeOut)
		End Sub

		''' <summary>
		''' Connects to IP and Port in the background; once connected, it sends Kind.
		''' </summary>
		Private Function Dial(ByVal IP As String, ByVal Port As Integer, ByVal Kind As String) As Peer
			Dim Peer As New Peer With {.IP = IP, .Port = Port, .Kind = Kind}
			Peers.Add(Peer)
			Run(Sub()
					Try
						Peer.Client = New TcpClient(IP, Port)
					Catch ex As SocketException
						Post(Sub() Lost(Peer))
						Return
					End Try
					Post(Sub() Opened(Peer))
				End Sub)
			Return Peer
		End Function

		Private Sub Opened(ByVal Peer As Peer)
			If Peer.Closed Then
				Peer.Client.Close()
				Return
			End If
			Run(Sub() Receive(Peer))
			Send(Peer, Peer.Kind)
			If Peer.Kind = "JOIN" Then
				Join(Peer, 60)
			End If
		End Sub

		''' <summary>
		''' Answers a pending call or add: "OK" makes the asker a member, a status code refuses.
		''' </summary>
		Private Function Answer(ByVal IP As String, ByVal Port As Integer, ByVal Kind As String, ByVal Reply As String, ByVal StatusCode As Integer) As Boolean
			If Listener Is Nothing Then
				Return Fail(10)
			End If
			Dim Peer As Peer = Pending.Find(Function(P) P.IP = IP And P.Port = Port And P.Kind = Kind)
			If Peer Is Nothing Then
				Return Fail(16)
			End If
			Pending.Remove(Peer)
			Send(Peer, Reply)
			If Reply = "OK" Then
				Join(Peer, StatusCode)
			End If
			Return True
		End Function

		Private Sub Join(ByVal Peer As Peer, ByVal StatusCode As Integer)
			Members.Add(Peer)
			RaiseStatus(StatusCode, Peer.IP)
		End Sub

		''' <summary>
		''' Shuts this side's half of the connection: the peer reads what was sent, then the end. The
		''' socket itself is closed by Receive once the peer closes its half too.
		''' </summary>
		Private Sub Close(ByVal Peer As Peer)
			If Peer Is Nothing Then
				Return
			End If
			Peer.Closed = True
			Peers.Remove(Peer)
			Try
				Peer.Client.Client.Shutdown(SocketShutdown.Send)
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' A connection ended or could not be made: an unanswered request fails, and a member is
		''' lost. Nothing is said for a connection this side closed itself.
		''' </summary>
		Private Sub Lost(ByVal Peer As Peer)
			If Peer.Closed Then
				Return
			End If
			Close(Peer)
			Pending.Remove(Peer)
			If Peer Is Asking Then
				Asking = Nothing
				RaiseStatus(If(Peer.Kind = "CALL", 50, 62), Peer.IP)
			ElseIf Members.Remove(Peer) Then
				RaiseStatus(52, Peer.IP)
			End If
		End Sub

		Private Sub Send(ByVal Peer As Peer, ByVal Kind As String, Optional ByVal Payload As Byte() = Nothing, Optional ByVal Secret As Boolean = False)
			Dim Encrypted As Boolean = Secret And CryptographyOn
			If Encrypted Then
				Payload = Cipher(Payload, True)
			End If
			If Payload Is Nothing Then
				Payload = {}
			End If
			Dim Message As New MemoryStream()
			Dim Writer As New BinaryWriter(Message)
			Writer.Write(Kind)
			Writer.Write(ListenPort)
			Writer.Write(Encrypted)
			Writer.Write(Payload.Length)
			Writer.Write(Payload)
			Try
				Peer.Client.GetStream().Write(Message.GetBuffer(), 0, Message.Length)
				OutBound.Add(New KeyValuePair(Of Date, Integer)(Date.Now, Message.Length))
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Reads a peer's messages on a socket thread and queues each for the Pump.
		''' </summary>
		Private Sub Receive(ByVal Peer As Peer)
			Try
				Dim Reader As New BinaryReader(Peer.Client.GetStream())
				Do
					Dim Kind As String = Reader.ReadString()
					Dim Port As Integer = Reader.ReadInt32()
					Dim Encrypted As Boolean = Reader.ReadBoolean()
					Dim Payload As Byte() = Reader.ReadBytes(Reader.ReadInt32())
					Post(Sub() Deliver(Peer, Kind, Port, Encrypted, Payload))
				Loop
			Catch ex As Exception
			End Try
			Peer.Client.Close()
			Post(Sub() Lost(Peer))
		End Sub

		Private Sub Deliver(ByVal Peer As Peer, ByVal Kind As String, ByVal Port As Integer, ByVal Encrypted As Boolean, ByVal Payload As Byte())
			InBound.Add(New KeyValuePair(Of Date, Integer)(Date.Now, Kind.Length + 10 + Payload.Length))
			If Peer.Closed Then
				Return
			End If
			Peer.Port = Port
			If Encrypted Then
				If Not CryptographyOn Then
					RaiseStatus(63, Peer.IP)
					Return
				End If
				Payload = Cipher(Payload, False)
			End If

			Select Case Kind
				Case "CALL", "ADD"
					If Busy Then
						Send(Peer, "55")
					ElseIf NotAvailable Then
						Send(Peer, "56")
					ElseIf Members.Count > 0 Then
						Send(Peer, "58")
					Else
						Peer.Kind = Kind
						Pending.Add(Peer)
						If Kind = "CALL" Then
							RaiseEvent OnConnectionEvent(Me, New _DVaxExtendedOCXEvents_OnConnectionEventEvent With {.iP = Peer.IP, .port = Port})
						Else
							RaiseEvent OnAddConferenceEvent(Me, New _DVaxExtendedOCXEvents_OnAddConferenceEventEvent With {.iP = Peer.IP, .port = Port})
						End If
					End If
				Case "55", "56", "57", "58", "61"
					If Peer Is Asking Then
						Asking = Nothing
						Close(Peer)
						RaiseStatus(CInt(Kind), Peer.IP)
					End If
				Case "OK"
					If Peer Is Asking Then
						Asking = Nothing
						If Peer.Kind = "ADD" And Members.Count > 0 Then
							' The new member joins every other member of this conference.
							Send(Peer, "MEMBERS", Encoding.UTF8.GetBytes(String.Join(";", Members.Select(Function(P) P.IP & " " & P.Port))))
						End If
						Join(Peer, If(Peer.Kind = "CALL", 53, 60))
					End If
				Case "MEMBERS"
					For Each Member As String In Encoding.UTF8.GetString(Payload).Split(";"c)
						Dial(Member.Split(" "c)(0), CInt(Member.Split(" "c)(1)), "JOIN")
					Next
				Case "JOIN"
					Join(Peer, 60)
				Case "BYE"
					Close(Peer)
					Members.Remove(Peer)
					RaiseStatus(54, Peer.IP)
				Case "TEXT"
					RaiseEvent OnTextEvent(Me, New _DVaxExtendedOCXEvents_OnTextEventEvent With {.iP = Peer.IP, .textMsg = Encoding.UTF8.GetString(Payload)})
				Case "WHISPER"
					RaiseEvent OnWhisperTextEvent(Me, New _DVaxExtendedOCXEvents_OnWhisperTextEventEvent With {.iP = Peer.IP, .textMsg = Encoding.UTF8.GetString(Payload)})
				Case "VOICE"
					If Not SpkMuted Then
						Dim Frame(Payload.Length \ 2 - 1) As Short
						Buffer.BlockCopy(Payload, 0, Frame, 0, Payload.Length)
						Played.Add(Frame)
					End If
			End Select
		End Sub

		''' <summary>
		''' AES keyed with the SHA-256 hash of the crypto key. Encrypting puts a fresh IV before the
		''' data, and decrypting takes it from there.
		''' </summary>
		Private Function Cipher(ByVal Data As Byte(), ByVal Encrypt As Boolean) As Byte()
			Using Engine As Aes = Aes.Create(), Hash As SHA256 = SHA256.Create()
				Engine.Key = Hash.ComputeHash(Encoding.UTF8.GetBytes(CryptoKey))
				If Encrypt Then
					Return Engine.IV.Concat(Engine.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length)).ToArray()
				End If
				Engine.IV = Data.Take(16).ToArray()
				Return Engine.CreateDecryptor().TransformFinalBlock(Data, 16, Data.Length - 16)
			End Using
		End Function

		Private Sub Run(ByVal Work As Threading.ThreadStart)
			Dim Worker As New Threading.Thread(Work)
			Worker.IsBackground = True
			Worker.Start()
		End Sub

		Private Sub Post(ByVal Work As Action)
			Inbox.Enqueue(Work)
		End Sub

		Private Sub Pump_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Pump.Tick
			Dim Work As Action = Nothing
			Do While Inbox.TryDequeue(Work)
				Work()
			Loop
			If Asking IsNot Nothing AndAlso Date.Now > Asking.Deadline Then
				Lost(Asking)
			End If
		End Sub
	End Class

End Namespace
