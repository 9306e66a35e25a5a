Imports System.IO

''' <summary>
''' Jobs 2 to 6: the keypad plugged in and unplugged, and the lines it sends: a button press, the
''' toggle, the STATUS reply, GET at power-up and the knob.
''' </summary>
Public Class KeypadLineTests

    <Fact>
    Public Sub Timer1FollowsTheKeypadBeingPluggedInAndUnplugged()
        ' The form is not started yet, so the device list can name COM8 before Form1_Load first
        ' looks for it.
        Using app As New KeyPadApp(blStart:=False)
            ' Listed before its port is there: the port fails to open at the start and on a tick,
            ' and is tried again on each tick until it opens.
            File.WriteAllText(Path.Combine(app.Folder, "devices"), "Arduino Leonardo (COM8)" & vbLf)
            app.Start()
            KeyPadApp.Raise(app.Form.Timer1, "OnTick", EventArgs.Empty)
            Assert.False(app.Form.SerialPort1.IsOpen)
            Assert.NotEmpty(app.Form.Label1.Text)
            ' Plugging in COM8 makes the listed port openable, and Keypad records it so that
            ' Dispose unplugs it.
            app.Keypad("plug", "COM8")
            KeyPadApp.Raise(app.Form.Timer1, "OnTick", EventArgs.Empty)
            Assert.EndsWith(" - KeyPad Connected on COM8", app.Form.Text)
            Assert.Equal("KeyPad Macro Manager - USB Button Connected on COM8", app.Form.NotifyIcon1.Text)
            Assert.True(app.Form.SerialPort1.IsOpen)
            Assert.True(KeyPadApp.WaitFor(Function() app.KeypadLog("COM8") = "STATUS"))

            app.Keypad("unplug", "COM8")
            ' With the device gone, the next tick closes the port and reports the lost connection
            ' in the title, in Label1 and in the tray text.
            KeyPadApp.Raise(app.Form.Timer1, "OnTick", EventArgs.Empty)
            Assert.EndsWith(" - KeyPad Not Connected", app.Form.Text)
            Assert.Equal("Lost KeyPad Connection", app.Form.Label1.Text)
            Assert.Equal("KeyPad Macro Manager - USB Not Connected", app.Form.NotifyIcon1.Text)
            Assert.False(app.Form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub ButtonPressesReadFromThePortInOneReadMarkTheButtonsAndRunTheirJobs()
        Using app As New KeyPadApp(blStart:=False, strPlugIn:="COM9")
            app.Start()
            app.Program(1, "MMC10,20")
            app.Program(2, "MMC30,40")
            app.Keypad("send", "COM9", "1a")
            app.Keypad("send", "COM9", "2a")
            ' Both presses are waited for in the port's buffer, so the single DataReceived call
            ' below reads them in one go.
            Assert.True(KeyPadApp.WaitFor(Function() app.Form.SerialPort1.BytesToRead >= 8))
            app.Invoke("SerialPort1_DataReceived", Nothing, Nothing)
            Assert.Equal("Button 2 - Profile 1", app.Form.Label1.Text)
            Assert.Equal(Color.Red, app.Form.Button2A.BackColor)
            ' Each MMC job logs a SetCursorPos with its two coordinates followed by two
            ' mouse_event calls, and button 1's calls come before button 2's.
            Assert.Equal({"SetCursorPos 10 20", "mouse_event 2 0 0 0", "mouse_event 4 0 0 0", "SetCursorPos 30 40", "mouse_event 2 0 0 0", "mouse_event 4 0 0 0"}, app.WinApiLog())
        End Using
    End Sub

    <Theory>
    <InlineData("1b", 8, "EXE/no/such/file``Normal", "while opening a file")>
    <InlineData("2a", 2, "DLYsoon", "while running a delay action")>
    <InlineData("3a", 3, "MMC12", "while running a Mouse Move Click")>
    <InlineData("4a", 4, "TXT{NOSUCHKEY}", "while trying to paste text or run a shortcut")>
    <InlineData("5a", 5, Nothing, "has no programming")>
    Public Sub AFailingJobShowsABalloonNamingItsType(ByVal strPress As String, ByVal intLine As Integer, ByVal strJob As String, ByVal strMessage As String)
        Using app As New KeyPadApp()
            If strJob IsNot Nothing Then app.Program(intLine, "DLY1", strJob)
            app.Receive(strPress)
            Assert.Contains(strMessage, app.Form.NotifyIcon1.BalloonTipText)
            Assert.Contains("(" & strPress.ToUpper() & ")", app.Form.NotifyIcon1.BalloonTipText)
        End Using
    End Sub

    <Fact>
    Public Sub ToggleLinesSwitchTheProfile()
        Using app As New KeyPadApp()
            app.Program(9, "DLY1", "DLY2")
            app.Receive("TD")
            Assert.Equal("Profile 2 - Toggle Switch Down", app.Form.GroupBox1.Text)
            Assert.True(app.Form.PictureBox2.Visible)
            Assert.Equal(Color.Green, app.Form.Button2A.BackColor)
            app.Receive("TU")
            Assert.Equal("Profile 1 - Toggle Switch Up", app.Form.GroupBox1.Text)
            Assert.True(app.Form.PictureBox1.Visible)
            Assert.Equal(Color.Orange, app.Form.Button2A.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub StatusRepliesSetTheProfileAndTheModelWithItsKnobItems()
        Using app As New KeyPadApp()
            ' The field after STATUS picks the toggle position, 1 for down and 0 for up. The rest
            ' is kept as the model number: 30007TP brings the knob picture and the DJ menu item,
            ' and 30007T takes them away.
            app.Receive("STATUS:1:30007TP")
            Assert.Equal("Profile 2 - Toggle Switch Down", app.Form.GroupBox1.Text)
            Assert.Equal("30007TP", app.GetField("strModelNumber"))
            Assert.True(app.Form.PictureBox3.Visible)
            Assert.True(app.Form.DJScratchingMappedToolStripMenuItem.Available)
            app.Receive("STATUS:0:30007T")
            Assert.Equal("Profile 1 - Toggle Switch Up", app.Form.GroupBox1.Text)
            Assert.Equal("30007T", app.GetField("strModelNumber"))
            Assert.False(app.Form.PictureBox3.Visible)
            Assert.False(app.Form.DJScratchingMappedToolStripMenuItem.Available)
        End Using
    End Sub

    <Fact>
    Public Sub PowerUpGetSendsTheButtonBehavioursAgain()
        Using app As New KeyPadApp(strPlugIn:="COM10")
            ' At start the program sends STATUS and then the button behaviours. Waiting for the
            ' final ,600 means one full set is in the log before GET.
            Assert.True(KeyPadApp.WaitFor(Function() app.KeypadLog("COM10").EndsWith(",600")))
            app.Receive("GET")
            Dim strBehaviours As String = String.Join("", Enumerable.Repeat(",0,600", 14))
            ' After GET the log must hold STATUS and exactly two copies of the fourteen ,0,600
            ' pairs: the start-up set and the one sent in answer to GET.
            Assert.True(KeyPadApp.WaitFor(Function() app.KeypadLog("COM10") = "STATUS" & strBehaviours & strBehaviours))
        End Using
    End Sub

    <Fact>
    Public Sub KnobInVolumeModeSetsTheScaledSystemVolumeThroughNirCmd()
        Using app As New KeyPadApp(blStart:=False)
            app.Start()
            Dim strLines() As String = app.Lines("KeyPadActions.ini")
            strLines(15) = "KnobToggleAType=VOLUME"
            File.WriteAllLines(app.AppDataFile("KeyPadActions.ini"), strLines)
            app.Invoke("FncPOTActionsFromActionFile", "15")
            app.Receive("KNOB:50")
            Assert.Equal("Knob = 50", app.Form.Label1.Text)
            ' Each of the two NirCmd runs appends one line, so two lines mean both have finished.
            ' 32768 is the volume the test expects for a knob value of 50.
            Assert.True(KeyPadApp.WaitFor(Function() app.WinApiLog().Length = 2))
            ' NirCmd is started once for each command, and the two may finish in either order.
            Assert.Equal({"nircmd mutesysvolume 0", "nircmd setsysvolume 32768"}, app.WinApiLog().OrderBy(Function(l) l))
        End Using
    End Sub

    <Fact>
    Public Sub KnobInDJModePlaysTheScratchFromTheMappedPointForTheToggleDownDelay()
        Using app As New KeyPadApp(blStart:=False)
            Dim strForward As String = SoundFile.Write(app.Folder, "forward.wav", 10000)
            Dim strReverse As String = SoundFile.Write(app.Folder, "reverse.wav", 4000)
            ' The sound files are written before Start, and their lengths, 10000 and 4000, are
            ' expected back as 10 and 4.
            app.Start()
            Dim strSettings() As String = app.Lines("KeyPadSettings.ini")
            strSettings(4) = "DJScratchingEntry=mapped"
            strSettings(5) = "DJScratchingForwardFile=" & strForward
            strSettings(6) = "DJScratchingReverseFile=" & strReverse
            File.WriteAllLines(app.AppDataFile("KeyPadSettings.ini"), strSettings)
            Dim strActions() As String = app.Lines("KeyPadActions.ini")
            strActions(16) = "KnobToggleADJSleep=50"
            strActions(17) = "KnobToggleBType=DJSCRATCH"
            strActions(18) = "KnobToggleBDJSleep=900"
            File.WriteAllLines(app.AppDataFile("KeyPadActions.ini"), strActions)
            app.Invoke("FncReadSettingsINIFile")
            For Each strLine As String In {"16", "17", "18"}
                app.Invoke("FncPOTActionsFromActionFile", strLine)
            Next
            Assert.Equal(10, app.Form.intDJScratchForwardFileLength)
            Assert.Equal(4, app.Form.intDJScratchReverseFileLength)

            ' TD selects toggle down, side B. The log is then deleted so that only the knob's
            ' calls are compared.
            app.Receive("TD")
            File.Delete(Path.Combine(app.Folder, "winapi.log"))
            Dim sw As Stopwatch = Stopwatch.StartNew()
            app.Receive("KNOB:40")
            ' At least 900 ms pass, which is side B's sleep and not side A's 50 ms.
            Assert.InRange(sw.ElapsedMilliseconds, 900, 5000)
            Assert.Equal({"mciSendStringA open """ & strForward & """ type mpegvideo alias 2000", "mciSendStringA play 2000 from 5000", "mciSendStringA close 3000"}, app.WinApiLog())
            Assert.True(app.Form.PictureBox3.Visible)

            app.Receive("KNOB:20")
            ' Index 4 is the fifth line, the second one that the move from 40 to 20 adds. It plays
            ' alias 3000, the alias closed during the first move.
            Assert.Equal("mciSendStringA play 3000 from 2000", app.WinApiLog()(4))
            Assert.True(app.Form.PictureBox4.Visible)
        End Using
    End Sub

End Class
