''' <summary>
''' Edits the transition settings the build writes for a revealed object: with pa_o set, those of
''' the page object (ts, tp, fo and btfwr); with pa_o Nothing, those of the subpage sp (ts, tp and
''' fo). pa is the page holding pa_o. OK stores the values and Cancel drops them.
''' </summary>
Public Class frmDisplayAdvanced
    Public pa_o As clsPageObject
    Public pa As clsPage
    Public sp As clsSubPage

    Private Sub frmDisplayAdvanced_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = rm.GetString("Advanced")
        ' A stored value outside the boxes' range is clamped rather than refused.
        If pa_o IsNot Nothing Then
            SetNumber(numTransitionTime, pa_o.DisplayTransitionTime)
            SetNumber(numTransitionPixels, pa_o.DisplayTransitionPixels)
            chkFadeOut.Checked = pa_o.DisplayTransitionFadeOut
            chkBringToFront.Checked = pa_o.BringToFrontWhenRevealed
        ElseIf sp IsNot Nothing Then
            SetNumber(numTransitionTime, sp.DisplayTransitionTime)
            SetNumber(numTransitionPixels, sp.DisplayTransitionPixels)
            chkFadeOut.Checked = sp.DisplayTransitionFadeOut
            ' The build reads bring to front from the objects themselves, not from the subpage.
            chkBringToFront.Visible = False
        End If
    End Sub

    Private Sub SetNumber(ByVal n As NumericUpDown, ByVal v As Decimal)
        n.Value = Math.Min(n.Maximum, Math.Max(n.Minimum, v))
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If pa_o IsNot Nothing Then
            pa_o.DisplayTransitionTime = numTransitionTime.Value
            pa_o.DisplayTransitionPixels = numTransitionPixels.Value
            pa_o.DisplayTransitionFadeOut = chkFadeOut.Checked
            pa_o.BringToFrontWhenRevealed = chkBringToFront.Checked
        ElseIf sp IsNot Nothing Then
            sp.DisplayTransitionTime = numTransitionTime.Value
            sp.DisplayTransitionPixels = numTransitionPixels.Value
            sp.DisplayTransitionFadeOut = chkFadeOut.Checked
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
