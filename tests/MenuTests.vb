Imports System.IO
Imports WindowsApplication1

''' <summary>Jobs 9 to 17: the menus, the on-screen toggle and knob pictures, the tray and exit.</summary>
Public Class MenuTests

    <Fact>
    Public Sub ModeMenuSwitchesBetweenLiveProgrammingAndTestButton()
        Using app As New KeyPadApp()
            ' The two mode items behave as a pair: checking one unchecks the other.
            app.Form.TestButtonModeToolStripMenuItem.PerformClick()
            Assert.True(app.Form.TestButtonModeToolStripMenuItem.Checked)
            Assert.False(app.Form.LiveProgrammingModeToolStripMenuItem.Checked)
            app.Form.LiveProgrammingModeToolStripMenuItem.PerformClick()
            Assert.True(app.Form.LiveProgrammingModeToolStripMenuItem.Checked)
            Assert.False(app.Form.TestButtonModeToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub OnScreenToggleSwitchesTheProfileAndRecolours()
        Using app As New KeyPadApp()
            app.Program(8, "DLY1", "DLY2")
            ' PictureBox1 is the on-screen toggle in the up position. Its click moves to profile 2
            ' and shows PictureBox2, whose click moves back.
            KeyPadApp.Raise(app.Form.PictureBox1, "OnClick", EventArgs.Empty)
            Assert.Equal("Profile 2 - Toggle Switch Down", app.Form.GroupBox1.Text)
            Assert.True(app.Form.PictureBox2.Visible)
            Assert.Equal(Color.Green, app.Form.Button1A.BackColor)
            KeyPadApp.Raise(app.Form.PictureBox2, "OnClick", EventArgs.Empty)
            Assert.Equal("Profile 1 - Toggle Switch Up", app.Form.GroupBox1.Text)
            Assert.True(app.Form.PictureBox1.Visible)
            Assert.Equal(Color.Orange, app.Form.Button1A.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub KnobSettingsAreSavedForTheShownTogglePosition()
        Using app As New KeyPadApp()
            Dim strShown As String = Nothing
            ' Form4 is shown modally, so the click below does not return until it closes.
            ' WhenShown's timer answers it from inside that modal loop.
            KeyPadApp.WhenShown(Function() WindowsApplication1.My.MyProject.Forms.Form4,
                Sub()
                    Dim f4 As Form4 = WindowsApplication1.My.MyProject.Forms.Form4
                    ' The label, radio button and number are read before anything changes, to
                    ' check what Form4 shows for the up knob by default.
                    strShown = f4.Label1.Text & "|" & f4.RadioButton2.Checked & "|" & f4.NumericUpDown1.Value
                    f4.RadioButton1.Checked = True
                    f4.Button1.PerformClick()
                End Sub)
            KeyPadApp.Raise(app.Form.PictureBox3, "OnClick", EventArgs.Empty)
            Assert.Equal("Toggle Switch Up Knob|True|500", strShown)
            Assert.Equal({"KnobToggleAType=VOLUME", "KnobToggleADJSleep=500"}, app.Lines("KeyPadActions.ini").Skip(15).Take(2))
            Assert.True(app.Form.blToggleUpVolume)

            KeyPadApp.Raise(app.Form.PictureBox1, "OnClick", EventArgs.Empty)
            KeyPadApp.WhenShown(Function() WindowsApplication1.My.MyProject.Forms.Form4,
                Sub()
                    Dim f4 As Form4 = WindowsApplication1.My.MyProject.Forms.Form4
                    strShown = f4.Label1.Text & "|" & f4.RadioButton1.Checked
                    f4.RadioButton2.Checked = True
                    ' With RadioButton2 chosen, DJSCRATCH is saved, and this number is saved as
                    ' the sleep time.
                    f4.NumericUpDown1.Value = 1200
                    f4.Button1.PerformClick()
                End Sub)
            KeyPadApp.Raise(app.Form.PictureBox4, "OnClick", EventArgs.Empty)
            Assert.Equal("Toggle Switch Down Knob|True", strShown)
            Assert.Equal({"KnobToggleBType=DJSCRATCH", "KnobToggleBDJSleep=1200"}, app.Lines("KeyPadActions.ini").Skip(17).Take(2))
            Assert.False(app.Form.blToggleDownVolume)
            Assert.Equal(1200, app.Form.intToggleDownDJSleepTime)
            Assert.True(app.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub BackupAndRestoreCopyTheActionsFile()
        Using app As New KeyPadApp()
            ' The backup is written beside the program, so any copy left by an earlier run is
            ' deleted first and cannot satisfy the comparison.
            Dim strBackup As String = Path.Combine(Application.StartupPath, "KeyPadActions.ini")
            File.Delete(strBackup)
            app.Program(1, "DLY5")
            ' Both answers are queued before the click. Each timer waits for a visible box with
            ' its own button, so Save answers the file dialog and OK answers the message that
            ' follows.
            app.AnswerDialog("Save")
            app.AnswerDialog("OK")
            app.Form.BackupSettingsFileToolStripMenuItem1.PerformClick()
            Assert.Contains("Backed Up file KeyPadActions.ini", app.DialogText)
            Assert.Equal(app.Lines("KeyPadActions.ini"), File.ReadAllLines(strBackup))

            app.Program(1)
            app.AnswerDialog("Open")
            app.AnswerDialog("OK")
            app.Form.RestoreSettingsFileToolStripMenuItem1.PerformClick()
            Assert.Contains("KeyPadActions.ini restore successfull.", app.DialogText)
            Assert.Equal("Button1A=DLY5", app.Lines("KeyPadActions.ini")(1))
            Assert.Equal(Color.Green, app.Form.Button1A.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsMenuItemsToggleTheirLinesInTheSettingsFile()
        Using app As New KeyPadApp()
            app.Form.ShowSystemTrayActionTextToolStripMenuItem.PerformClick()
            app.Form.AllowSynchronouslyToolStripMenuItem.PerformClick()
            app.Form.SupressSaveJobMessagesToolStripMenuItem.PerformClick()
            app.Form.DJScratchingMappedToolStripMenuItem.PerformClick()
            Assert.Equal({"ShowSystemTrayActionText=no", "AllowSynchronousSound=no", "MouseJigglerSeconds=20", "DJScratchingEntry=mapped"}, app.Lines("KeyPadSettings.ini").Skip(1).Take(4))
            Assert.Equal("SuppressMessageBoxesOnButtonProgrammingWindow=yes", app.Lines("KeyPadSettings.ini")(7))
            Assert.False(app.Form.ShowSystemTrayActionTextToolStripMenuItem.Checked)
            Assert.False(app.Form.AllowSynchronouslyToolStripMenuItem.Checked)
            Assert.True(app.Form.SupressSaveJobMessagesToolStripMenuItem.Checked)
            Assert.True(app.Form.DJScratchingMappedToolStripMenuItem.Checked)
            Assert.False(app.Form.DJScratchingRadomEntryPointsToolStripMenuItem.Checked)

            app.Form.DJScratchingRadomEntryPointsToolStripMenuItem.PerformClick()
            app.Form.ShowSystemTrayActionTextToolStripMenuItem.PerformClick()
            Assert.Equal({"ShowSystemTrayActionText=yes", "AllowSynchronousSound=no", "MouseJigglerSeconds=20", "DJScratchingEntry=random"}, app.Lines("KeyPadSettings.ini").Skip(1).Take(4))
            Assert.True(app.Form.DJScratchingRadomEntryPointsToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub MouseJigglerSecondsAreAskedForAndSaved()
        Using app As New KeyPadApp()
            ' The InputBox gets 45 typed into its text box before OK, and the new seconds also
            ' appear in the activate item's caption.
            app.AnswerDialog("OK", "45")
            app.Form.EditMouseJigglerTimeToolStripMenuItem.PerformClick()
            Assert.Equal("MouseJigglerSeconds=45", app.Lines("KeyPadSettings.ini")(3))
            Assert.Equal("Activate Mouse Jiggler - 45 Second Timer", app.Form.ActivateMouseJigglerToolStripMenuItem.Text)

            ' With only a header line, the settings file is treated as an older version: the
            ' InputBox is answered with 30, then the warning with OK.
            File.WriteAllLines(app.AppDataFile("KeyPadSettings.ini"), {"## header"})
            app.AnswerDialog("OK", "30")
            app.AnswerDialog("OK")
            app.Form.EditMouseJigglerTimeToolStripMenuItem.PerformClick()
            Assert.Contains("older version of a KeyPad settings file", app.DialogText)
        End Using
    End Sub

    <Fact>
    Public Sub MouseJigglersMoveTheCursorOnTheirTimers()
        Using app As New KeyPadApp()
            app.Form.ActivateMouseJigglerToolStripMenuItem.PerformClick()
            Assert.True(app.Form.Timer2.Enabled)
            Assert.Equal(20000, app.Form.Timer2.Interval)
            Assert.Equal("Deactivate Mouse Jiggler", app.Form.ActivateMouseJigglerToolStripMenuItem.Text)
            ' One tick of each jiggler timer is raised here, which accounts for the two
            ' SetCursorPos lines counted at the end.
            KeyPadApp.Raise(app.Form.Timer2, "OnTick", EventArgs.Empty)
            app.Form.ActivateMouseJigglerToolStripMenuItem.PerformClick()
            Assert.False(app.Form.Timer2.Enabled)
            Assert.Equal("Activate Mouse Jiggler - 20 Second Timer", app.Form.ActivateMouseJigglerToolStripMenuItem.Text)

            app.Form.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.PerformClick()
            Assert.True(app.Form.Timer3.Enabled)
            KeyPadApp.Raise(app.Form.Timer3, "OnTick", EventArgs.Empty)
            ' After a tick the random timer holds a new interval, checked against 10000 to 29999
            ' ms.
            Assert.InRange(app.Form.Timer3.Interval, 10000, 29999)
            app.Form.ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.PerformClick()
            Assert.False(app.Form.Timer3.Enabled)
            Assert.Equal(2, app.WinApiLog().Count(Function(l) l.StartsWith("SetCursorPos ")))
        End Using
    End Sub

    <Fact>
    Public Sub MinimizeAndTheWindowsXSendItToTheTrayButAShutdownClosesIt()
        ' Restoring it (KeyPadProgramButtons, a balloon click) is not run here: under Mono a window
        ' restored from minimized never returns from its ShowInTaskbar change.
        Using app As New KeyPadApp()
            ' Minimizing to the tray hides the form and takes it off the taskbar.
            app.Form.MinimizeToSystemTrayToolStripMenuItem.PerformClick()
            Assert.False(app.Form.Visible)
            Assert.False(app.Form.ShowInTaskbar)
            app.Form.Show()
            ' Closing with the window's X is cancelled: the form is hidden but not disposed.
            app.Form.Close()
            Assert.False(app.Form.IsDisposed)
            Assert.False(app.Form.Visible)

            ' Windows shutting down closes it.
            Dim eShutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
            KeyPadApp.Raise(app.Form, "OnFormClosing", eShutdown)
            ' A close caused by Windows shutting down is left uncancelled.
            Assert.False(eShutdown.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndEndsOnlyOnYes()
        Using app As New KeyPadApp()
            app.AnswerDialog("No")
            app.Form.ExitAppToolStripMenuItem.PerformClick()
            Assert.False(app.Form.IsDisposed)
            ' The instance is kept because the Form property returns My.Forms' default instance,
            ' which would be a new form once this one is disposed.
            Dim f As Form1 = app.Form
            app.AnswerDialog("Yes")
            app.Form.ExitKeyPadManagerAppToolStripMenuItem.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AboutMenuShowsTheSettingsFolderTheModelAndThePort()
        Using app As New KeyPadApp(strPlugIn:="COM11")
            app.AnswerDialog("OK")
            app.Form.AboutToolStripMenuItem.PerformClick()
            ' The About box text includes the test folder, which stands for the user's
            ' ApplicationData through XDG_CONFIG_HOME.
            Assert.Contains(app.Folder, app.DialogText)

            ' The STATUS reply sets the model, and the info item reports it with the port opened
            ' at start, COM11.
            app.Receive("STATUS:0:30007TP")
            Assert.Equal("Info: USB Device Model Detected: 30007TP on COM Port: COM11", app.Form.USBDeviceModelDetectedToolStripMenuItem.Text)
            app.AnswerDialog("OK")
            app.Form.AboutToolStripMenuItem1.PerformClick()
            ' This second About item reports the version, model and port in one sentence.
            Assert.Contains("KeyPad Macro Manager - v. 1.0.0.0 - USB Device Model: 30007TP, and connected on: COM11.", app.DialogText)
        End Using
    End Sub

End Class
