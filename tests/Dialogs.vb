Imports System.Reflection

''' <summary>
''' Answers the message boxes that MainForm shows during a test. A timer on the test's thread finds
''' each open box among Application.OpenForms (under Mono a MessageBoxForm, whose text sits in the
''' private field msgbox_text), keeps its text and closes it with the next queued answer, OK when
''' none is queued.
''' </summary>
Public Class Dialogs
	Implements IDisposable

	Public ReadOnly Seen As New List(Of String)
	Public ReadOnly Answers As New Queue(Of DialogResult)
	Private ReadOnly Answered As New List(Of Form)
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

	''' <summary>
	''' Pumps messages until the condition holds, and fails the test when ten seconds pass first.
	''' </summary>
	Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
		Dim Deadline As Date = Date.Now.AddSeconds(10)
		Do Until Condition()
			Assert.True(Date.Now < Deadline, "timed out")
			Application.DoEvents()
			Threading.Thread.Sleep(10)
		Loop
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Watch.Dispose()
	End Sub
End Class
