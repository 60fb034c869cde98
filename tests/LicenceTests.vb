''' <summary>
''' Clicking Online reaches Initialize, which always refuses with 17, so one box opens.
''' </summary>
Public Class LicenceTests
	Inherits FormTest

	<Fact()> _
	Public Sub OnlineIsRefusedForTheLicenceKey()
		Dim Main As MainForm = Open()
		Assert.NotNull(Main.PicTx.Image)
		Assert.NotNull(Main.PicRxB.Image)

		Main.BtnOnline.PerformClick()

		Assert.Equal({"Invalid License Key."}, Seen)
	End Sub
End Class
