' The main window as the program starts it.
Public Class MainWindowTests
    <Fact>
    Public Sub StartUpCompletesAndTheRibbonHoldsItsTabs()
        Dim main = StartMain()
        Try
            For Each folder In {"Templates", "Images", "Sounds", "Databases", "Commands", "Logs", "Downloaded Files", "Background Images", "Building Blocks", "Devices"}
                Assert.True(Directory.Exists(PadDesigner.modGeneral.HOME_DIR & folder), folder)
            Next
            Assert.True(main.ribStart.Checked)
            Assert.Contains(main.ribPageLayout, main.RibbonControl1.Items.Cast(Of Object))
            Assert.False(main.RibbonBar42.Visible)   ' the pro-only bars stay hidden
            Assert.Equal("Page Layout", main.ribPageLayout.Text)
            main.ribPageLayout.RaiseClick()
            Pump()
            Assert.True(main.ribPageLayout.Checked)
            Assert.False(main.ribStart.Checked)
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
