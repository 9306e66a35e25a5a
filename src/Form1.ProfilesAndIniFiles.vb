' Handles profile switching, the entry points for programming buttons and the per-user INI files
' kept under the roaming AppData folder. Which toggle image is visible, together with the
' blToggleUp field, picks profile 1 (the A lines) or profile 2 (the B lines).
' FncCheckProgrammingForUpButtons then reads KeyPadActions.ini and colours the seven on-screen
' buttons green or orange for that profile. A button click either opens Form2 with a line index
' and an A/B letter, or passes the same index to FncReadINIAndRunButtonJobs, depending on which of
' two mutually exclusive mode menu items is checked. The create methods write default files, and
' the readers depend on their fixed line order and fixed character offsets.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'click event handler:
    Private Sub Button7A_Click(sender As Object, e As EventArgs) Handles Button7A.Click
        'This part determines the current mode, and then if programming mode is selected then go into settings for them to program the button.
        'if test button mode is then read ini / run this button
        If LiveProgrammingModeToolStripMenuItem.Checked = True Then
            'Programming mode - running a secondary window and filling out the intfile number var to write to binary filename
            Form2.RadioButton1.Checked = False
            ' Together with RadioButton1 above, all seven options on the shared Form2 instance are
            ' cleared before each showing, so a choice left from programming another button does
            ' not appear already selected.
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False
            ' TabStop is turned off on every option so that tabbing into the group does not land
            ' on, and select, one of the cleared choices.
            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            ' The visible image is the profile. PictureBox1 means toggle up (profile 1) and
            ' PictureBox2 means toggle down (profile 2). If neither is visible, the click does
            ' nothing in either mode.
            If PictureBox1.Visible = True Then
                'profile 1
                Form2.Text = "Button 7 - Profile 1 - Toggle Switch Up"
                ' 7 is the index of the Button7A line in KeyPadActions.ini: index 0 is the header
                ' and indexes 1 to 7 are the A buttons. intButtonNumber stays 7 in both profiles,
                ' while the line index and the A/B letter change.
                Form2.intLineNumber = 7
                Form2.intButtonNumber = 7
                Form2.strAorBLine = "A"
                ' ShowDialog blocks until Form2 closes, so the focus change after the If only runs
                ' once the user has finished programming.
                Form2.ShowDialog()
            ElseIf PictureBox2.Visible = True Then
                'profile 2
                Form2.Text = "Button 7 - Profile 2 - Toggle Switch Down"
                ' 14 is 7 + 7. The seven B lines follow the seven A lines, which puts Button7B at
                ' index 14.
                Form2.intLineNumber = 14
                Form2.intButtonNumber = 7
                Form2.strAorBLine = "B"
                Form2.ShowDialog()
            End If
            ' Runs after the modal dialog has closed and returns keyboard focus to the main
            ' window.
            TextBox1.Focus()
        ElseIf TestButtonModeToolStripMenuItem.Checked = True Then
            ' Test mode runs the stored jobs instead. It passes the same line index that Form2
            ' would write to: 7 for toggle up, 14 for toggle down.
            If PictureBox1.Visible = True Then
                FncReadINIAndRunButtonJobs(7)
            ElseIf PictureBox2.Visible = True Then
                FncReadINIAndRunButtonJobs(14)
            End If
        Else
            'nothing should happen as conditioning above should not execute this else statement.
        End If

    End Sub

    ''' <summary>
    ''' PictureBox2 is the down image, so clicking it flips the switch to up. The flag is set first
    ''' because FncCheckProgrammingForUpButtons branches on blToggleUp; the colours are then
    ''' reloaded from the A lines.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        blToggleUp = True
        PictureBox1.Visible = True
        PictureBox2.Visible = False
        GroupBox1.Text = "Profile 1 - Toggle Switch Up"
        FncCheckProgrammingForUpButtons()
    End Sub

    ''' <summary>
    ''' Colours Button1A to Button7A for the current profile. A button is green with white text and
    ''' a reprogram tip when its line is longer than 10 characters, and orange with black text
    ''' otherwise. The same seven controls stand for both profiles; only the block of lines read
    ''' changes with blToggleUp. Call it after blToggleUp is set and again whenever the file is
    ''' replaced.
    ''' </summary>
    Public Sub FncCheckProgrammingForUpButtons()
        'This is a function that will check which buttons exist in the ini file, programmed or not.
        Try
            ' False turns off byte order mark detection. If the file is missing, the open throws.
            ' If the file has too few lines, ReadLine returns Nothing and .Length throws. Either
            ' way the Catch reports the error, and buttons already coloured keep their new
            ' colours.
            Using objCheckAppIniFile As System.IO.StreamReader = New System.IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini", False)

                ' blToggleUp chooses which block of seven lines is read. The two PictureBox click
                ' handlers set it just before they call this method.
                If blToggleUp = True Then

                    'read first 7 lines, check for line number.
                    objCheckAppIniFile.ReadLine()

                    ' The first ReadLine skipped the "##" header, so this is line index 1, which
                    ' is Button1A in the layout written by
                    ' FncCreateActionsINIForThisUserSinceItDoesNotExist. A line counts as
                    ' programmed only when it is longer than 10 characters, so an untouched
                    ' default line such as "Button1A=" shows orange.
                    If objCheckAppIniFile.ReadLine().Length <= 10 Then
                        Button1A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button1A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button1A.ForeColor = Drawing.Color.Black
                    Else
                        Button1A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button1A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button1A.ForeColor = Drawing.Color.White
                    End If
                    ' Each ReadLine advances one line, so these checks must stay in file order:
                    ' Button2A to Button7A at indexes 2 to 7. Example: "Button2A=" is 9 characters
                    ' and "Button2A=a" is 10, so both stay orange; "Button2A=ab" is 11 and shows
                    ' green.
                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button2A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button2A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button2A.ForeColor = Drawing.Color.White
                    Else
                        Button2A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button2A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button2A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button3A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button3A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button3A.ForeColor = Drawing.Color.White
                    Else
                        Button3A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button3A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button3A.ForeColor = Drawing.Color.Black
                    End If
                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button4A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button4A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button4A.ForeColor = Drawing.Color.White
                    Else
                        Button4A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button4A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button4A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button5A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button5A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button5A.ForeColor = Drawing.Color.White
                    Else
                        Button5A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button5A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button5A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button6A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button6A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button6A.ForeColor = Drawing.Color.White
                    Else
                        Button6A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button6A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button6A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button7A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button7A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button7A.ForeColor = Drawing.Color.White
                    Else
                        Button7A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button7A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button7A.ForeColor = Drawing.Color.Black
                    End If

                ElseIf blToggleUp = False Then

                    'read first 14 lines, check for line number.
                    objCheckAppIniFile.ReadLine()
                    ' Together with the ReadLine above, eight lines are skipped: the header plus
                    ' the seven A lines. The next read is therefore index 8, Button1B.
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()
                    objCheckAppIniFile.ReadLine()

                    ' Indexes 8 to 14 (Button1B to Button7B) colour the same Button1A to Button7A
                    ' controls, using the same 10-character threshold as the up branch.
                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button1A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button1A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button1A.ForeColor = Drawing.Color.White
                    Else
                        Button1A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button1A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button1A.ForeColor = Drawing.Color.Black
                    End If
                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button2A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button2A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button2A.ForeColor = Drawing.Color.White
                    Else
                        Button2A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button2A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button2A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button3A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button3A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button3A.ForeColor = Drawing.Color.White
                    Else
                        Button3A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button3A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button3A.ForeColor = Drawing.Color.Black
                    End If
                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button4A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button4A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button4A.ForeColor = Drawing.Color.White
                    Else
                        Button4A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button4A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button4A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button5A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button5A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button5A.ForeColor = Drawing.Color.White
                    Else
                        Button5A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button5A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button5A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button6A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button6A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button6A.ForeColor = Drawing.Color.White
                    Else
                        Button6A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button6A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button6A.ForeColor = Drawing.Color.Black
                    End If

                    If objCheckAppIniFile.ReadLine().Length > 10 Then
                        Button7A.BackColor = Drawing.Color.Green
                        ToolTip1.SetToolTip(Button7A, "Programmed. Click here to reprogram what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button7A.ForeColor = Drawing.Color.White
                    Else
                        Button7A.BackColor = Drawing.Color.Orange
                        ToolTip1.SetToolTip(Button7A, "Not Programmed. Click here to program what this button does on the physical usb keypad. notice the position of the toggle switch and the current Mode must be set to Live USB.")
                        Button7A.ForeColor = Drawing.Color.Black
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Reports the first failure only. The remaining buttons keep whatever colours they had
            ' before this call.
            MessageBox.Show("Error: " & ex.Message, "KeyPadActions.ini - Read Error")
        End Try

    End Sub

    ''' <summary>
    ''' PictureBox1 is the up image, so clicking it switches to profile 2 and rereads the B lines.
    ''' Despite its name, FncCheckProgrammingForUpButtons handles both profiles and branches on the
    ''' flag set here.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        'hide picture 1 and show picture 2 as per a up/down toggle switch.
        blToggleUp = False
        PictureBox1.Visible = False
        PictureBox2.Visible = True
        GroupBox1.Text = "Profile 2 - Toggle Switch Down"
        FncCheckProgrammingForUpButtons()
    End Sub

    Private Sub OnlineSupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineSupportToolStripMenuItem.Click
        ' Process.Start with a web address hands it to the shell, which opens it in the default
        ' browser.
        Process.Start("https://www.vendor.example")

    End Sub
    ''' <summary>
    ''' Returns a task that completes after the given number of milliseconds. Awaiting it pauses the
    ''' caller without blocking the UI thread. Task.Delay accepts -1 for an infinite wait and throws
    ''' ArgumentOutOfRangeException for other negative values.
    ''' </summary>
    Private Function DelayAsync(ByVal millisecondsDelay As Integer) As Task
        Return System.Threading.Tasks.Task.Delay(millisecondsDelay)
    End Function

    ''' <summary>
    ''' Asks for confirmation because the keypad depends on this application running. Answering No
    ''' leaves everything open.
    ''' </summary>
    Private Sub ExitKeyPadManagerAppToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitKeyPadManagerAppToolStripMenuItem.Click
        Const message As String = "Are you sure you want to shut down the KeyPad Macro Manager application? The USB macro keypad will only work if this application is running."
        Const caption As String = "Are you sure you want to shut down KeyPad Macro Manager?"
        Dim result As DialogResult = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' If the yes button was pressed ...
        If result = DialogResult.Yes Then
            ' The tray icon is hidden and disposed before the forms so it does not remain in the
            ' notification area once the windows are gone.
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
            Form2.Dispose()
            Me.Dispose()
        End If
    End Sub
    Private Sub KeyPadProgramButtonsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeyPadProgramButtonsToolStripMenuItem.Click
        ' When the window is not in the normal state, it is made visible and restored before being
        ' activated. Both branches set ShowInTaskbar, so bringing the window forward always gives
        ' it a taskbar entry.
        If Me.WindowState <> FormWindowState.Normal Then
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
            Me.Activate()
            Me.ShowInTaskbar = True
        Else
            Me.Activate()
            Me.ShowInTaskbar = True
        End If
    End Sub
    ''' <summary>
    ''' A left click restores and activates the form the same way as the tray menu item above; any
    ''' other mouse button only activates it.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDown(sender As Object, e As MouseEventArgs)
        MessageBox.Show("hi1")
        If e.Button = MouseButtons.Left Then
            If Me.WindowState <> FormWindowState.Normal Then
                MessageBox.Show("hi")
                Me.Visible = True
                Me.WindowState = FormWindowState.Normal
                Me.Activate()
                Me.ShowInTaskbar = True
            Else
                Me.Activate()
                Me.ShowInTaskbar = True
            End If
        Else
            Me.Activate()
        End If


    End Sub

    ''' <summary>
    ''' Copies the AppData actions file to the chosen location, overwriting any file already there
    ''' after OverwritePrompt has asked the user. Cancelling copies nothing. Errors such as a
    ''' missing source file are shown by the Catch.
    ''' </summary>
    Private Sub BackupSettingsFileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BackupSettingsFileToolStripMenuItem1.Click
        Try
            SaveFileDialog1.Title = "Select The Backup Location to Save the Action File To"
            SaveFileDialog1.FileName = "KeyPadActions.ini"
            SaveFileDialog1.InitialDirectory = Application.StartupPath
            SaveFileDialog1.Filter = "Action File (*.ini*)|*.ini"
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                System.IO.File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini", SaveFileDialog1.FileName, True)
                MessageBox.Show("Backed Up file KeyPadActions.ini to (" & SaveFileDialog1.FileName & ")", "Action File Backed Up")
            End If
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, " An Error Occurred")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen file over the AppData actions file. The layout is not checked during the
    ''' copy; it is only read by the recolouring step, whose own Catch reports a short file, and the
    ''' success message is still shown after that.
    ''' </summary>
    Private Sub RestoreSettingsFileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RestoreSettingsFileToolStripMenuItem1.Click
        Try
            OpenFileDialog1.Title = "Select The Action File To Restore From"
            OpenFileDialog1.Filter = "Action Files (*.ini*)|*.ini"
            OpenFileDialog1.FileName = "KeyPadActions.ini"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                System.IO.File.Copy(OpenFileDialog1.FileName, Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini", True)
                ' This must follow the copy, because it reads the file just written so the colours
                ' match the restored content for the current profile.
                FncCheckProgrammingForUpButtons()
                MessageBox.Show("KeyPadActions.ini restore successfull.", "Success")
            End If
        Catch ex As Exception
            MessageBox.Show("An Error Occurred. " & ex.Message, " An Error Occurred")
        End Try
    End Sub

    ''' <summary>
    ''' Brings every running process with the given name to the foreground and restores its main
    ''' window. GetProcessesByName expects the name without the .exe extension. If nothing matches,
    ''' the loop does not run.
    ''' </summary>
    Public Sub ShowAppWindow(ByVal strFileName As String)
        'show a window - must have filename
        Dim processes() As System.Diagnostics.Process = Process.GetProcessesByName(strFileName)
        For Each p As System.Diagnostics.Process In processes
            SetForegroundWindow(p.MainWindowHandle)
            ShowWindowAsync(p.MainWindowHandle, SW_RESTORE)
        Next

    End Sub
    ''' <summary>
    ''' Looks up a top-level window by class name and caption with FindWindow, brings it to the
    ''' foreground and then shows it with show command 3.
    ''' </summary>
    Sub FocusWindow(strWindowCaption As String, strClassName As String)
        'focus on a completely different window
        Dim WindowsHandle As Integer
        WindowsHandle = FindWindow(strClassName, strWindowCaption)
        SetForegroundWindow(WindowsHandle)
        ShowWindow(WindowsHandle, 3)
    End Sub
    ''' <summary>
    ''' CreateDirectory returns without error when the folder already exists, so this can run on
    ''' every start. Any failure is swallowed, and the StreamWriter calls that create files in this
    ''' folder fail later instead. This must run before the create methods, because StreamWriter
    ''' does not create missing folders.
    ''' </summary>
    Private Sub FncCreateUsersAppDataRoamingFolderAndINI()
        'create ini/config file for user's first time use

        Try
            Dim path As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "KeyPad Macro Manager")
            ' Try to create the directory.
            System.IO.Directory.CreateDirectory(path)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A StreamWriter opened with only a path creates the file or overwrites it, so calling this on
    ''' an existing file clears every programmed button. The write order fixes the indexes used
    ''' elsewhere: 0 is the header, 1 to 7 are Button1A to 7A, 8 to 14 are Button1B to 7B, and the
    ''' knob lines follow.
    ''' </summary>
    Public Sub FncCreateActionsINIForThisUserSinceItDoesNotExist()
        'creates the default KeyPadActions.ini file for this user and leaves it blank so that they can program from scratch
        Using objIniFileWriter As New IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini")
            objIniFileWriter.WriteLine("## Don't edit this file directly and dont change the filename")
            'write the empty action file here
            objIniFileWriter.WriteLine("Button1A=")
            objIniFileWriter.WriteLine("Button2A=")
            objIniFileWriter.WriteLine("Button3A=")
            objIniFileWriter.WriteLine("Button4A=")
            objIniFileWriter.WriteLine("Button5A=")
            objIniFileWriter.WriteLine("Button6A=")
            objIniFileWriter.WriteLine("Button7A=")
            objIniFileWriter.WriteLine("Button1B=")
            objIniFileWriter.WriteLine("Button2B=")
            objIniFileWriter.WriteLine("Button3B=")
            objIniFileWriter.WriteLine("Button4B=")
            objIniFileWriter.WriteLine("Button5B=")
            objIniFileWriter.WriteLine("Button6B=")
            objIniFileWriter.WriteLine("Button7B=")


            'write knob toggle settings
            objIniFileWriter.WriteLine("KnobToggleAType=DJSCRATCH")
            ' The knob settings are written after all fourteen button lines, so they do not shift
            ' the button indexes that the readers count by.
            objIniFileWriter.WriteLine("KnobToggleADJSleep=500")

            objIniFileWriter.WriteLine("KnobToggleBType=VOLUME")
            objIniFileWriter.WriteLine("KnobToggleBDJSleep=500")
        End Using
    End Sub
    ''' <summary>
    ''' Writes the default settings file. The line order and key spelling must match
    ''' FncReadSettingsINIFile, which skips the header and cuts each value at an offset equal to the
    ''' key length plus the equals sign. They must also match
    ''' ShowSystemTrayActionTextToolStripMenuItem_Click, which rewrites index 1.
    ''' </summary>
    Private Sub FncCreateSettingsINIForThisUser()
        Using objIniFileWriter As New IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini")
            objIniFileWriter.WriteLine("## Don't edit this file directly and dont change the filename")
            objIniFileWriter.WriteLine("ShowSystemTrayActionText=yes")
            objIniFileWriter.WriteLine("AllowSynchronousSound=yes")
            objIniFileWriter.WriteLine("MouseJigglerSeconds=20")
            objIniFileWriter.WriteLine("DJScratchingEntry=random")
            objIniFileWriter.WriteLine("DJScratchingForwardFile=C:\KeyPad Macro Manager\Sounds\ScratchForward.mp3")
            objIniFileWriter.WriteLine("DJScratchingReverseFile=C:\KeyPad Macro Manager\Sounds\ScratchReverse.mp3")
            objIniFileWriter.WriteLine("SuppressMessageBoxesOnButtonProgrammingWindow=no")
        End Using
    End Sub

    ''' <summary>
    ''' Writes a Type line and then a Time line for each of the 14 buttons, A buttons first. Button
    ''' nA's pair therefore sits at indexes 2n-1 and 2n after the header; for example, Button7A uses
    ''' 13 and 14, and the B pairs fill 15 to 28.
    ''' </summary>
    Public Sub FncCreateButtonBehaviorINIForThisUser()
        Using objIniFileWriter As New IO.StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadButtonBehavior.ini")
            objIniFileWriter.WriteLine("## Don't edit this file directly and dont change the filename")
            'write the default button behavior file here
            objIniFileWriter.WriteLine("Button1AType=shor")
            objIniFileWriter.WriteLine("Button1ATime=600")
            objIniFileWriter.WriteLine("Button2AType=shor")
            objIniFileWriter.WriteLine("Button2ATime=600")
            objIniFileWriter.WriteLine("Button3AType=shor")
            objIniFileWriter.WriteLine("Button3ATime=600")
            objIniFileWriter.WriteLine("Button4AType=shor")
            objIniFileWriter.WriteLine("Button4ATime=600")
            objIniFileWriter.WriteLine("Button5AType=shor")
            objIniFileWriter.WriteLine("Button5ATime=600")
            objIniFileWriter.WriteLine("Button6AType=shor")
            objIniFileWriter.WriteLine("Button6ATime=600")
            objIniFileWriter.WriteLine("Button7AType=shor")
            objIniFileWriter.WriteLine("Button7ATime=600")
            objIniFileWriter.WriteLine("Button1BType=shor")
            objIniFileWriter.WriteLine("Button1BTime=600")
            objIniFileWriter.WriteLine("Button2BType=shor")
            objIniFileWriter.WriteLine("Button2BTime=600")
            objIniFileWriter.WriteLine("Button3BType=shor")
            objIniFileWriter.WriteLine("Button3BTime=600")
            objIniFileWriter.WriteLine("Button4BType=shor")
            objIniFileWriter.WriteLine("Button4BTime=600")
            objIniFileWriter.WriteLine("Button5BType=shor")
            objIniFileWriter.WriteLine("Button5BTime=600")
            objIniFileWriter.WriteLine("Button6BType=shor")
            objIniFileWriter.WriteLine("Button6BTime=600")
            objIniFileWriter.WriteLine("Button7BType=shor")
            objIniFileWriter.WriteLine("Button7BTime=600")
        End Using
    End Sub
    ''' <summary>
    ''' Reads the seven settings lines in fixed order. Some values go into locals and others into
    ''' the shared fields strMouseJiggler, strDJScratchForwardFile and strDJScratchReverseFile. The
    ''' method then sets menu checks, the jiggler caption and the audio lengths from them.
    ''' </summary>
    Private Sub FncReadSettingsINIFile()
        'read the INI file here
        Dim strReadAppTextActionsInTray As String = ""
        Dim strSynchronousAudioPlay As String = ""
        Dim strDJScratchMode As String = ""
        Dim strSupressMessageboxesOnSaveJob As String = ""
        Try
            Using objCheckAppIniFile As System.IO.StreamReader = New System.IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", False)
                'Line 1 for when ini created
                objCheckAppIniFile.ReadLine()

                strReadAppTextActionsInTray = objCheckAppIniFile.ReadLine()


                ' Substring(25) drops "ShowSystemTrayActionText=", which is 24 letters plus the
                ' equals sign, and leaves yes or no. A trimmed line shorter than 25 characters
                ' throws and ends up in the Catch.
                strReadAppTextActionsInTray = strReadAppTextActionsInTray.Trim.Substring(25)


                ' 22 is the length of "AllowSynchronousSound=" including its equals sign.
                strSynchronousAudioPlay = objCheckAppIniFile.ReadLine().Trim.Substring(22)


                'This is the mouse jiggler value
                strMouseJiggler = objCheckAppIniFile.ReadLine()
                ' 20 skips "MouseJigglerSeconds=", so the default line yields "20". In this method
                ' the value is kept as text and only feeds the menu caption.
                strMouseJiggler = strMouseJiggler.Trim.Substring(20)

                'DJ scratching mode
                strDJScratchMode = objCheckAppIniFile.ReadLine().Trim.Substring(18)

                ' "DJScratchingEntry=" above is 18 characters. Both sound file keys are 23
                ' letters, so each path starts at offset 24; Trim removes only outer spaces, so
                ' spaces inside a path are kept.
                strDJScratchForwardFile = objCheckAppIniFile.ReadLine()
                strDJScratchForwardFile = strDJScratchForwardFile.Trim.Substring(24)
                strDJScratchReverseFile = objCheckAppIniFile.ReadLine()
                strDJScratchReverseFile = strDJScratchReverseFile.Trim.Substring(24)

                ' 46 skips "SuppressMessageBoxesOnButtonProgrammingWindow=". If the file ends
                ' early, ReadLine returns Nothing and Trim throws, which also ends up in the
                ' Catch.
                strSupressMessageboxesOnSaveJob = objCheckAppIniFile.ReadLine().Trim.Substring(46)


            End Using
            ' A length is measured only for a file that exists. Otherwise the length field keeps
            ' whatever value it already had.
            If IO.File.Exists(strDJScratchForwardFile) = True Then
                intDJScratchForwardFileLength = FncGetAudioFilePlayLength(strDJScratchForwardFile)
            End If
            If IO.File.Exists(strDJScratchReverseFile) = True Then
                intDJScratchReverseFileLength = FncGetAudioFilePlayLength(strDJScratchReverseFile)
            End If
            ActivateMouseJigglerToolStripMenuItem.Text = "Activate Mouse Jiggler - " & strMouseJiggler & " Second Timer"
            ' LCase makes the comparison case-insensitive, and any value other than yes unchecks
            ' the item.
            If LCase(strReadAppTextActionsInTray) = "yes" Then
                ShowSystemTrayActionTextToolStripMenuItem.Checked = True
            Else
                ShowSystemTrayActionTextToolStripMenuItem.Checked = False
            End If
            If LCase(strSynchronousAudioPlay) = "yes" Then
                AllowSynchronouslyToolStripMenuItem.Checked = True
            Else
                AllowSynchronouslyToolStripMenuItem.Checked = False
            End If
            ' Any value other than random selects mapped mode, so exactly one of the two DJ items
            ' ends up checked.
            If LCase(strDJScratchMode) = "random" Then
                DJScratchingRadomEntryPointsToolStripMenuItem.Checked = True
                DJScratchingMappedToolStripMenuItem.Checked = False
            Else
                DJScratchingMappedToolStripMenuItem.Checked = True
                DJScratchingRadomEntryPointsToolStripMenuItem.Checked = False
            End If

            If LCase(strSupressMessageboxesOnSaveJob) = "yes" Then
                SupressSaveJobMessagesToolStripMenuItem.Checked = True
            Else
                SupressSaveJobMessagesToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception
            'read error if file is there but blank.
            MessageBox.Show("An Error Occurred Reading the " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini file: " & ex.Message, Application.StartupPath & "\KeyPadSettings.ini Error")
            ' On failure only these two items are forced on. Other menu items, and any shared
            ' fields assigned before the error, keep their current values.
            ShowSystemTrayActionTextToolStripMenuItem.Checked = True
            AllowSynchronouslyToolStripMenuItem.Checked = True
        End Try

    End Sub


    ''' <summary>
    ''' Test and live modes are kept mutually exclusive here and in the handler below, because the
    ''' button click handlers branch on which one is checked.
    ''' </summary>
    Private Sub TestButtonModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestButtonModeToolStripMenuItem.Click
        LiveProgrammingModeToolStripMenuItem.Checked = False
        TestButtonModeToolStripMenuItem.Checked = True
    End Sub

    Private Sub LiveProgrammingModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LiveProgrammingModeToolStripMenuItem.Click
        LiveProgrammingModeToolStripMenuItem.Checked = True
        TestButtonModeToolStripMenuItem.Checked = False
    End Sub


    ''' <summary>
    ''' Flips the menu check and writes the matching value into index 1, where
    ''' FncCreateSettingsINIForThisUser puts this key. The whole file is then rewritten. A file with
    ''' fewer than two lines throws on temp(1), and the Catch reports it.
    ''' </summary>
    Private Sub ShowSystemTrayActionTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowSystemTrayActionTextToolStripMenuItem.Click
        Try
            'change ini file value
            Dim strFileName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini"
            Dim temp() As String = System.IO.File.ReadAllLines(strFileName)
            If ShowSystemTrayActionTextToolStripMenuItem.Checked = True Then
                ShowSystemTrayActionTextToolStripMenuItem.Checked = False
                temp(1) = "ShowSystemTrayActionText=no"
            ElseIf ShowSystemTrayActionTextToolStripMenuItem.Checked = False Then
                ShowSystemTrayActionTextToolStripMenuItem.Checked = True
                temp(1) = "ShowSystemTrayActionText=yes"
            End If
            ' WriteAllLines replaces the file with the edited array, so all other lines are
            ' written back as they were read.
            System.IO.File.WriteAllLines(strFileName, temp)
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message & " You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini", "An Error Occurred")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the cursor to a random point on each tick. Random.Next excludes its upper bound, so
    ''' both coordinates fall between 1 and 999.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Dim rdm As Random = New Random
        SetCursorPos(rdm.Next(1, 1000), rdm.Next(1, 1000))
    End Sub
End Class
