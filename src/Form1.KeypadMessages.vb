' Reads text lines from a USB keypad over SerialPort1 and turns each one into actions on the form.
' SerialPort1_DataReceived runs on the port's background thread, where it gathers text into
' spDrLine until the text ends with CrLf and then splits it into lines. For each line it stores
' the line in the shared field spBuffer and calls Invoke, so doProcess runs on the UI thread and
' reads its input from spBuffer. doProcess dispatches on the line: a knob message plays a scratch
' sound through MCI or sets the system volume through NirCmd; toggle and status messages switch
' the profile and model menus; a button code runs one of fourteen job sets; and GET resends the
' button behaviours. Any exception in doProcess ends as an error balloon on the tray icon, with
' text chosen from the line and strJobTypeForClearerErrorMessage.
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameter and reads the current line from spBuffer, so spBuffer must be set just
    ''' before each call. It runs on the UI thread, and each Sleep inside it freezes the window for
    ''' that long.
    ''' </summary>
    Private Sub doProcess()
        Try
            ' strBufferText is a field, not a local, because the Catch builds its messages from
            ' it. If the CrLf cut below fails, it still holds the uncut text, line ending
            ' included.
            strBufferText = spBuffer
            ' Only the text before the first CrLf is handled; SerialPort1_DataReceived hands over
            ' one line at a time. If there is no CrLf, IndexOf returns -1, Substring throws, and
            ' the Catch shows a balloon.
            strBufferText = strBufferText.Substring(0, strBufferText.IndexOf(vbCrLf))


            ' The raw line is shown first, and most branches below then replace this label text.
            Label1.Text = strBufferText

            ' A knob line is "KNOB", one separator character, then a number. Substring(5) skips
            ' those five characters, so a line of "KNOB", one character and "42" gives 42. If the
            ' rest is not a whole number, CInt throws, and the Catch shows the missing sound file
            ' message because the line contains KNOB.
            If strBufferText.StartsWith("KNOB") Then
                intPotValue = CInt(strBufferText.Substring(5))
                Label1.Text = "Knob = " & intPotValue
                ' Repaints the label and pictures now, because the Sleep further down blocks the
                ' UI thread before it can paint on its own.
                Refresh()


                ' blToggleUp picks the profile, and that profile's volume flag picks the mode.
                ' When the flag is False the knob plays scratch sounds; when it is True the knob
                ' sets the system volume.
                If blToggleUp Then

                    If blToggleUpVolume = False Then

                        ' Direction comes from comparing with intPotRotationTest, the last knob
                        ' value seen. An equal value counts as up because >= is tested first, so
                        ' the ElseIf only runs on a strictly lower value. Example: last 40, new 40
                        ' gives up; last 40, new 35 gives down. Either way the new value is stored
                        ' for the next comparison.
                        If intPotValue >= intPotRotationTest Then
                            intPotRotationTest = intPotValue
                            blTurnPOTUp = True

                            PictureBox3.Visible = True
                            PictureBox4.Visible = False

                        ElseIf intPotValue <= intPotRotationTest Then
                            intPotRotationTest = intPotValue
                            blTurnPOTUp = False

                            PictureBox3.Visible = False
                            PictureBox4.Visible = True

                        End If

                        If blTurnPOTUp Then
                            ' The file path goes inside double quotes, so a path with spaces stays
                            ' a single MCI argument. The alias field names the device in the later
                            ' play and close commands.
                            Dim strPOTup As String = String.Format("open ""{0}"" type mpegvideo alias " & IntmciSendStringPOTupAlias, strDJScratchForwardFile)
                            ' The return buffers are passed as empty strings, not Nothing: Mono copies a
                            ' buffer back by its length after the call and throws on Nothing.
                            mciSendString(strPOTup, "", 0, 0)

                            ' In random mode the upper bound of Random.Next is exclusive, so the
                            ' start is drawn from 1 to length minus 1 and then scaled by 1000.
                            ' With a length of 1, Next(1, 1) returns 1; with a length of 0 or
                            ' below, it throws and the Catch shows the knob error. The 1000L makes
                            ' the multiplication Long.
                            If DJScratchingRadomEntryPointsToolStripMenuItem.Checked Then
                                Dim strPOTup3 As String = "play " & IntmciSendStringPOTupAlias & " from " & CStr(random.Next(1, intDJScratchForwardFileLength) * 1000L)
                                mciSendString(strPOTup3, "", 0, 0)
                            Else
                                ' In mapped mode, map receives the knob's 0 to 100 range and the
                                ' span from 1 to the file length, so the start follows the knob's
                                ' position. The result is then scaled by 1000 like the random
                                ' start.
                                Dim strPOTup3 As String = "play " & IntmciSendStringPOTupAlias & " from " & CStr(map(intPotValue, 0, 100, 1, intDJScratchForwardFileLength) * 1000L)
                                mciSendString(strPOTup3, "", 0, 0)
                            End If

                            ' The sound plays for this many milliseconds before the close command.
                            ' While doProcess sleeps, the serial thread waits in Invoke, so new
                            ' knob lines pile up in the port and are handled in order afterward.
                            Threading.Thread.Sleep(intToggleUpDJSleepTime)
                            Dim strPOTupOff As String = "close " & IntmciSendStringPOTdownAlias
                            mciSendString(strPOTupOff, "", 0, 0)
                        Else
                            Dim strPOTdown As String = String.Format("open ""{0}"" type mpegvideo alias " & IntmciSendStringPOTdownAlias, strDJScratchReverseFile)
                            mciSendString(strPOTdown, "", 0, 0)

                            If DJScratchingRadomEntryPointsToolStripMenuItem.Checked Then
                                Dim strPOTdown3 As String = "play " & IntmciSendStringPOTdownAlias & " from " & CStr(random.Next(1, intDJScratchReverseFileLength) * 1000L)
                                mciSendString(strPOTdown3, "", 0, 0)
                            Else
                                Dim strPOTdown3 As String = "play " & IntmciSendStringPOTdownAlias & " from " & CStr(map(intPotValue, 0, 100, 1, intDJScratchReverseFileLength) * 1000L)
                                mciSendString(strPOTdown3, "", 0, 0)
                            End If

                            Threading.Thread.Sleep(intToggleUpDJSleepTime)
                            Dim strPOTdownOff As String = "close " & IntmciSendStringPOTupAlias
                            mciSendString(strPOTdownOff, "", 0, 0)
                        End If
                    Else

                        ' Volume mode needs nircmd.exe next to the program's executable. Without
                        ' it, a knob line in this mode only updates the label, the value and the
                        ' repaint.
                        If IO.File.Exists(Application.StartupPath & "\nircmd.exe") Then

                            ' Mid is 1-based, so Mid(..., 6) takes the same characters as
                            ' Substring(5) above and gives the same value.
                            intPotValue = CInt(Mid(strBufferText, 6))

                            ' Scales 0 to 100 onto 0 to 65535. For example, 50 gives 32767.5,
                            ' which Convert.ToInt32 rounds to the even 32768; 100 gives 65535 and
                            ' 0 gives 0. A value above 100 would go past 65535.
                            Dim intPOTnew As Integer = Convert.ToInt32(65535D * intPotValue / 100)

                            ' One ProcessStartInfo serves both starts, and only Arguments changes
                            ' between them. Both processes run hidden and without a console
                            ' window.
                            Dim p As ProcessStartInfo = New ProcessStartInfo()
                            p.FileName = Application.StartupPath & "\nircmd.exe"
                            p.Arguments = "setsysvolume " & CStr(intPOTnew)
                            p.WindowStyle = ProcessWindowStyle.Hidden
                            p.CreateNoWindow = True
                            ' New NirCmd processes are started for every knob message, so fast
                            ' turning launches many processes. NirCmd runs one command a start,
                            ' so the unmute is a second start.
                            Process.Start(p)
                            p.Arguments = "mutesysvolume 0"
                            Process.Start(p)

                        End If
                    End If

                Else

                    ' This is the same split as in profile 1, but controlled by
                    ' blToggleDownVolume. Both branches share the scratch files and the alias
                    ' fields; this profile waits intToggleDownDJSleepTime.
                    If blToggleDownVolume = False Then

                        ' intPotRotationTest and blTurnPOTUp are the same fields that profile 1
                        ' uses. After a profile switch, the first knob line is compared with the
                        ' last value seen under either profile.
                        If intPotValue >= intPotRotationTest Then
                            intPotRotationTest = intPotValue
                            blTurnPOTUp = True

                            PictureBox3.Visible = True
                            PictureBox4.Visible = False

                        ElseIf intPotValue <= intPotRotationTest Then
                            intPotRotationTest = intPotValue
                            blTurnPOTUp = False

                            PictureBox3.Visible = False
                            PictureBox4.Visible = True

                        End If

                        If blTurnPOTUp Then
                            Dim strPOTup As String = String.Format("open ""{0}"" type mpegvideo alias " & IntmciSendStringPOTupAlias, strDJScratchForwardFile)
                            mciSendString(strPOTup, "", 0, 0)

                            If DJScratchingRadomEntryPointsToolStripMenuItem.Checked Then
                                Dim strPOTup3 As String = "play " & IntmciSendStringPOTupAlias & " from " & CStr(random.Next(1, intDJScratchForwardFileLength) * 1000L)
                                mciSendString(strPOTup3, "", 0, 0)
                            Else
                                Dim strPOTup3 As String = "play " & IntmciSendStringPOTupAlias & " from " & CStr(map(intPotValue, 0, 100, 1, intDJScratchForwardFileLength) * 1000L)
                                mciSendString(strPOTup3, "", 0, 0)
                            End If

                            Threading.Thread.Sleep(intToggleDownDJSleepTime)
                            Dim strPOTupOff As String = "close " & IntmciSendStringPOTdownAlias
                            mciSendString(strPOTupOff, "", 0, 0)
                        Else
                            Dim strPOTdown As String = String.Format("open ""{0}"" type mpegvideo alias " & IntmciSendStringPOTdownAlias, strDJScratchReverseFile)
                            mciSendString(strPOTdown, "", 0, 0)

                            If DJScratchingRadomEntryPointsToolStripMenuItem.Checked Then
                                Dim strPOTdown3 As String = "play " & IntmciSendStringPOTdownAlias & " from " & CStr(random.Next(1, intDJScratchReverseFileLength) * 1000L)
                                mciSendString(strPOTdown3, "", 0, 0)
                            Else
                                Dim strPOTdown3 As String = "play " & IntmciSendStringPOTdownAlias & " from " & CStr(map(intPotValue, 0, 100, 1, intDJScratchReverseFileLength) * 1000L)
                                mciSendString(strPOTdown3, "", 0, 0)
                            End If

                            Threading.Thread.Sleep(intToggleDownDJSleepTime)
                            Dim strPOTdownOff As String = "close " & IntmciSendStringPOTupAlias
                            mciSendString(strPOTdownOff, "", 0, 0)
                        End If
                    Else
                        If IO.File.Exists(Application.StartupPath & "\nircmd.exe") Then

                            intPotValue = CInt(Mid(strBufferText, 6))

                            Dim intPOTnew As Integer = Convert.ToInt32(65535D * intPotValue / 100)

                            Dim p As ProcessStartInfo = New ProcessStartInfo()
                            p.FileName = Application.StartupPath & "\nircmd.exe"
                            p.Arguments = "setsysvolume " & CStr(intPOTnew)
                            p.WindowStyle = ProcessWindowStyle.Hidden
                            p.CreateNoWindow = True
                            Process.Start(p)
                            p.Arguments = "mutesysvolume 0"
                            Process.Start(p)

                        End If

                    End If

                End If

            ElseIf strBufferText.Equals("TU") Then
                ' TU, TD and STATUS with 0 or 1 all make the same four changes: the label, the two
                ' toggle pictures, blToggleUp and the group title. FncCheckProgrammingForUpButtons
                ' runs after blToggleUp has changed. Keep these branches matching when one of them
                ' changes.
                Label1.Text = "Toggle Up"
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                blToggleUp = True
                FncCheckProgrammingForUpButtons()
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"

            ElseIf strBufferText.Equals("TD") Then
                Label1.Text = "Toggle Down"
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                blToggleUp = False
                FncCheckProgrammingForUpButtons()
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"

            ElseIf strBufferText.Equals("1a") Then
                ' A button code is a digit from 1 to 7 plus "a" for profile 1 or "b" for profile
                ' 2. The code chooses the job set passed to FncReadINIAndRunButtonJobs: "a" codes
                ' use the digit, and "b" codes use the digit plus 7, so "3b" runs set 10. Button
                ' branches update the pictures and title but leave blToggleUp unchanged, so the
                ' knob profile changes only through TU, TD or STATUS.
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 1 - Profile 1"
                Button1A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button1A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button1A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                ' Any error from the jobs lands in the Catch below. The value in
                ' strJobTypeForClearerErrorMessage at that moment decides which balloon text
                ' appears.
                FncReadINIAndRunButtonJobs(1)

            ElseIf strBufferText.Equals("2a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 2 - Profile 1"
                Button2A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button2A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button2A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(2)

            ElseIf strBufferText.Equals("3a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 3 - Profile 1"
                Button3A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button3A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button3A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(3)

            ElseIf strBufferText.Equals("4a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 4 - Profile 1"
                Button4A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button4A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button4A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(4)

            ElseIf strBufferText.Equals("5a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 5 - Profile 1"
                Button5A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button5A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button5A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(5)

            ElseIf strBufferText.Equals("6a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 6 - Profile 1"
                Button6A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button6A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button6A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(6)

            ElseIf strBufferText.Equals("7a") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 7 - Profile 1"
                Button7A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button7A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button7A.ForeColor = Color.White
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                FncReadINIAndRunButtonJobs(7)

            ElseIf strBufferText.Equals("1b") Then
                ' Profile 2 buttons highlight the same ButtonNA controls as profile 1, so the form
                ' shows one set of seven buttons for both profiles.
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 1 - Profile 2"
                Button1A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button1A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button1A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(8)

            ElseIf strBufferText.Equals("2b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 2 - Profile 2"
                Button2A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button2A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button2A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(9)

            ElseIf strBufferText.Equals("3b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 3 - Profile 2"
                Button3A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button3A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button3A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(10)

            ElseIf strBufferText.Equals("4b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 4 - Profile 2"
                Button4A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button4A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button4A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(11)

            ElseIf strBufferText.Equals("5b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 5 - Profile 2"
                Button5A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button5A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button5A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(12)

            ElseIf strBufferText.Equals("6b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 6 - Profile 2"
                Button6A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button6A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button6A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(13)

            ElseIf strBufferText.Equals("7b") Then
                FncCheckProgrammingForUpButtons()
                NotifyIcon1.Visible = False
                NotifyIcon1.Visible = True
                Label1.Text = "Button 7 - Profile 2"
                Button7A.BackColor = Color.Red
                ToolTip1.SetToolTip(Button7A, "Last button pressed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                Button7A.ForeColor = Color.White
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                FncReadINIAndRunButtonJobs(14)

            ElseIf strBufferText.Equals("GET") Then
                ' Waits one second on the UI thread before answering GET, then sends the
                ' behaviours only if the port is still open. The port may close during the wait.
                System.Threading.Thread.Sleep(1000)
                If SerialPort1.IsOpen = True Then
                    FncSendArduinoAllButtonBehaviorsWhenArduinoPowersUp()
                End If
                Exit Sub
            ElseIf Mid(strBufferText, 1, 7).Equals("STATUS:") Then
                If Mid(strBufferText, 8, 1) = "0" Then
                    Label1.Text = "Toggle Up"
                    PictureBox1.Visible = True
                    PictureBox2.Visible = False
                    blToggleUp = True
                    FncCheckProgrammingForUpButtons()
                    GroupBox1.Text = "Profile 1 - Toggle Switch Up"
                ElseIf Mid(strBufferText, 8, 1) = "1" Then
                    Label1.Text = "Toggle Down"
                    PictureBox1.Visible = False
                    PictureBox2.Visible = True
                    blToggleUp = False
                    FncCheckProgrammingForUpButtons()
                    GroupBox1.Text = "Profile 2 - Toggle Switch Down"
                End If
                ' The model must match exactly from character 10 to the end. The first model
                ' string shows the knob picture and the two scratch menu items; the second hides
                ' them. In both cases ToolStripMenuItem3 is hidden. An unknown model changes no
                ' menus and leaves strModelNumber as it was.
                If Mid(strBufferText, 10) = "30007TP" Then
                    strModelNumber = "30007TP"
                    Label1.Text = "Model: " & strModelNumber
                    USBDeviceModelDetectedToolStripMenuItem.Text = "Info: USB Device Model Detected: 30007TP on COM Port: " & strPortName
                    PictureBox3.Visible = True
                    ToolTip1.SetToolTip(Label1, "Last physical toggle, Knob turn, or button clicked on the USB macro keypad. Data sent from from device")
                    DJScratchingRadomEntryPointsToolStripMenuItem.Visible = True
                    DJScratchingMappedToolStripMenuItem.Visible = True
                    ToolStripMenuItem3.Visible = False

                ElseIf Mid(strBufferText, 10) = "30007T" Then
                    strModelNumber = "30007T"
                    Label1.Text = "Model: " & strModelNumber
                    USBDeviceModelDetectedToolStripMenuItem.Text = "Info: USB Device Model Detected: 30007T on COM Port: " & strPortName
                    PictureBox3.Visible = False
                    ToolTip1.SetToolTip(Label1, "Last physical toggle, or button clicked on the USB macro keypad. Data sent from from device")
                    DJScratchingRadomEntryPointsToolStripMenuItem.Visible = False
                    DJScratchingMappedToolStripMenuItem.Visible = False
                    ToolStripMenuItem3.Visible = False
                End If



            Else
                ' Any other line, such as a code with no matching branch, only runs
                ' FncCheckProgrammingForUpButtons. Empty lines never get here, because the
                ' splitter drops them.
                FncCheckProgrammingForUpButtons()
            End If

        Catch ex As Exception
            ' The knob test comes first, so any line containing KNOB gets the sound file message
            ' whatever the job type is. The ToUpper call makes the test ignore case even though
            ' InStr compares in binary.
            If InStr(strBufferText.ToUpper, "KNOB", CompareMethod.Binary) > 0 Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: - Error"
                NotifyIcon1.BalloonTipText = "DJ Knob is missing a sound file."
            ElseIf strJobTypeForClearerErrorMessage = "EXE" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while opening a file. Check this buttons programming and make sure the file is still where this action is programmed to be."
            ElseIf strJobTypeForClearerErrorMessage = "WAV" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while running a wave sound file. Check this buttons programming and make sure the wave sound file is still where this action is programmed to be."
            ElseIf strJobTypeForClearerErrorMessage = "DLY" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while running a delay action."
            ElseIf strJobTypeForClearerErrorMessage = "MMC" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while running a Mouse Move Click."
            ElseIf strJobTypeForClearerErrorMessage = "AC1" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while trying to activate an application. This type of action requires the app to already be open. So open manually before clicking button, or create a EXE action to open the app first."
            ElseIf strJobTypeForClearerErrorMessage = "AC2" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while trying to activate an application. This type of action requires the app to already be open. So open manually before clicking button, or create a EXE action to open the app first."
            ElseIf strJobTypeForClearerErrorMessage = "TXT" Then
                NotifyIcon1.BalloonTipTitle = "KeyPad: Button Message - Error"
                NotifyIcon1.BalloonTipText = "An error occured for button (" & UCase(strBufferText) & ") while trying to paste text or run a shortcut."
            Else
                NotifyIcon1.BalloonTipTitle = "KeyPad: - Error"
                NotifyIcon1.BalloonTipText = "Button (" & UCase(strBufferText) & ") has no programming, or a file is missing."
            End If

            ' Visible is set before ShowBalloonTip because a hidden tray icon shows no balloon.
            ' The 5000 is the requested display time in milliseconds.
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(5000)
        End Try

    End Sub


    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, so form controls are only touched
    ''' through Invoke. spDrLine carries partial text from one event to the next.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Try
            If SerialPort1.IsOpen Then
                spDrLine &= SerialPort1.ReadExisting()

                ' Lines are handled only when the gathered text ends with CrLf. If one read brings
                ' "TU", CrLf, "1a", then nothing runs yet. When the next read completes "1a" with
                ' CrLf, both lines are handled together in order.
                If spDrLine.EndsWith(vbCrLf) Then
                    ' One read can hold several lines, so each is handed to doProcess in turn,
                    ' with the CrLf that doProcess cuts at.
                    Dim strLines() As String = spDrLine.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    ' Cleared before the loop, so text read in later events starts a fresh line.
                    spDrLine = ""

                    For Each strLine As String In strLines
                        ' The CrLf is added back because doProcess cuts at the first CrLf. Invoke
                        ' waits until doProcess returns, so spBuffer is not overwritten while a
                        ' line is still in use.
                        spBuffer = strLine & vbCrLf
                        Invoke(Sub() doProcess())
                    Next
                End If

            End If

        Catch exp As Exception
            ' doProcess catches its own errors, so this mainly sees failures of ReadExisting or of
            ' Invoke itself. The message box is shown from the serial thread, not the UI thread.
            MessageBox.Show("Error: " & exp.Message)

        End Try

    End Sub

End Class
