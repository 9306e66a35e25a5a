' Finds the macro keypad by scanning the WMI Win32_SerialPort list for a device whose name
' contains "Arduino Leonardo", takes the COM port name out of that device name, and opens
' SerialPort1 on it at 115200 baud 8N1 with RTS/CTS handshaking. FncOpenPort1 does this once and
' always reconfigures the port, while Timer1_Tick repeats the scan on each tick and acts only when
' the keypad appears or disappears. The shared fields strPortName, blIsKeyPadPluggedIn,
' intTimerCounter and blDisplayedDisconnectedErrorAtStartup carry that connected or lost state
' between the two, and they also decide whether a tray balloon is shown. The six button handlers
' use the visible PictureBox to pick profile 1 or 2. Depending on the checked menu mode, they
' either open Form2 to edit that button's line or run its jobs through FncReadINIAndRunButtonJobs.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Functions"

    ''' <summary>
    ''' Runs one device scan. If no keypad is found, it puts the window, tray and menus into the
    ''' not-connected state and leaves the port alone. If one is found, it closes SerialPort1, sets
    ''' it up again on the found port and opens it, even when the flags already say a keypad is
    ''' plugged in.
    ''' </summary>
    Private Sub FncOpenPort1()

        ' Every exception below ends the method in the Catch, including a matched device name
        ' with no "COM" in it (Mid with start 0 throws) and a port that fails to open. Any title
        ' or tray text already set stays as it was.
        Try

            ' Cleared before the scan so a port name from an earlier call can't survive when no
            ' device matches now.
            strPortName = Nothing

            Dim DevicesSearcher = New ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_SerialPort")


            ' Each match overwrites strPortName, so when several devices match, the last one
            ' enumerated is the one used.
            For Each Device As ManagementObject In DevicesSearcher.Get()

                ' vbTextCompare makes the name match case-insensitive.
                If InStr(Device("Name"), "Arduino Leonardo", vbTextCompare) > 0 Then

                    ' The port name starts at "COM". For "Arduino Leonardo (COM5)" Mid gives
                    ' "COM5)", and dropping the last character leaves "COM5".
                    strPortName = Mid(Device("Name"), InStr(Device("Name"), "COM", vbTextCompare))

                    ' Removes the one character that follows the port number in the device name,
                    ' the ")" in the example above.
                    strPortName = strPortName.Substring(0, strPortName.Length - 1)

                End If

            Next


            ' Len of Nothing is 0, so this catches both "no device matched" and an empty extracted
            ' name.
            If Len(strPortName) < 1 Then

                Label1.Text = "No KeyPad Connection"

                Me.Text = "KeyPad Macro Manager v. " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString & " - KeyPad Not Connected"

                blIsKeyPadPluggedIn = False

                NotifyIcon1.Text = "KeyPad Macro Manager - USB Not Connected"

                ' With no device, the model shows "None" and the three model-related menu entries
                ' are hidden.
                USBDeviceModelDetectedToolStripMenuItem.Text = "Info: USB Device Model Detected: None"
                strModelNumber = "None"
                DJScratchingRadomEntryPointsToolStripMenuItem.Visible = False
                DJScratchingMappedToolStripMenuItem.Visible = False
                ToolStripMenuItem3.Visible = False

                ' Records that the not-connected balloon has already been shown, so Timer1_Tick's
                ' first failing tick only updates the title and label and skips the second balloon
                ' and port close.
                blDisplayedDisconnectedErrorAtStartup = True

                NotifyIcon1.BalloonTipTitle = "KeyPad Macro Manager - USB Not Connected"
                NotifyIcon1.BalloonTipText = "The USB Macro KeyPad is not plugged in. Please plug in the device and try again. USB Macro KeyPad Not Found"
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(8000)

                ' Returns before SerialPort1 is touched, so the port keeps whatever state it had.
                Exit Sub
            Else

                ' Set before the port is opened. If Open or any setting below throws, the Catch
                ' sets it back from IsOpen.
                blIsKeyPadPluggedIn = True

            End If

            Me.Text = "KeyPad Macro Manager v. " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString & " - KeyPad Connected on " & strPortName
            NotifyIcon1.Text = "KeyPad Macro Manager - USB Button Connected on " & strPortName

            blDisplayedDisconnectedErrorAtStartup = False

            NotifyIcon1.BalloonTipTitle = "KeyPad Macro Manager - USB Connected"
            NotifyIcon1.BalloonTipText = "The Macro KeyPad is plugged in and ready to use on: " & strPortName
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info

            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(5000)

            ' SerialPort refuses a new PortName while open, so any earlier connection is closed
            ' first. Closing an already closed port has no effect.
            SerialPort1.Close()

            SerialPort1.PortName = strPortName

            ' 115200 baud, no parity, 8 data bits, one stop bit, with RTS/CTS hardware flow
            ' control.
            SerialPort1.BaudRate = 115200
            SerialPort1.Parity = Parity.None
            SerialPort1.DataBits = 8
            SerialPort1.StopBits = StopBits.One
            SerialPort1.Handshake = Handshake.RequestToSend

            SerialPort1.DtrEnable = True
            SerialPort1.RtsEnable = True

            ' ReadLine and WriteLine on this port end lines with a carriage return. Reads or
            ' writes that wait longer than 250 ms throw a TimeoutException.
            SerialPort1.NewLine = vbCr
            SerialPort1.ReadTimeout = 250
            SerialPort1.WriteTimeout = 250

            ' Open throws if the port is missing or in use, and the Catch below handles that.
            SerialPort1.Open()


        Catch ex As Exception
            ' A keypad whose port did not open counts as not plugged in, so Timer1_Tick tries it
            ' again.
            blIsKeyPadPluggedIn = SerialPort1.IsOpen
            ' The exception text is the only error report the user sees.
            Label1.Text = ex.Message
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' In live programming mode it opens Form2 to edit this button's entry for the visible profile.
    ''' Otherwise, in test mode, it runs that entry's jobs. If neither mode is checked, a click does
    ''' nothing. If both are checked, programming wins because of the Exit Sub.
    ''' </summary>
    Private Sub Button1A_Click(sender As Object, e As EventArgs) Handles Button1A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then
            ' All seven Form2 action choices are unchecked and taken out of the tab order, so the
            ' dialog opens with no action preselected.
            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            ' PictureBox1 visible means profile 1 (toggle up) and PictureBox2 means profile 2
            ' (toggle down). If neither is visible, no dialog opens but focus still moves to
            ' TextBox1.
            If PictureBox1.Visible = True Then

                Form2.Text = "Button 1 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 1
                Form2.intButtonNumber = 1
                Form2.strAorBLine = "A"
                ' Of the button handlers in this file, only Button1A sets
                ' strButtonArduinoBehavior. The others leave Form2's last value in place.
                Form2.strButtonArduinoBehavior = "BUTTON1A"
                ' ShowDialog blocks until Form2 closes. Form2 is the default instance, so the
                ' fields set above stay on it between clicks.
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 1 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 8
                Form2.intButtonNumber = 1
                Form2.strAorBLine = "B"
                Form2.strButtonArduinoBehavior = "BUTTON1B"
                Form2.ShowDialog()

            End If

            ' Returns focus to TextBox1 after the dialog closes.
            TextBox1.Focus()

            Exit Sub

        End If
        ' Test mode runs the jobs stored under the same line number that programming mode edits.
        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(1)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(8)

            End If

        End If

        Exit Sub

    End Sub


    ''' <summary>
    ''' Polls the WMI serial port list on each tick to notice when the keypad is unplugged or
    ''' plugged back in. While nothing changes, a tick only rescans. Unlike FncOpenPort1, the
    ''' reconnect path does not close the port before setting it up, and it sends "STATUS" once the
    ''' port is open.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Try

            ' The same scan and name extraction as FncOpenPort1. A port name such as "COM5" is
            ' left when a match is found, and Nothing when none is.
            strPortName = Nothing

            Dim DevicesSearcher = New ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_SerialPort")


            For Each Device As ManagementObject In DevicesSearcher.Get()

                If InStr(Device("Name"), "Arduino Leonardo", vbTextCompare) > 0 Then

                    strPortName = Mid(Device("Name"), InStr(Device("Name"), "COM", vbTextCompare))

                    strPortName = strPortName.Substring(0, strPortName.Length - 1)

                End If

            Next


            If Len(strPortName) < 1 Then

                ' intTimerCounter latches the lost state. The first tick without a device sets it
                ' to 1, so later ticks skip this block until a reconnect resets it to 0.
                If intTimerCounter < 1 Then

                    intTimerCounter = 1

                    Me.Text = "KeyPad Macro Manager v. " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString & " - KeyPad Not Connected"
                    Label1.Text = "Lost KeyPad Connection"

                    ' If FncOpenPort1 already showed the not-connected balloon at startup, only
                    ' the title and label change. The balloon, the flag and the port close are
                    ' skipped.
                    If blDisplayedDisconnectedErrorAtStartup = False Then

                        USBDeviceModelDetectedToolStripMenuItem.Text = "Info: USB Device Model Detected: None"
                        strModelNumber = "None"

                        DJScratchingRadomEntryPointsToolStripMenuItem.Visible = False
                        DJScratchingMappedToolStripMenuItem.Visible = False
                        ToolStripMenuItem3.Visible = False


                        NotifyIcon1.Text = "KeyPad Macro Manager - USB Not Connected"

                        NotifyIcon1.BalloonTipTitle = "KeyPad Macro Manager - USB Not Connected"
                        NotifyIcon1.BalloonTipText = "The USB Macro KeyPad is not plugged in. Please plug in the USB device and try again. USB Macro KeyPad Not Found"
                        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Error
                        NotifyIcon1.Visible = True
                        NotifyIcon1.ShowBalloonTip(8000)

                        ' Cleared so the first tick that finds the device again takes the
                        ' reconnect branch below.
                        blIsKeyPadPluggedIn = False

                        ' Closing here also lets the reconnect branch set PortName without first
                        ' closing the port itself.
                        SerialPort1.Close()


                    End If



                End If

                ' Every tick without a device ends here, whether or not the one-time block above
                ' ran.
                Exit Sub

            End If

            ' Runs only on the switch from not connected to connected. Later ticks with the device
            ' present do nothing after the scan.
            If blIsKeyPadPluggedIn = False Then

                blIsKeyPadPluggedIn = True

                Me.Text = "KeyPad Macro Manager v. " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString & " - KeyPad Connected on " & strPortName
                Label1.Text = ""
                ' Counter and flag are reset so the next loss shows the full disconnect handling
                ' again.
                intTimerCounter = 0

                blDisplayedDisconnectedErrorAtStartup = False


                NotifyIcon1.Text = "KeyPad Macro Manager - USB Button Connected on " & strPortName

                NotifyIcon1.BalloonTipTitle = "KeyPad Macro Manager - USB Connected"
                NotifyIcon1.BalloonTipText = "The Macro KeyPad is plugged in and ready to use on: " & strPortName
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info


                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(5000)


                ' Setting PortName throws if the port is still open. The Catch then shows the
                ' message and sets the flag back to match IsOpen.
                SerialPort1.PortName = strPortName

                SerialPort1.BaudRate = 115200
                SerialPort1.Parity = Parity.None
                SerialPort1.DataBits = 8
                SerialPort1.StopBits = StopBits.One
                SerialPort1.Handshake = Handshake.RequestToSend


                SerialPort1.DtrEnable = True
                SerialPort1.RtsEnable = True

                SerialPort1.NewLine = vbCr
                SerialPort1.ReadTimeout = 250

                SerialPort1.WriteTimeout = 250

                SerialPort1.Open()

                ' Write sends the bare text "STATUS" without the carriage return NewLine, which
                ' only WriteLine adds.
                If SerialPort1.IsOpen = True Then
                    SerialPort1.Write("STATUS")
                End If


            End If


        Catch ex As Exception
            ' A port that did not open is tried again on the next tick.
            blIsKeyPadPluggedIn = SerialPort1.IsOpen
            ' On failure the flag follows the real port state, so the next tick retries the open.
            Label1.Text = ex.Message
        End Try


    End Sub


    ''' <summary>
    ''' Brings the form back from the tray when the balloon is clicked, undoing what
    ''' FncMinimizeAndSendToTray did.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon1.BalloonTipClicked

        ' A minimized or maximized window is restored to normal.
        If Me.WindowState <> FormWindowState.Normal Then

            ' The hidden form is made visible before its state is restored, then brought to the
            ' front and put back in the taskbar.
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
    ''' Has no Handles clause and an empty body.
    ''' </summary>
    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub MinimizeToSystemTrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimizeToSystemTrayToolStripMenuItem.Click
        FncMinimizeAndSendToTray()
    End Sub

    ''' <summary>
    ''' Minimizes the form and takes it off both the screen and the taskbar. After this, clicking
    ''' the tray balloon is the way back shown in this file.
    ''' </summary>
    Private Sub FncMinimizeAndSendToTray()
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
        Me.ShowInTaskbar = False
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Only the Yes answer tears down the tray icon, Form2 and this form. Answering No leaves
    ''' everything running.
    ''' </summary>
    Private Sub ExitAppToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitAppToolStripMenuItem.Click

        ' Confirmation if they want to quit

        If MessageBox.Show("Are you sure you want to shut down this application along with the KeyPad? The USB macro keypad will only work if this application is running. You could send this application to the system tray by clicking the No button on this window, then the X button on the main windows top right corner.", "Are you sure you want to shut down KeyPad Macro Manager?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' The icon is hidden before it is disposed so it is removed from the notification area
            ' at once.
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
            Form2.Dispose()
            Me.Dispose()
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    Private Sub Button2A_Click(sender As Object, e As EventArgs) Handles Button2A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then

            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            If PictureBox1.Visible = True Then

                Form2.Text = "Button 2 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 2
                Form2.intButtonNumber = 2
                Form2.strAorBLine = "A"
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 2 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 9
                Form2.intButtonNumber = 2
                Form2.strAorBLine = "B"
                Form2.ShowDialog()

            End If

            TextBox1.Focus()

            Exit Sub

        End If
        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(2)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(9)

            End If

        End If

    End Sub

    Private Sub Button3A_Click(sender As Object, e As EventArgs) Handles Button3A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then

            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            If PictureBox1.Visible = True Then

                Form2.Text = "Button 3 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 3
                Form2.intButtonNumber = 3
                Form2.strAorBLine = "A"
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 3 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 10
                Form2.intButtonNumber = 3
                Form2.strAorBLine = "B"
                Form2.ShowDialog()

            End If

            TextBox1.Focus()

            Exit Sub

        End If

        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(3)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(10)

            End If

        End If

    End Sub

    Private Sub Button4A_Click(sender As Object, e As EventArgs) Handles Button4A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then

            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            If PictureBox1.Visible = True Then

                Form2.Text = "Button 4 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 4
                Form2.intButtonNumber = 4
                Form2.strAorBLine = "A"
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 4 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 11
                Form2.intButtonNumber = 4
                Form2.strAorBLine = "B"
                Form2.ShowDialog()

            End If

            TextBox1.Focus()

            Exit Sub

        End If

        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(4)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(11)

            End If


        End If

    End Sub

    Private Sub Button5A_Click(sender As Object, e As EventArgs) Handles Button5A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then

            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            If PictureBox1.Visible = True Then

                Form2.Text = "Button 5 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 5
                Form2.intButtonNumber = 5
                Form2.strAorBLine = "A"
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 5 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 12
                Form2.intButtonNumber = 5
                Form2.strAorBLine = "B"
                Form2.ShowDialog()

            End If

            TextBox1.Focus()

            Exit Sub

        End If

        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(5)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(12)

            End If

        End If

    End Sub

    Private Sub Button6A_Click(sender As Object, e As EventArgs) Handles Button6A.Click

        If LiveProgrammingModeToolStripMenuItem.Checked = True Then

            Form2.RadioButton1.Checked = False
            Form2.RadioButton2.Checked = False
            Form2.RadioButton3.Checked = False
            Form2.RadioButton4.Checked = False
            Form2.RadioButton5.Checked = False
            Form2.RadioButton6.Checked = False
            Form2.RadioButton7.Checked = False

            Form2.RadioButton1.TabStop = False
            Form2.RadioButton2.TabStop = False
            Form2.RadioButton3.TabStop = False
            Form2.RadioButton4.TabStop = False
            Form2.RadioButton5.TabStop = False
            Form2.RadioButton6.TabStop = False
            Form2.RadioButton7.TabStop = False

            If PictureBox1.Visible = True Then

                Form2.Text = "Button 6 - Profile 1 - Toggle Switch Up"
                Form2.intLineNumber = 6
                Form2.intButtonNumber = 6
                Form2.strAorBLine = "A"
                Form2.ShowDialog()

            ElseIf PictureBox2.Visible = True Then

                Form2.Text = "Button 6 - Profile 2 - Toggle Switch Down"
                Form2.intLineNumber = 13
                Form2.intButtonNumber = 6
                Form2.strAorBLine = "B"
                Form2.ShowDialog()

            End If

            TextBox1.Focus()

            Exit Sub

        End If

        ' When neither PictureBox is visible, test mode runs nothing for this button.
        If TestButtonModeToolStripMenuItem.Checked = True Then

            If PictureBox1.Visible = True Then

                'Button A
                FncReadINIAndRunButtonJobs(6)

            ElseIf PictureBox2.Visible = True Then
                'Button B
                FncReadINIAndRunButtonJobs(13)

            End If

        End If

    End Sub

End Class
