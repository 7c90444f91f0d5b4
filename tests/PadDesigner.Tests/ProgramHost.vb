''' <summary>
''' Starts the main window as the program does, pumps its messages, and answers the dialogs and
''' message boxes it opens, as a user at the screen would.
''' </summary>
Public Module ProgramHost
    ''' <summary>The texts of the message boxes answered since the main window started, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly MessageAnswers As New Queue(Of DialogResult)
    Private ReadOnly Seen As New HashSet(Of Form)
    Private Watch As Timer

    ''' <summary>The next form of type T that opens is handed to act, which fills it in and closes it.</summary>
    Public Sub OnNext(Of T As Form)(act As Action(Of T))
        Pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T))))
        StartWatch()
    End Sub

    ''' <summary>The next message box is answered with result; unqueued ones get Cancel, No or OK.</summary>
    Public Sub AnswerMessage(result As DialogResult)
        MessageAnswers.Enqueue(result)
        StartWatch()
    End Sub

    Public Function StartMain() As PadDesigner.frmMain
        StartWatch()
        Messages.Clear()   ' each test counts its own
        ' The earlier tests' fonts are finalized now, while nothing else draws: libgdiplus can crash
        ' when a font is freed on the finalizer thread as another is being made.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' The start-up screen: no project chosen.
        OnNext(Of PadDesigner.frmNewProjectSelection)(Sub(f) f.Close())
        Dim main As New PadDesigner.frmMain
        main.Show()
        ' Start-up ends by choosing the Start tab, then opens the start-up screen or the file named
        ' on the command line (here the test runner's own arguments).
        PumpUntil(Function() main.ribStart.Checked AndAlso Not main.tmrShowStartupScreen.Enabled)
        Pump()
        Pending.Clear()
        Return main
    End Function

    ''' <summary>Pumps messages until done() holds; fails after the given seconds.</summary>
    Public Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim limit = Now.AddSeconds(seconds)
        Do Until done()
            If Now > limit Then Throw New TimeoutException("The program did not get there in " & seconds & " s; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & " '" & f.Text & "'")) & "; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim limit = Now.AddMilliseconds(milliseconds)
        Do While Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub StartWatch()
        If Watch IsNot Nothing Then Return
        Watch = New Timer With {.Interval = 50}
        AddHandler Watch.Tick, AddressOf Look
        Watch.Start()
    End Sub

    ' Runs inside the program's modal loops as well, so it can answer a dialog that blocks it.
    Private Sub Look(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Seen.Contains(f) Then Continue For
            If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Seen.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                Dim choices = f.Controls.OfType(Of Button)().Select(Function(b) b.DialogResult).ToList()
                If MessageAnswers.Count > 0 Then
                    f.DialogResult = MessageAnswers.Dequeue()
                Else
                    f.DialogResult = {DialogResult.Cancel, DialogResult.No, DialogResult.OK}.First(Function(r) choices.Contains(r) OrElse r = DialogResult.OK)
                End If
                Continue For
            End If
            Dim i = Pending.FindIndex(Function(p) p.Key.IsInstanceOfType(f))
            If i >= 0 Then
                Seen.Add(f)
                Dim act = Pending(i).Value
                Pending.RemoveAt(i)
                act(f)
            End If
        Next
    End Sub
End Module
