' The main window as the program starts it.
Public Class MainWindowTests
    <Fact>
    Public Sub StartUpCompletesAndTheRibbonHoldsItsTabs()
        Dim main = StartMain()
        Try
            For Each folder In {"Templates", "Images", "Sounds", "Databases", "Commands", "Logs", "Downloaded Files", "Background Images", "Building Blocks", "Devices"}
                Assert.True(Directory.Exists(PadDesigner.modGeneral.HOME_DIR & folder), folder)
            Next
            ' The Start tab shows its bars; the project and page tabs wait for a project.
            Assert.True(main.ribStart.Checked)
            Assert.True(main.RibbonPanel6.Visible AndAlso main.RibbonBar20.Visible)
            Assert.Equal("Project", main.RibbonBar20.Text)
            Assert.Contains(main.ribPageLayout, main.RibbonControl1.Items.Cast(Of Object))
            Assert.False(main.ribProjectSettings.Visible OrElse main.ribPageLayout.Visible)
            Assert.False(main.RibbonBar42.Visible)   ' the pro-only bars stay hidden
        Finally
            main.Dispose()
        End Try
    End Sub
End Class
