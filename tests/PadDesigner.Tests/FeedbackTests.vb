' Device feedback (frmFeedback): rules for what the device sends, and the traffic viewer.
Public Class FeedbackTests
    Private Shared Function Rules(d As PadDesigner.clsDevice) As IEnumerable(Of String)
        Return d.ActionConditions.Cast(Of PadDesigner.clsActionCondition)().Select(Function(c) c.Name & "=" & c.Data)
    End Function

    <Fact>
    Public Sub RulesAreAddedUpdatedRemovedExportedAndImported()
        Dim main = StartMain()
        Dim file = Path.Combine(Path.GetTempPath(), "rules" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".dc2")
        Try
            Dim p = OpenNewProject(main)
            main.ButtonItem17.RaiseClick()
            Dim d As PadDesigner.clsDevice = p.Devices(0)
            InDialog(Of PadDesigner.frmFeedback)(Sub() main.btnFeedbackConfigure.RaiseClick(),
                Sub(f)
                    Assert.Equal("Device 1", f.lblDevice.Text)
                    Assert.Equal("\x0D", f.txtTerminator.Text)
                    f.txtTerminator.Text = "\x0A"
                    For Each rule In {"Power on=PWR1", "Power off=PWR0"}
                        f.txtName.Text = rule.Split("="c)(0)
                        f.txtData.Text = rule.Split("="c)(1)
                        f.cmdAdd.PerformClick()
                    Next
                    ' A pattern rule must name the label that takes the value.
                    f.txtName.Text = "Volume"
                    f.txtData.Text = "VOL"
                    f.cboCondition.SelectedIndex = 1
                    f.cmdAdd.PerformClick()
                    Assert.Equal(2, f.listActions.Items.Count)
                    f.cboCondition.SelectedIndex = 0

                    f.listActions.Items(0).Selected = True
                    Assert.Equal("PWR1", f.txtData.Text)
                    f.txtData.Text = "POWER 1"
                    f.cmdUpdate.PerformClick()
                    Assert.Equal(PadDesigner.modGeneral.rm.GetString("String836") & " POWER 1", f.listActions.Items(0).SubItems(1).Text)

                    AnswerFileDialog(file)
                    f.cmdExport.PerformClick()
                    f.listActions.Items(1).Selected = True
                    AnswerMessage(DialogResult.Yes)
                    f.cmdRemove.PerformClick()
                    Assert.Equal({"Power on=POWER 1"}, Rules(d))
                    d.ActionConditions(0).Data = "changed"
                    AnswerFileDialog(file)
                    AnswerMessage(DialogResult.Yes)
                    AnswerMessage(DialogResult.Yes)   ' overwrite the rule of the same name
                    f.cmdImport.PerformClick()
                End Sub)
            Assert.Equal({"Power on=POWER 1", "Power off=PWR0"}, Rules(d))
            Assert.Equal("\x0A", d.ResponseTerminator)
            Assert.Contains(PadDesigner.modGeneral.rm.GetString("String840"), Messages)
        Finally
            main.Dispose()
            IO.File.Delete(file)
        End Try
    End Sub
End Class
