Public Class LicenceTests

	<Fact()> _
	Public Sub OnlineIsRefusedForTheLicenceKey()
		Using Main As New MainForm(), Boxes As New Dialogs()
			Main.Show()
			Assert.NotNull(Main.PicTx.Image)
			Assert.NotNull(Main.PicRxB.Image)

			Main.BtnOnline.PerformClick()

			Dialogs.WaitFor(Function() Boxes.Seen.Count > 0)
			Assert.Equal({"Invalid License Key."}, Boxes.Seen)
		End Using
	End Sub
End Class
