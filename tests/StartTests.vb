Imports System.IO

''' <summary>Job 1: the program's start, Form1_Load and the Fnc* it calls.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartCreatesTheIniFilesWithDefaultsAndColoursTheButtonsOrange()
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

End Class
