' Stand-in for the ActiveX voice control AxVAXEXTENDEDOCXLib.AxVaxExtendedOCX that MainForm hosts.
' The real control cannot be had here (no COM, no Windows, no sound device). This one holds the
' members and events MainForm uses, in the shapes it calls them. Its licence check knows no valid key.
Imports System.ComponentModel

Namespace AxVAXEXTENDEDOCXLib

	Public Class _DVaxExtendedOCXEvents_OnStatusEventEvent
		Public statusCode As Integer
		Public iP As String

		Public Sub New(ByVal statusCode As Integer, ByVal iP As String)
			Me.statusCode = statusCode
			Me.iP = iP
		End Sub
	End Class

	Public Class _DVaxExtendedOCXEvents_OnConnectionEventEvent
		Public iP As String
		Public port As Integer

		Public Sub New(ByVal iP As String, ByVal port As Integer)
			Me.iP = iP
			Me.port = port
		End Sub
	End Class

	Public Class _DVaxExtendedOCXEvents_OnAddConferenceEventEvent
		Public iP As String
		Public port As Integer

		Public Sub New(ByVal iP As String, ByVal port As Integer)
			Me.iP = iP
			Me.port = port
		End Sub
	End Class

	Public Class _DVaxExtendedOCXEvents_OnTextEventEvent
		Public iP As String
		Public textMsg As String

		Public Sub New(ByVal iP As String, ByVal textMsg As String)
			Me.iP = iP
			Me.textMsg = textMsg
		End Sub
	End Class

	Public Class _DVaxExtendedOCXEvents_OnWhisperTextEventEvent
		Public iP As String
		Public textMsg As String

		Public Sub New(ByVal iP As String, ByVal textMsg As String)
			Me.iP = iP
			Me.textMsg = textMsg
		End Sub
	End Class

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

		''' <summary>
		''' The designer hands in the saved control state; the stand-in keeps none.
		''' </summary>
		Public Property OcxState As AxHost.State

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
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
		''' The work behind the licence check: opening the listen port. Nothing in the product calls it.
		''' </summary>
		Private Function Listen(ByVal ListenPort As Integer, ByVal CryptoKey As String) As Boolean
			Return Fail(10)
		End Function

		Public Sub UnInitialize()
		End Sub

		Public Function EnableCryptography() As Boolean
			Return Fail(10)
		End Function

		Public Function Connect(ByVal IP As String, ByVal Port As Integer, ByVal Data As String, ByVal TimeOut As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Sub Disconnect()
		End Sub

		Public Function AcceptIncomingCall(ByVal IP As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function CancelIncomingCall(ByVal IP As String, ByVal Port As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function AddInConf(ByVal IP As String, ByVal Port As Integer, ByVal Data As String, ByVal TimeOut As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function AcceptAddInConf(ByVal IP As String, ByVal Port As Integer, ByVal TimeOut As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function CancelAddInConf(ByVal IP As String, ByVal Port As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function SendTextMsg(ByVal Text As String, ByVal Data As String) As Boolean
			Return Fail(10)
		End Function

		Public Function SendWhisperTextMsg(ByVal Text As String, ByVal IP As String, ByVal Port As Integer, ByVal Data As String) As Boolean
			Return Fail(10)
		End Function

		Public Function EnableBusyState() As Boolean
			Return Fail(10)
		End Function

		Public Function DisableBusyState() As Boolean
			Return Fail(10)
		End Function

		Public Function EnableNotAvailableState() As Boolean
			Return Fail(10)
		End Function

		Public Function DisableNotAvailableState() As Boolean
			Return Fail(10)
		End Function

		Public Function MuteSpk(ByVal Mute As Boolean) As Boolean
			Return Fail(10)
		End Function

		Public Function MuteMic(ByVal Mute As Boolean) As Boolean
			Return Fail(10)
		End Function

		Public Function GetSpkVolume() As Integer
			Return Fail(10)
		End Function

		Public Function GetMicVolume() As Integer
			Return Fail(10)
		End Function

		Public Function SetSpkVolume(ByVal Volume As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function SetMicVolume(ByVal Volume As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function EnableMicBoost() As Boolean
			Return Fail(10)
		End Function

		Public Function DisableMicBoost() As Boolean
			Return Fail(10)
		End Function

		Public Function EnableVoiceActivityDetection(ByVal Threshold As Integer, ByVal HangOverFrames As Integer) As Boolean
			Return Fail(10)
		End Function

		Public Function DisableVoiceActivityDetection() As Boolean
			Return Fail(10)
		End Function

		Public Function GetInBoundDataRate() As Integer
			Return 0
		End Function

		Public Function GetOutBoundDataRate() As Integer
			Return 0
		End Function

		Public Function StartRecording() As Boolean
			Return Fail(10)
		End Function

		Public Function StopRecording() As Boolean
			Return Fail(10)
		End Function

		Public Function ResetRecording() As Boolean
			Return Fail(10)
		End Function

		Public Function SaveRecordingToWaveFile(ByVal FileName As String) As Boolean
			Return Fail(10)
		End Function
	End Class

End Namespace
