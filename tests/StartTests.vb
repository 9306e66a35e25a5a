Imports System.IO

''' <summary>Job 1: the program's start, Form1_Load and the Fnc* it calls.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartCreatesTheIniFilesWithDefaultsAndColoursTheButtonsOrange()
        ' No ini files exist yet, so startup writes the default files. The orange buttons and the
        ' "Not Connected" title show that no keypad was found.
        Using app As New KeyPadApp()
            Assert.Equal("Button1A=", app.Lines("KeyPadActions.ini")(1))
            Assert.Equal("KnobToggleBDJSleep=500", app.Lines("KeyPadActions.ini")(18))
            Assert.Equal("MouseJigglerSeconds=20", app.Lines("KeyPadSettings.ini")(3))
            Assert.Equal(29, app.Lines("KeyPadButtonBehavior.ini").Length)
            Assert.Equal(Color.Orange, app.Form.Button1A.BackColor)
            Assert.Equal(Color.Orange, app.Form.Button7A.BackColor)
            Assert.Equal("Activate Mouse Jiggler - 20 Second Timer", app.Form.ActivateMouseJigglerToolStripMenuItem.Text)
            Assert.True(app.Form.DJScratchingRadomEntryPointsToolStripMenuItem.Checked)
            Assert.EndsWith("KeyPad Not Connected", app.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartFindsTheKeypadOpensItsPortAndSendsStatusAndTheButtonBehaviours()
        ' strPlugIn makes a keypad appear on COM7, so startup opens that port and sends it data.
        Using app As New KeyPadApp(strPlugIn:="COM7")
            Assert.EndsWith(" - KeyPad Connected on COM7", app.Form.Text)
            Assert.StartsWith("KeyPad Macro Manager v. 1.0.0.0", app.Form.Text)
            Assert.True(app.Form.SerialPort1.IsOpen)
            ' The message arrives asynchronously, so the test waits for its ",600" part before
            ' comparing it exactly. The expected message is STATUS followed by fourteen ",0,600"
            ' pairs.
            Assert.True(KeyPadApp.WaitFor(Function() app.KeypadLog("COM7").Contains(",600")))
            Assert.Equal("STATUS" & String.Join("", Enumerable.Repeat(",0,600", 14)), app.KeypadLog("COM7"))
        End Using
    End Sub

    <Fact>
    Public Sub AShortSettingsFileIsReportedAndTheTwoFallbacksAreCheckedAndAShortBehaviourFileIsReported()
        ' blStart:=False lets the test write a short ini file before Start runs.
        Using app As New KeyPadApp(blStart:=False)
            Directory.CreateDirectory(Path.GetDirectoryName(app.AppDataFile("KeyPadSettings.ini")))
            ' This file keeps only two settings, both set to "no". Startup still names the file in
            ' a dialog, and both menu items end up checked.
            File.WriteAllLines(app.AppDataFile("KeyPadSettings.ini"), {"## header", "ShowSystemTrayActionText=no", "AllowSynchronousSound=no"})
            ' The answer is queued before Start so that the dialog raised during startup is
            ' dismissed rather than blocking the test.
            app.AnswerDialog("OK")
            app.Start()
            Assert.Contains("KeyPadSettings.ini", app.DialogText)
            Assert.True(app.Form.ShowSystemTrayActionTextToolStripMenuItem.Checked)
            Assert.True(app.Form.AllowSynchronouslyToolStripMenuItem.Checked)
        End Using

        Using app As New KeyPadApp(blStart:=False)
            Directory.CreateDirectory(Path.GetDirectoryName(app.AppDataFile("KeyPadButtonBehavior.ini")))
            ' A behaviour file with one truncated entry leads only to the general startup error
            ' message.
            File.WriteAllLines(app.AppDataFile("KeyPadButtonBehavior.ini"), {"## header", "Button1AType=shor"})
            app.AnswerDialog("OK")
            app.Start()
            Assert.Contains("An Error Occurred while starting", app.DialogText)
        End Using
    End Sub

End Class
