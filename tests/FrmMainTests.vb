Imports System.Text.RegularExpressions

' Each job runs on the frmMain that the program's own start creates, driven by its own timers.
Public Class FrmMainTests

    ' The xunit runner's exit queues a Task.Delay; Mono 6.8 aborts if its timer thread first starts while the process shuts down.
    Shared Sub New()
        Threading.Tasks.Task.Delay(1).Wait()
    End Sub

    Private Class Start
        Inherits MusicTray.My.MyApplication

        Function Shown() As MusicTray.frmMain
            OnCreateMainForm()
            MainForm.Show()
            Return MainForm
        End Function
    End Class

    ''' <summary>
    ''' Polls done about every 20 ms, pumping the message loop with DoEvents so the form's WinForms
    ''' timers can tick on this thread; the final call lets a condition met right at the deadline
    ''' still pass.
    ''' </summary>
    Private Shared Function WaitFor(done As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ''' <summary>
    ''' The 45 s wait covers the connect tick plus a download interval of up to 30 s (checked in the
    ''' next test), e.g. 6 s + 30 s = 36 s.
    ''' </summary>
    Private Shared Sub AssertFailed(form As MusicTray.frmMain)
        Assert.True(WaitFor(Function() form.btnTryAgain.Visible, 45))
        Assert.Equal("Lost connection to the update server. Please try again.", form.lblStatus.Text)
        Assert.Equal("Update Failed!", form.lblUpdate.Text)
        Assert.False(form.tmrUpdateTwo.Enabled)
    End Sub

    <Fact>
    Sub StartShowsWelcomeAndConnects()
        Using form = New Start().Shown()
            Assert.Equal("MusicTray - Empower Your MP3s!", form.Text)
            Assert.Equal("Welcome to MusicTray! Please wait while we set things up.", form.Label1.Text)
            Assert.Equal("Connecting to update server...", form.lblStatus.Text)
            Assert.Equal("", form.lblUpdate.Text)
            Assert.False(form.btnTryAgain.Visible)
            ' A fresh Form carries the default icon, so NotSame shows the main form set an icon of
            ' its own.
            Assert.NotSame(New Form().Icon, form.Icon)
        End Using
    End Sub

    <Fact>
    Sub ConnectsAfterThreeSecondsAndDownloads()
        Using form = New Start().Shown()
            Dim started = Now
            Assert.True(WaitFor(Function() form.lblUpdate.Text <> "", 6))
            ' Timing starts only after Shown returns, so the window is wide enough for a tick that
            ' lands somewhat early or late.
            Assert.InRange((Now - started).TotalSeconds, 2.5, 6)
            Assert.False(form.tmrUpdateOne.Enabled)
            Assert.Equal("Successfully connected to update server.", form.lblStatus.Text)
            ' The groups capture the update count and the megabytes remaining; the ranges that
            ' follow bound those values.
            Dim m = Regex.Match(form.lblUpdate.Text, "^Downloading update 1 of (\d+) \((\d+)MB Remaining\)$")
            Assert.True(m.Success, form.lblUpdate.Text)
            Assert.InRange(CInt(m.Groups(1).Value), 1, 20)
            Assert.InRange(CInt(m.Groups(2).Value), 250, 1273)
            Assert.InRange(form.tmrUpdateTwo.Interval, 1000, 30000)
            ' The download interval is always a whole number of seconds.
            Assert.Equal(0, form.tmrUpdateTwo.Interval Mod 1000)
            Assert.True(form.tmrUpdateTwo.Enabled)
        End Using
    End Sub

    <Fact>
    Sub DownloadFailsWhenSecondTimerFires()
        Using form = New Start().Shown()
            AssertFailed(form)
        End Using
    End Sub

    <Fact>
    Sub RetryConnectsAgainEachTime()
        Using form = New Start().Shown()
            For i = 1 To 2
                AssertFailed(form)
                ' PerformClick runs the click handler at once, so the reset state can be checked
                ' before any timer fires.
                form.btnTryAgain.PerformClick()
                Assert.Equal("Connecting to update server...", form.lblStatus.Text)
                Assert.Equal("", form.lblUpdate.Text)
                Assert.False(form.btnTryAgain.Visible)
                Assert.Equal(6000, form.tmrUpdateOne.Interval)
                Assert.True(form.tmrUpdateOne.Enabled)
            Next
            ' The third failure shows the second retry ends the same way as the first.
            AssertFailed(form)
        End Using
    End Sub
End Class
