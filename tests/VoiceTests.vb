''' <summary>
''' Drives MainForm instances through the FormTest helpers to check voice behaviour: the receive and
''' transmit pictures, muting and voice detection, the volume sliders, and recording saved as a WAV
''' file. Each test brings forms up with Online or Open, and Converse joins two of them. WaitFor
''' holds the test until a condition over the controls is met. SaveWave is shared by the recording
''' tests and reads back the header it checks.
''' </summary>
Public Class VoiceTests
	Inherits FormTest

	<Fact()> _
	Public Sub TrafficPicturesFollowTheConversation()
		Dim A As MainForm = Online(), B As MainForm = Online()
		' Before a conversation, only the idle B pictures show.
		WaitFor(Function() A.PicRxB.Visible And A.PicTxB.Visible And Not A.PicRx.Visible And Not A.PicTx.Visible)

		Converse(A, B)
		WaitFor(Function() A.PicRx.Visible And A.PicTx.Visible And Not A.PicRxB.Visible And Not A.PicTxB.Visible)

		A.BtnEndConversation.PerformClick()
		WaitFor(Function() A.PicRxB.Visible And A.PicTxB.Visible And Not A.PicRx.Visible And Not A.PicTx.Visible)
	End Sub

	<Fact()> _
	Public Sub MutedMicrophoneAndDetectionStopTheVoice()
		Dim A As MainForm = Online(), B As MainForm = Online()
		Converse(A, B)
		WaitFor(Function() A.PicTx.Visible And B.PicRx.Visible)

		A.CheckMuteMic.Checked = True
		' Muting stops only A's outgoing voice: A's transmit and B's receive go idle while A still
		' receives.
		WaitFor(Function() A.PicTxB.Visible And B.PicRxB.Visible)
		Assert.True(A.PicRx.Visible)

		A.CheckMuteMic.Checked = False
		WaitFor(Function() A.PicTx.Visible And B.PicRx.Visible)
		A.CheckBoxVAD.Checked = True
		WaitFor(Function() A.PicTxB.Visible And B.PicRxB.Visible)
		' Apart from at most one entry, muting and detection added nothing to Seen.
		Assert.Empty(Seen.Skip(1))
	End Sub

	<Fact()> _
	Public Sub SlidersSetTheVolumes()
		Dim A As MainForm = Online()
		Assert.Equal(10, A.SliderSpkVol.Value)

		A.SliderSpkVol.Value = 4
		A.SliderMicVol.Value = 6

		' The expected volumes are 25 per slider step: 4 × 25 = 100 and 6 × 25 = 150.
		Assert.Equal(100, A.VaxExtendedOCX.GetSpkVolume())
		Assert.Equal(150, A.VaxExtendedOCX.GetMicVolume())
	End Sub

	''' <summary>
	''' Saves the recording and checks the RIFF/WAVE header against it; gives the data length.
	''' </summary>
	Private Function SaveWave(ByVal Main As MainForm) As Integer
		Main.TxtSaveFileName.Text = Path.Combine(Path.GetTempPath(), "VoiceConferenceTest.wav")
		Main.BtnSaveToWave.PerformClick()
		Assert.Equal("Saved Successfully!", Seen.Last())
		Using Wave As New BinaryReader(File.OpenRead(Main.TxtSaveFileName.Text))
			Assert.Equal("RIFF", Wave.ReadChars(4))
			' The RIFF size counts everything after the first 8 bytes.
			Assert.Equal(Wave.BaseStream.Length - 8, Wave.ReadInt32())
			Assert.Equal("WAVEfmt ", Wave.ReadChars(8))
			' The 16-byte fmt chunk describes PCM, mono, 8000 Hz, 16000 bytes a second (8000 × 2),
			' 2-byte blocks and 16-bit samples.
			Assert.Equal({16, 1, 1, 8000, 16000, 2, 16}, {Wave.ReadInt32(), Wave.ReadInt16(), Wave.ReadInt16(), Wave.ReadInt32(), Wave.ReadInt32(), Wave.ReadInt16(), Wave.ReadInt16()})
			Assert.Equal("data", Wave.ReadChars(4))
			Dim Length As Integer = Wave.ReadInt32()
			' The header is 44 bytes, so the data runs to the end of the file.
			Assert.Equal(Wave.BaseStream.Length - 44, Length)
			Return Length
		End Using
	End Function

	<Fact()> _
	Public Sub RecordingSavesTheFramesRecorded()
		Dim A As MainForm = Online(), B As MainForm = Online()
		Converse(A, B)
		Dim Started As Date = Date.Now

		A.ChkStartRecording.Checked = True
		WaitFor(Function() Date.Now > Started.AddSeconds(1))
		A.ChkStartRecording.Checked = False
		Dim Length As Integer = SaveWave(A)

		' 1600 bytes is 800 16-bit samples, which is 0.1 s at 8000 Hz. About a second of recording
		' must give between 3 and 11 of these whole frames.
		Assert.InRange(Length, 1600 * 3, 1600 * 11)
		Assert.Equal(0, Length Mod 1600)
		WaitFor(Function() Date.Now > Started.AddSeconds(1.5))
		' Once recording is unchecked, the buffer stops growing.
		Assert.Equal(Length, SaveWave(A))
		A.BtnResetRecordBuffer.PerformClick()
		' After a reset the saved file is only the header.
		Assert.Equal(0, SaveWave(A))
	End Sub

	<Fact()> _
	Public Sub SaveWithoutNameCannotOpenTheFile()
		Dim A As MainForm = Open()

		A.BtnSaveToWave.PerformClick()

		Assert.Equal({"Cannot open the file."}, Seen)
	End Sub
End Class
