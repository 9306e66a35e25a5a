' Handles the main form's menu commands and knob pictures. Two mouse jigglers are switched on and
' off by menu items whose own text holds the on/off state. Other commands back up and restore the
' per-user settings and button behavior INI files, and toggle single values in KeyPadSettings.ini,
' which is read and rewritten whole with each value at a fixed line index. Helpers read the button
' behavior file for the serial port, read knob settings from the action file into shared fields,
' and use MCI strings to measure or play audio.
Imports WindowsApplication1.Form1
Imports WindowsApplication1.CheckAndSetupAppDataFilesDirectories
Imports WindowsApplication1.CheckPreviousButtonsPrgWindowOpenBeforeOpeningNew
Imports WindowsApplication1.ArduinoCommand
Imports System.ComponentModel
Imports System.Threading
Imports System.Management
Imports System.Security.AccessControl
Imports System.Media
Imports System.Threading.Thread
Imports System.Windows
Imports System.IO.Ports
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub ActivateMouseJigglerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivateMouseJigglerToolStripMenuItem.Click
        ' The menu text itself is the on/off state, so it must equal the exact strings set below;
        ' text that matches neither branch leaves the timer unchanged.
        If ActivateMouseJigglerToolStripMenuItem.Text = "Activate Mouse Jiggler - " & strMouseJiggler & " Second Timer" Then
            ' Seconds are converted to the timer's milliseconds, so a stored value of 30 gives an
            ' interval of 30000.
            Timer2.Interval = CInt(strMouseJiggler) * 1000
            Timer2.Enabled = True
            ActivateMouseJigglerToolStripMenuItem.Text = "Deactivate Mouse Jiggler"
            If ShowSystemTrayActionTextToolStripMenuItem.Checked Then
                ' The balloon's 5000 is its display timeout in milliseconds; it is shown only
                ' while the tray action text option is checked.
                NotifyIcon1.ShowBalloonTip(5000, "KeyPad: Mouse Jiggler", "The Mouse Jiggler with a " & strMouseJiggler & " second timer is now active.", ToolTipIcon.Info)
            End If
        ElseIf ActivateMouseJigglerToolStripMenuItem.Text = "Deactivate Mouse Jiggler" Then
            Timer2.Enabled = False
            ActivateMouseJigglerToolStripMenuItem.Text = "Activate Mouse Jiggler - " & strMouseJiggler & " Second Timer"
            If ShowSystemTrayActionTextToolStripMenuItem.Checked Then
                NotifyIcon1.ShowBalloonTip(5000, "KeyPad: Mouse Jiggler", "The Mouse Jiggler has been deactivated.", ToolTipIcon.Info)
            End If
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' ApplicationData is resolved for the current Windows user, which is why each user gets
        ' separate copies of the files.
        System.Windows.Forms.MessageBox.Show("Each Windows user on this PC has their own User Settings, Action file, and Button Behavior file, and yours can be found here: " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager", "KeyPad Macro Manager - Settings File Info")
    End Sub

    Private Sub BackupSettingsFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupSettingsFileToolStripMenuItem.Click
        Try


            SaveFileDialog1.Title = "Select The Backup Location to Save the Settings File To"
            SaveFileDialog1.FileName = "KeyPadSettings.ini"
            SaveFileDialog1.InitialDirectory = Application.StartupPath
            SaveFileDialog1.Filter = "Settings File (*.ini*)|*.ini"
            ' OverwritePrompt makes the dialog ask before an existing file is chosen, so the copy
            ' below passes True to overwrite it without raising an IOException.
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' The source is always the live settings file in the user's AppData folder; an
                ' error from a missing source or a locked target is shown by the Catch.
                File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", SaveFileDialog1.FileName, True)
                MessageBox.Show("Backed Up file KeyPadSettings.ini to (" & SaveFileDialog1.FileName & ")", "Settings File Backed Up")
            End If
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, " An Error Occurred")
        End Try
    End Sub

    Private Sub RestoreSettingsFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreSettingsFileToolStripMenuItem.Click
        Try
            OpenFileDialog1.Title = "Select The Settings File To Restore From"
            OpenFileDialog1.Filter = "Settings Files (*.ini*)|*.ini"
            OpenFileDialog1.FileName = "KeyPadSettings.ini"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                ' The chosen file replaces the live settings file whole, without any check of its
                ' contents or line layout.
                File.Copy(OpenFileDialog1.FileName, Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", True)
                ' Runs only after the copy succeeds; a failed copy jumps to the Catch and skips
                ' it.
                FncCheckProgrammingForUpButtons()
                MessageBox.Show("KeyPadSettings.ini restore successfull.", "Success")
            End If

        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, " An Error Occurred")
        End Try

    End Sub
    ''' <summary>
    ''' Builds a comma-separated list of button behaviors from the button behavior file and writes
    ''' it to the serial port.
    ''' </summary>
    Private Sub FncSendArduinoAllButtonBehaviorsWhenArduinoPowersUp()
        Dim strLine As String
        Dim intCounter As Integer = 1
        Dim strResult As String = Nothing
        Dim strBaseAppdataPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Using objStreamReaderButtonBehavior As New System.IO.StreamReader(strBaseAppdataPath & "\KeyPad Macro Manager\KeyPadButtonBehavior.ini", False)
            ' The counter runs from 1 to 29, so exactly 29 lines are read; a file with fewer lines
            ' makes ReadLine return Nothing and the Trim call throw, and nothing here catches it.
            Do Until intCounter = 30
                strLine = objStreamReaderButtonBehavior.ReadLine()
                ' Drops the 13-character key prefix of each line; a line shorter than 13
                ' characters makes Substring throw.
                strLine = strLine.Trim.Substring(13).Trim.ToLower
                ' An empty value is sent as 0, the same code as "shor".
                If Len(strLine) < 1 Then strLine = "0"
                If strLine = "shor" Then
                    strLine = "0"
                ElseIf strLine = "long" Then
                    strLine = "1"
                End If
                If Not intCounter = 1 Then strResult &= "," & strLine
                intCounter += 1
            Loop

            'Send the values via the serial port to the Arduino
            If SerialPort1.IsOpen Then
                ' With the port closed, the list is built and then discarded.
                SerialPort1.Write(strResult)
            End If
        End Using
    End Sub

    Private Sub AllowSynchronouslyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowSynchronouslyToolStripMenuItem.Click
        ' Path.Combine adds the folder separators, so the path matches the one the other handlers
        ' build by concatenation.
        Dim settingsFilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "KeyPad Macro Manager", "KeyPadSettings.ini")
        Dim lines As String() = File.ReadAllLines(settingsFilePath)

        ' Toggle the AllowSynchronousSound value
        Dim allowSynchronousSound As Boolean = lines(2).ToLower().Contains("yes")
        allowSynchronousSound = Not allowSynchronousSound

        ' Update the INI file with the new value
        lines(2) = "AllowSynchronousSound=" & If(allowSynchronousSound, "yes", "no")
        Try
            File.WriteAllLines(settingsFilePath, lines)
        Catch ex As Exception
            MessageBox.Show("An error occurred while updating the INI file: " & ex.Message)
        End Try
        ' The check mark follows the toggled value, which keeps it in step with the next read of
        ' index 2.
        AllowSynchronouslyToolStripMenuItem.Checked = allowSynchronousSound
    End Sub

    Private Sub BackupButtonBehaviorFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupButtonBehaviorFileToolStripMenuItem.Click
        Try


            SaveFileDialog1.Title = "Select The Backup Location to Save the Button Behavior File To"
            SaveFileDialog1.FileName = "KeyPadButtonBehavior.ini"
            SaveFileDialog1.InitialDirectory = Application.StartupPath
            SaveFileDialog1.Filter = "Button Behavior File (*.ini*)|*.ini"
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' Same copy pattern as the settings backup, but for the button behavior file.
                File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadButtonBehavior.ini", SaveFileDialog1.FileName, True)
                MessageBox.Show("Backed Up file KeyPadButtonBehavior.ini to (" & SaveFileDialog1.FileName & ")", "Button Behavior File Backed Up")
            End If
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, " An Error Occurred")
        End Try
    End Sub

    Private Sub RestoreButtonBehaviorFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreButtonBehaviorFileToolStripMenuItem.Click
        Try
            OpenFileDialog1.Title = "Select The Button Behavior File To Restore From"
            OpenFileDialog1.Filter = "Button Behavior Files (*.ini*)|*.ini"
            OpenFileDialog1.FileName = "KeyPadButtonBehavior.ini"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                File.Copy(OpenFileDialog1.FileName, Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadButtonBehavior.ini", True)
                ' Runs only after the behavior file has been replaced; a failed copy skips it.
                FncCheckProgrammingForUpButtons()
                MessageBox.Show("KeyPadButtonBehavior.ini restore successfull.", "Success")
            End If

        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, " An Error Occurred")
        End Try

    End Sub

    Private Sub EditMouseJigglerTimeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMouseJigglerTimeToolStripMenuItem.Click
        ' Use the InputBox function to get the text from the user
        Try
            ' The current value is offered as the default, so pressing OK without editing saves
            ' the same number again.
            Dim userInput As String = InputBox("Enter the number of seconds for the mouse jiggler timer.",
                                   "Enter Mouse Jiggler Timer Seconds", strMouseJiggler)

            ' Check if the user canceled the input or entered an empty string
            If String.IsNullOrWhiteSpace(userInput) Then
                ' InputBox returns an empty string on Cancel, which this check treats like blank
                ' input.
                Return

            ElseIf IsNumeric(userInput) = True AndAlso CDbl(userInput) >= 1 AndAlso CDbl(userInput) <= Integer.MaxValue \ 1000 Then
                strMouseJiggler = userInput
                ' Only the menu text and the stored value change here; Timer2's interval is set
                ' when the jiggler is activated.
                ActivateMouseJigglerToolStripMenuItem.Text = "Activate Mouse Jiggler - " & strMouseJiggler & " Second Timer"

                ' Update the settings value and save it to the application settings.
                Dim settingsFilePath As String = Path.Combine(
                            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                            "KeyPad Macro Manager\KeyPadSettings.ini")
                Dim lines As String() = File.ReadAllLines(settingsFilePath)
                ' The fourth line (index 3) holds the seconds; a file with fewer lines throws
                ' IndexOutOfRangeException, which the Catch reports as an older settings file.
                lines(3) = "MouseJigglerSeconds=" & userInput
                File.WriteAllLines(settingsFilePath, lines)
            Else
                MessageBox.Show("The text you entered is not a number of seconds from 1 to " & Integer.MaxValue \ 1000 & ". Try again by entering a numerical value.", "Input Error")
            End If
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message & " You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " & Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "KeyPad Macro Manager\KeyPadSettings.ini"), " An Error Occurred")
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        'Check if the port name has been found
        If Len(strPortName) > 0 Then
            ' The version is built from the four parts of the assembly version, major through
            ' revision.
            MessageBox.Show("KeyPad Macro Manager - v. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " - USB Device Model: " & strModelNumber & ", and connected on: " & strPortName & ". For more information visit us at www.keypadvendor.example", "About Keypad Macro Manager")
        Else
            MessageBox.Show("KeyPad Macro Manager - v. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " - USB Device Model: " & strModelNumber & ". For more information visit us at www.keypadvendor.example", "About Keypad Macro Manager")
        End If
    End Sub


    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        ' Which picture is visible decides whether Form4 opens for the up or the down position;
        ' with neither visible, no dialog opens.
        If PictureBox1.Visible = True Then
            Form4.Label1.Text = "Toggle Switch Up Knob"
            Form4.strTogglePositionWhenOpened = "UP"
            Form4.ShowDialog()
        ElseIf PictureBox2.Visible = True Then
            Form4.Label1.Text = "Toggle Switch Down Knob"
            Form4.strTogglePositionWhenOpened = "DOWN"
            Form4.ShowDialog()
        End If
        ' Form4 disposes itself inside its own modal loop, after which Mono leaves this window
        ' disabled.
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads one setting from the action file and stores it in the matching shared toggle field.
    ''' </summary>
    Private Sub FncPOTActionsFromActionFile(strLineNumberToGet As String)
        Dim strLine As String = Nothing
        Try
            Dim intCounter As Integer = 0
            Dim strBaseAppdataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Using objStreamReaderActions As New StreamReader(strBaseAppdataPath & "\KeyPad Macro Manager\KeyPadActions.ini", False)
                ' The string argument is converted to a number for the comparison, so "15" skips
                ' 15 lines, and the next ReadLine returns the sixteenth line (index 15).
                Do Until intCounter >= strLineNumberToGet
                    strLine = objStreamReaderActions.ReadLine()
                    intCounter += 1
                Loop
                strLine = objStreamReaderActions.ReadLine()
                Select Case strLineNumberToGet
                    Case "15"
                        strLine = strLine.Substring(16).Trim()
                    Case "16"
                        strLine = strLine.Substring(19).Trim()
                    Case "17"
                        strLine = strLine.Substring(16).Trim()
                    Case "18"
                        strLine = strLine.Substring(19).Trim()
                End Select
            End Using
            If strLineNumberToGet = "15" Then
                ' Values other than VOLUME and DJSCRATCH leave the flag as it was.
                If strLine = "VOLUME" Then
                    blToggleUpVolume = True
                ElseIf strLine = "DJSCRATCH" Then
                    blToggleUpVolume = False
                End If

            ElseIf strLineNumberToGet = "16" Then
                ' CInt throws on non-numeric text, and the empty Catch then leaves the field
                ' unchanged.
                intToggleUpDJSleepTime = CInt(strLine)

            ElseIf strLineNumberToGet = "17" Then
                If strLine = "VOLUME" Then
                    blToggleDownVolume = True
                ElseIf strLine = "DJSCRATCH" Then
                    blToggleDownVolume = False
                End If
            ElseIf strLineNumberToGet = "18" Then
                ' Val turns non-numeric text into 0, so this field is set to 0 rather than left
                ' unchanged.
                intToggleDownDJSleepTime = CInt(Val(strLine))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the file under the MCI alias "song", reads its length in milliseconds, closes the
    ''' alias, and returns whole seconds.
    ''' </summary>
    Public Function FncGetAudioFilePlayLength(ByVal strAudioFilePath As String) As Integer
        ' The path is wrapped in quotes so that MCI accepts paths containing spaces.
        Dim strQuotedMp3Command As String = """" & Trim(strAudioFilePath) & """"
        Dim strStatusLength As String
        Dim strSong As String
        strSong = "open " & strQuotedMp3Command & " alias song"
        strStatusLength = "0"
        mciSendString(strSong, strStatusLength, 0, 0)
        ' The status call writes its answer into this 128-character buffer, so it has to be
        ' allocated at that size before the call.
        strStatusLength = Space(128)
        strSong = "status song length"
        mciSendString(strSong, strStatusLength, 128, 0)
        ' The alias is closed so that the next call can open its file under the same name.
        mciSendString("close song", "", 0, 0)
        ' Integer division truncates: a length of 183500 milliseconds returns 183.
        Return Convert.ToInt32(Trim(strStatusLength)) \ 1000
    End Function

    ''' <summary>
    ''' Rescales a value linearly from one range onto another.
    ''' </summary>
    Private Function map(ByVal value As Integer, ByVal fromLow As Integer, ByVal fromHigh As Integer, ByVal toLow As Integer, ByVal toHigh As Integer) As Integer
        ' The "/" operator works in Double and CInt rounds the result, so map(512, 0, 1023, 0,
        ' 100) = 51200 / 1023 ≈ 50.05, which returns 50; equal fromLow and fromHigh divide by
        ' zero.
        Return CInt((value - fromLow) * (toHigh - toLow) / (fromHigh - fromLow) + toLow)
    End Function

    Private Sub DJScratchingRadomEntryPointsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DJScratchingRadomEntryPointsToolStripMenuItem.Click
        UpdateDJScratchingEntryType("random")
    End Sub

    Private Sub DJScratchingMappedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DJScratchingMappedToolStripMenuItem.Click
        UpdateDJScratchingEntryType("mapped")
    End Sub

    ''' <summary>
    ''' Writes the fifth settings line (index 4) and sets the two menu checks so that only one is
    ''' checked.
    ''' </summary>
    Private Sub UpdateDJScratchingEntryType(entryType As String)
        Try
            Dim settingsFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini"
            Dim lines As String() = File.ReadAllLines(settingsFilePath)
            lines(4) = "DJScratchingEntry=" & entryType
            File.WriteAllLines(settingsFilePath, lines)
            ' Only "random" and "mapped" are passed in here; any other value would be written to
            ' the file and leave both items unchecked.
            DJScratchingRadomEntryPointsToolStripMenuItem.Checked = entryType = "random"
            DJScratchingMappedToolStripMenuItem.Checked = entryType = "mapped"
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message & " You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", " An Error Occurred")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the forward scratch file under the alias held in IntmciSendStringPOTupAlias and starts
    ''' playing it at a random point.
    ''' </summary>
    Private Sub ScratchUpThread()
        Debug.Print("count up top")
        ' The alias is appended to the format string, and only the file path fills {0}.
        Dim strLine As String = String.Format("open ""{0}"" type mpegvideo alias " & IntmciSendStringPOTupAlias, strDJScratchForwardFile)
        Dim strReturn As String = Nothing
        mciSendString(strLine, strReturn, Nothing, Nothing)
        ' random.Next(1, 18) returns 1 to 17, so playback starts between 1000 and 17000
        ' milliseconds into the file.
        strReturn = "play " & IntmciSendStringPOTupAlias & " from " & random.Next(1, 18) * 1000L
        strLine = Nothing
        mciSendString(strReturn, strLine, Nothing, Nothing)
        Debug.Print("count up bottom")
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        ' Same dialog launch as the PictureBox3 handler, so both pictures behave the same.
        If PictureBox1.Visible = True Then
            Form4.Label1.Text = "Toggle Switch Up Knob"
            Form4.strTogglePositionWhenOpened = "UP"
            Form4.ShowDialog()
        ElseIf PictureBox2.Visible = True Then
            Form4.Label1.Text = "Toggle Switch Down Knob"
            Form4.strTogglePositionWhenOpened = "DOWN"
            Form4.ShowDialog()
        End If
        ' Form4 disposes itself inside its own modal loop, after which Mono leaves this window
        ' disabled.
        Me.Enabled = True
    End Sub

    Private Sub USBDeviceModelDetectedToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        'mouse jiggler
        Timer3.Interval = random.Next(10000, 30000)
        ' Moves the cursor to a random screen point with each coordinate from 1 to 999.
        SetCursorPos(random.Next(1, 1000), random.Next(1, 1000))
    End Sub

    Private Sub ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Click
        ' As with the fixed jiggler, the menu text is the state, and the strings set below must
        ' match these comparisons exactly.
        If ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Text = "Activate Mouse Jiggler - Random 10-30 Second Timer" Then
            Timer3.Enabled = True
            ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Text = "Deactivate Radom Mouse Jiggler"
            If ShowSystemTrayActionTextToolStripMenuItem.Checked Then
                NotifyIcon1.ShowBalloonTip(5000, "KeyPad: Mouse Jiggler", "The Random Mouse Jiggler is now active.", ToolTipIcon.Info)
            End If
        ElseIf ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Text = "Deactivate Radom Mouse Jiggler" Then
            Timer3.Enabled = False
            ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem.Text = "Activate Mouse Jiggler - Random 10-30 Second Timer"
            If ShowSystemTrayActionTextToolStripMenuItem.Checked Then
                NotifyIcon1.ShowBalloonTip(5000, "KeyPad: Mouse Jiggler", "The Random Mouse Jiggler has been deactivated.", ToolTipIcon.Info)
            End If
        End If
    End Sub

    Private Sub SupressSaveJobMessagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupressSaveJobMessagesToolStripMenuItem.Click
        Try
            Dim settingsFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini"
            Dim lines As String() = File.ReadAllLines(settingsFilePath)

            ' The check mark is toggled by hand, and the eighth line (index 7) is rewritten to
            ' match it before the file is saved.
            If SupressSaveJobMessagesToolStripMenuItem.Checked = True Then
                SupressSaveJobMessagesToolStripMenuItem.Checked = False
                lines(7) = ("SuppressMessageBoxesOnButtonProgrammingWindow=no")
            ElseIf SupressSaveJobMessagesToolStripMenuItem.Checked = False Then
                SupressSaveJobMessagesToolStripMenuItem.Checked = True
                lines(7) = ("SuppressMessageBoxesOnButtonProgrammingWindow=yes")
            End If

            ' A file with fewer than eight lines throws before this write, so the check mark can
            ' already be flipped while the file is left unchanged.
            File.WriteAllLines(settingsFilePath, lines)

        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message & " You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", "An Error Occurred")
        End Try
    End Sub


    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs)


    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are disposed only on an explicit Dispose, not when called from a
            ' finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so that the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
