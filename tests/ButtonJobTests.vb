Imports System.IO

''' <summary>Jobs 3 and 8: FncReadINIAndRunButtonJobs runs a button's programmed jobs.</summary>
Public Class ButtonJobTests

    <Fact>
    Public Sub TestButtonModeRunsTheButtonsJobsInOrder()
        Using app As New KeyPadApp()
            app.Form.TestButtonModeToolStripMenuItem.PerformClick()
            app.Program(1, "DLY400", "TXThello")
            Dim sw As Stopwatch = Stopwatch.StartNew()
            app.Form.Button1A.PerformClick()
            ' The click returns only after the delay, so at least 400 ms pass, and the TXT type
            ' left in the error-message field shows the text job ran last.
            Assert.InRange(sw.ElapsedMilliseconds, 400, 5000)
            Assert.Equal("TXT", app.GetField("strJobTypeForClearerErrorMessage"))
        End Using
    End Sub

    <Fact>
    Public Sub SoundJobsOpenAndPlayEachFileUnderItsOwnAliasWaitingWhenSynchronous()
        Using app As New KeyPadApp()
            Dim strSound As String = SoundFile.Write(app.Folder, "beep.wav", 100)
            app.Program(2, "WAV" & strSound, "WAV" & strSound)
            app.Receive("2a")
            ' This click turns synchronous sound off, so the second press's plays carry no wait,
            ' while the aliases keep counting up, 1 to 4, across both presses.
            app.Form.AllowSynchronouslyToolStripMenuItem.PerformClick()
            app.Receive("2a")
            Assert.Equal({"open """ & strSound & """ alias 1", "play 1 wait", "open """ & strSound & """ alias 2", "play 2 wait",
                          "open """ & strSound & """ alias 3", "play 3", "open """ & strSound & """ alias 4", "play 4"},
                         app.WinApiLog().Select(Function(l) l.Replace("mciSendStringA ", "")))
        End Using
    End Sub

    <Fact>
    Public Sub WindowJobsBringAProgramForwardAndLookUpAWindowByCaption()
        Using app As New KeyPadApp()
            Dim strMe As String = Process.GetCurrentProcess().ProcessName
            app.Program(3, "AC1" & strMe, "AC2Untitled - Notepad")
            app.Receive("3a")
            Assert.Equal("AC2", app.GetField("strJobTypeForClearerErrorMessage"))
            Assert.Contains(app.WinApiLog(), Function(l) l.StartsWith("ShowWindowAsync ") AndAlso l.EndsWith(" 9"))
            ' AC2 logs FindWindow with no class name and the caption, and it is the last call,
            ' after the ShowWindowAsync that AC1 logs.
            Assert.Equal("FindWindow (null) Untitled - Notepad", app.WinApiLog().Last())
        End Using
    End Sub

End Class
