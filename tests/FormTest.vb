''' <summary>
''' Opens MainForm copies as Main does and answers the message boxes they show. A timer on the
''' test's thread finds each open box among Application.OpenForms (under Mono a MessageBoxForm, whose
''' text sits in the private field msgbox_text), keeps its text in Seen and closes it with the next
''' queued answer, OK when none is queued.
''' </summary>
Public MustInherit Class FormTest
	Implements IDisposable

	Private Shared NextPort As Integer = 34550
	Protected ReadOnly Seen As New List(Of String)
	Protected ReadOnly Answers As New Queue(Of DialogResult)
	Private ReadOnly Answered As New List(Of Form)
	Private ReadOnly Opened As New List(Of MainForm)
	Private WithEvents Watch As New Timer With {.Interval = 50, .Enabled = True}

	Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
		For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
			If Box.GetType().Name = "MessageBoxForm" And Not Answered.Contains(Box) Then
				Answered.Add(Box)
				Seen.Add(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
				Box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
			End If
		Next
	End Sub

	Protected Function Open() As MainForm
		Dim Main As New MainForm()
		Opened.Add(Main)
		Main.Show()
		Return Main
	End Function

	''' <summary>
	''' Opens a copy and puts it online behind the licence check, as BtnOnline_Click does after
	''' Initialize: the private Listen on a port of its own, then cryptography and the sliders.
	''' </summary>
	Protected Function Online(Optional ByVal Cryptography As Boolean = True) As MainForm
		Dim Main As MainForm = Open()
		NextPort += 1
		Main.TxtListenPort.Text = NextPort
		Dim Listen As MethodInfo = GetType(AxVaxExtendedOCX).GetMethod("Listen", BindingFlags.NonPublic Or BindingFlags.Instance)
		Assert.True(Listen.Invoke(Main.VaxExtendedOCX, {NextPort, "CRYPTO-KEY-PLACEHOLDER"}))
		If Cryptography Then
			Assert.True(Main.VaxExtendedOCX.EnableCryptography())
		End If
		Main.SliderSpkVol.Value = Main.VaxExtendedOCX.GetSpkVolume() / 25
		Main.SliderMicVol.Value = Main.VaxExtendedOCX.GetMicVolume() / 25
		Return Main
	End Function

	''' <summary>
	''' Types the other copy's address into From and clicks Button (start or add).
	''' </summary>
	Protected Sub Reach(ByVal From As MainForm, ByVal Port As String, ByVal Button As Button)
		From.ComboRemoteIP.Text = "127.0.0.1"
		From.TxtRemotPort.Text = Port
		Button.PerformClick()
	End Sub

	''' <summary>
	''' A calls B, B accepts, and both wait until each lists the other.
	''' </summary>
	Protected Sub Converse(ByVal A As MainForm, ByVal B As MainForm)
		Answers.Enqueue(DialogResult.Yes)
		Reach(A, B.TxtListenPort.Text, A.BtnStartConversation)
		WaitFor(Function() A.ListMembers.Items.Count = 1 And B.ListMembers.Items.Count = 1)
	End Sub

	''' <summary>
	''' A, in a conversation with B, adds C; C accepts, and all wait until each lists the two others.
	''' </summary>
	Protected Sub Add(ByVal A As MainForm, ByVal B As MainForm, ByVal C As MainForm)
		Answers.Enqueue(DialogResult.Yes)
		Reach(A, C.TxtListenPort.Text, A.BtnAddConversation)
		WaitFor(Function() {A, B, C}.All(Function(Side) Side.ListMembers.Items.Count = 2))
	End Sub

	''' <summary>
	''' Pumps messages until the condition holds, and fails the test when ten seconds pass first.
	''' </summary>
	Protected Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
		Dim Deadline As Date = Date.Now.AddSeconds(10)
		Do Until Condition()
			Assert.True(Date.Now < Deadline, "timed out")
			Application.DoEvents()
			Threading.Thread.Sleep(10)
		Loop
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		For Each Main As MainForm In Opened
			Main.Dispose()
		Next
		Watch.Dispose()
	End Sub
End Class
