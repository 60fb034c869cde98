Public Class ConferenceTests
	Inherits FormTest

	Private Const Connected As String = "Successfully connected to Person [IP: 127.0.0.1], you may start conversation now."

	<Fact()> _
	Public Sub AcceptedCallListsBothSides()
		Dim A As MainForm = Online(), B As MainForm = Online()

		Converse(A, B)

		Assert.Equal({"Do you want to accept?"}, Seen)
		For Each Side As MainForm In {A, B}
			Assert.Equal(Connected, Side.EditStatus.Text)
			Assert.Equal({"127.0.0.1"}, Side.ListMembers.Items.Cast(Of String)())
			Assert.Equal({"127.0.0.1"}, Side.ComboPrivateIP.Items.Cast(Of String)())
		Next
	End Sub

	<Fact()> _
	Public Sub RejectedCallShowsRejection()
		Dim A As MainForm = Online(), B As MainForm = Online()
		' This No answers B's incoming-call box; a "57" reply from B ends A's unanswered CALL with
		' status 57.
		Answers.Enqueue(DialogResult.No)

		Reach(A, B.TxtListenPort.Text, A.BtnStartConversation)

		WaitFor(Function() A.EditStatus.Text = "Conversation request is rejected by the other party.")
		Assert.Empty(A.ListMembers.Items)
		Assert.Empty(B.ListMembers.Items)
	End Sub

	<Fact()> _
	Public Sub BusyAndUnavailableRefuseUntilCleared()
		Dim A As MainForm = Online(), B As MainForm = Online()

		' A busy copy answers CALL with "55" before the request reaches Pending, so B raises no
		' connection event and shows no box.
		B.ChkBusyState.Checked = True
		Reach(A, B.TxtListenPort.Text, A.BtnStartConversation)
		WaitFor(Function() A.EditStatus.Text = "Person to which you are trying to connect is busy")

		B.ChkBusyState.Checked = False
		B.ChkUnavailable.Checked = True
		Reach(A, B.TxtListenPort.Text, A.BtnStartConversation)
		WaitFor(Function() A.EditStatus.Text = "Person to which you are trying to connect is not available")

		B.ChkUnavailable.Checked = False
		Converse(A, B)
		' The unavailable refusal, sent as "56", also shows no box, so only the accept box of the
		' final call is seen.
		Assert.Empty(Seen.Skip(1))
	End Sub

	<Fact()> _
	Public Sub GroupTextGoesBothWaysAndEmptyTextIsIgnored()
		Dim A As MainForm = Online(), B As MainForm = Online()
		Converse(A, B)

		' The box is still empty, and the wait for a single item at B shows that this click sent
		' nothing.
		A.BtnSendText.PerformClick()
		A.EditTextSend.Text = "hello"
		A.BtnSendText.PerformClick()
		WaitFor(Function() B.ListReceiveMsg.Items.Count = 1)
		B.EditTextSend.Text = "hi"
		B.BtnSendText.PerformClick()

		WaitFor(Function() A.ListReceiveMsg.Items.Count = 2 And B.ListReceiveMsg.Items.Count = 2)
		Assert.Equal({"You: hello", "127.0.0.1: hi"}, A.ListReceiveMsg.Items.Cast(Of String)())
		Assert.Equal({"127.0.0.1: hello", "You: hi"}, B.ListReceiveMsg.Items.Cast(Of String)())
		Assert.Equal("", A.EditTextSend.Text)
	End Sub

	<Fact()> _
	Public Sub AddedMemberJoinsEveryList()
		Dim A As MainForm = Online(), B As MainForm = Online(), C As MainForm = Online()
		Converse(A, B)

		' On C's OK, A sends C a MEMBERS list naming B, and C dials B with JOIN; both ends of that
		' link join with status 60.
		Add(A, B, C)

		' Seen(0) is B's box from Converse.
		Assert.Equal("Add Conference Request: Do you want to accept?", Seen(1))
		Assert.Equal("Successfully Added Person [IP: 127.0.0.1] in the conversation.", A.EditStatus.Text)
		Assert.Equal("Successfully Added Person [IP: 127.0.0.1] in the conversation.", B.EditStatus.Text)
	End Sub

	<Fact()> _
	Public Sub PrivateTextReachesOnlyThatMember()
		Dim A As MainForm = Online(), B As MainForm = Online(), C As MainForm = Online()
		Converse(A, B)
		Add(A, B, C)

		A.ComboPrivateIP.SelectedIndex = 0
		A.TextPrivatePort.Text = C.TxtListenPort.Text
		A.TextPrivateText.Text = "psst"
		A.BtnSendPrivate.PerformClick()
		A.EditTextSend.Text = "all"
		A.BtnSendText.PerformClick()

		WaitFor(Function() B.ListReceiveMsg.Items.Count = 1 And C.ListReceiveMsg.Items.Count = 1)
		Assert.Equal({"127.0.0.1: psst"}, C.ListPrivateChat.Items.Cast(Of String)())
		Assert.Empty(B.ListPrivateChat.Items)
		Assert.Equal({"You: psst"}, A.ListPrivateChat.Items.Cast(Of String)())
	End Sub

	<Fact()> _
	Public Sub EndConversationClosesItForTheOther()
		Dim A As MainForm = Online(), B As MainForm = Online()
		Converse(A, B)

		' Disconnect sends BYE, and B raises status 54 and drops A.
		A.BtnEndConversation.PerformClick()

		WaitFor(Function() B.EditStatus.Text = "Conversation closed by the Person [IP: 127.0.0.1]")
		Assert.Empty(B.ListMembers.Items)
		Assert.Empty(B.ComboPrivateIP.Items)
		Assert.Empty(A.ListMembers.Items)
		Assert.Equal("", A.EditStatus.Text)
	End Sub

	<Fact()> _
	Public Sub OfflineLosesTheConnectionAtThePeer()
		Dim A As MainForm = Online(), B As MainForm = Online()
		Converse(A, B)

		' Going offline closes without BYE, so B's reader hits the end and Lost raises status 52.
		A.BtnOffline.PerformClick()

		WaitFor(Function() B.EditStatus.Text = "Connection lost to Person [IP: 127.0.0.1]")
		Assert.Empty(B.ListMembers.Items)
		Reach(A, B.TxtListenPort.Text, A.BtnStartConversation)
		Assert.Equal("You are not online, please click the 'Online' button.", Seen.Last())
	End Sub

	<Fact()> _
	Public Sub FailuresShowTheirMessages()
		Dim A As MainForm = Online(), B As MainForm = Online(), C As MainForm = Online()

		' Dial to port 1 is expected to fail, so Lost ends A's CALL with status 50.
		Reach(A, "1", A.BtnStartConversation)
		WaitFor(Function() A.EditStatus.Text = "Failed to connect to Person [IP: 127.0.0.1]")

		Converse(A, B)
		' A already has a member, so Connect refuses with 24.
		Reach(A, C.TxtListenPort.Text, A.BtnStartConversation)
		A.TextPrivatePort.Text = C.TxtListenPort.Text
		A.TextPrivateText.Text = "psst"
		' C is not among A's members, so the whisper fails with 22.
		A.BtnSendPrivate.PerformClick()

		Assert.Equal({"You are already in the conversation, please disconnect it first.", "Person is not in the conversation."}, Seen.Skip(1))
		Assert.Equal("psst", A.TextPrivateText.Text)
	End Sub

	<Fact()> _
	Public Sub EncryptedTextIsDroppedWithoutCryptography()
		Dim A As MainForm = Online(), B As MainForm = Online(Cryptography:=False)
		Converse(A, B)

		A.EditTextSend.Text = "secret"
		' The text goes out flagged as encrypted; B raises status 63 and returns before any text
		' event.
		A.BtnSendText.PerformClick()

		WaitFor(Function() B.EditStatus.Text = "Receiving Encrypted Data, enable the Cryptography.")
		Assert.Empty(B.ListReceiveMsg.Items)
	End Sub
End Class
