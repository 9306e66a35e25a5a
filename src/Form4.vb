Imports System.IO
Public Class Form4
    Public intLineNumber As Integer
    Public strTogglePositionWhenOpened As String

    ''' <summary>
    ''' Shows the same controls that Load shows when DJ Scratching is already checked.
    ''' </summary>
    Private Sub RadioButton2_MouseClick(sender As Object, e As MouseEventArgs) Handles RadioButton2.MouseClick
        Label2.Visible = True
        Label3.Visible = True
        LinkLabel1.Visible = True
        NumericUpDown1.Visible = True
    End Sub

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The type line is read before the delay line, and both run before the visibility block
        ' below, which depends on the radio button they set.
        If strTogglePositionWhenOpened = "UP" Then
            FncGetCurrentSettingFromActionFile(15)
            FncGetCurrentSettingFromActionFile(16)
        ElseIf strTogglePositionWhenOpened = "DOWN" Then
            FncGetCurrentSettingFromActionFile(17)
            FncGetCurrentSettingFromActionFile(18)
        End If
        If RadioButton1.Checked = True Then
            Label2.Visible = False
            Label3.Visible = False
            LinkLabel1.Visible = False
            NumericUpDown1.Visible = False
        ElseIf RadioButton2.Checked = True Then
            Label2.Visible = True
            Label3.Visible = True
            LinkLabel1.Visible = True
            NumericUpDown1.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Reads the zero-based line given, strips its "Key=" prefix and applies it to the controls.
    ''' Any failure, such as a missing file or a short file, is shown in a message box and leaves
    ''' the controls as they were.
    ''' </summary>
    Private Sub FncGetCurrentSettingFromActionFile(ByVal strLineNumberToGet As String)

        Dim strCurrentSetting As String = ""

        Try
            Dim strPathforActionSettings As String

            'Sets the LineNumber we need to read
            Dim intCurrentLine As Integer = 0

            'Get the User Roaming App data Path.  
            strPathforActionSettings = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)


            Using actionsreader As New StreamReader(strPathforActionSettings + "\KeyPad Macro Manager\KeyPadActions.ini", False)

                Do Until intCurrentLine >= strLineNumberToGet
                    strCurrentSetting = actionsreader.ReadLine()
                    intCurrentLine = intCurrentLine + 1
                Loop

                'Now read the actual line we need to retrieve from the file.
                strCurrentSetting = actionsreader.ReadLine()

                'Parse out the setting we need to return.
                Select Case strLineNumberToGet
                    Case "15"
                        ' The offsets equal the key lengths written on save: "KnobToggleAType=" is
                        ' 16 characters and "KnobToggleADJSleep=" is 19. For example,
                        ' "KnobToggleAType=VOLUME" gives "VOLUME". A key renamed on save must
                        ' change these offsets too.
                        strCurrentSetting = strCurrentSetting.Substring(16).Trim
                    Case "16"
                        strCurrentSetting = strCurrentSetting.Substring(19).Trim
                    Case "17"
                        strCurrentSetting = strCurrentSetting.Substring(16).Trim
                    Case "18"
                        strCurrentSetting = strCurrentSetting.Substring(19).Trim
                End Select
            End Using
            'If we have the previous files toggle state up
            If UCase(strTogglePositionWhenOpened) = "UP" Then
                'User must select one of the 2 options in order to save this form and any changes to the settings file
                If strCurrentSetting = "VOLUME" Then
                    RadioButton1.Checked = True
                ElseIf strCurrentSetting = "DJSCRATCH" Then
                    RadioButton2.Checked = True
                End If
                'If this is the delay field
                If strLineNumberToGet = "16" Then
                    ' NumericUpDown throws for values outside its 50 to 3000 range. The Catch
                    ' below reports that. An empty delay falls back to 50, as in the down branch.
                    If Len(strCurrentSetting) = 0 Then strCurrentSetting = "50"
                    NumericUpDown1.Value = CDec(strCurrentSetting)
                End If


            ElseIf UCase(strTogglePositionWhenOpened) = "DOWN" Then
                'User must select one of the 2 options in order to save this form and any changes to the settings file
                If strCurrentSetting = "VOLUME" Then
                    RadioButton1.Checked = True
                ElseIf strCurrentSetting = "DJSCRATCH" Then
                    RadioButton2.Checked = True
                    If strLineNumberToGet = "20" Then
                        NumericUpDown1.Value = CDec(strCurrentSetting)
                    End If
                End If
                'If this is the delay field
                If strLineNumberToGet = "18" Then
                    ' An empty delay, which is written when no option was checked on save, falls
                    ' back to 50, the control's minimum.
                    If Len(strCurrentSetting) = 0 Then strCurrentSetting = "50"
                    NumericUpDown1.Value = CInt(strCurrentSetting)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "KeyPadActions.ini - Read Error - Button Editor")
        End Try
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '====================================================================================================
        'Write to the App Settings file
        '====================================================================================================

        Dim strPathforSettings As String

        'Get the User Roaming App data Path.  
        strPathforSettings = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "KeyPad Macro Manager\KeyPadActions.ini")

        ' The file must already have at least 19 lines. The array is fixed in size, so a shorter
        ' file fails at the index assignments below.
        Dim lines As String() = File.ReadAllLines(strPathforSettings)

        Dim strSelectorA As String = ""
        Dim strSelectorB As String = ""
        Dim strDelayedA As String = ""
        Dim strDelayedB As String = ""
        '====================================================================================================
        'Mark the correct selection
        '====================================================================================================
        If strTogglePositionWhenOpened = "UP" Then
            If RadioButton1.Checked = True Then
                strSelectorA = "VOLUME"
                Form1.blToggleUpVolume = True
                If NumericUpDown1.Value < 1 Then NumericUpDown1.Value = 900
                ' The delay is saved in volume mode too, so the line always has a value for the
                ' next load.
                strDelayedA = NumericUpDown1.Value.ToString
                If strDelayedA = "" Then strDelayedA = "50"
            ElseIf RadioButton2.Checked = True Then
                strSelectorA = "DJSCRATCH"
                Form1.blToggleUpVolume = False
                ' Form1 is updated before the file write, so it holds the new value even if the
                ' write fails.
                Form1.intToggleUpDJSleepTime = NumericUpDown1.Value
                If NumericUpDown1.Value < 1 Then NumericUpDown1.Value = 900
                strDelayedA = NumericUpDown1.Value.ToString
                If strDelayedA = "" Then strDelayedA = "50"
            End If

            'Update the up selected and Delayed A Values
            lines(15) = String.Format("KnobToggleAType={0}", strSelectorA)
            ' If neither option is checked, both lines are written with empty values after the
            ' "=".
            lines(16) = String.Format("KnobToggleADJSleep={0}", strDelayedA)
        ElseIf strTogglePositionWhenOpened = "DOWN" Then
            If RadioButton1.Checked = True Then
                strSelectorB = "VOLUME"
                Form1.blToggleDownVolume = True
                If NumericUpDown1.Value < 1 Then NumericUpDown1.Value = 900
                strDelayedB = NumericUpDown1.Value.ToString
                If strDelayedB = "" Then strDelayedB = "50" 'Default delay
            ElseIf RadioButton2.Checked = True Then
                strSelectorB = "DJSCRATCH"
                Form1.blToggleDownVolume = False
                Form1.intToggleDownDJSleepTime = NumericUpDown1.Value
                If NumericUpDown1.Value < 1 Then NumericUpDown1.Value = 900
                strDelayedB = NumericUpDown1.Value.ToString
                If strDelayedB = "" Then strDelayedB = "50" 'Default delay
            End If
            'Update the down selected and Delayed B Values
            lines(17) = String.Format("KnobToggleBType={0}", strSelectorB)
            lines(18) = String.Format("KnobToggleBDJSleep={0}", strDelayedB)
        End If

        'Write new changes back to file again.
        File.WriteAllLines(strPathforSettings, lines)


        '====================================================================================================
        'End writting the selection to the Settings file.
        '====================================================================================================
        'Close This Form
        MyBase.Dispose()

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

        Try

            OpenFileDialog1.Title = "Select a WAV Or MP3 Forward File"
            OpenFileDialog1.Filter = "WAV & MP3|*.wav;*.mp3"
            ' The dialog opens in the application folder each time and does not remember the last
            ' folder used.
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.FileName = ""

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                'An audio file was picked.

                '====================================================================================================
                'Write to the App Settings file the file we just picked
                '====================================================================================================

                Dim strPathforSettings As String

                'Get the User Roaming App data Path.  
                strPathforSettings = (Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\KeyPad Macro Manager\KeyPadSettings.ini")

                Dim lines As String() = File.ReadAllLines(strPathforSettings)

                ' Index 5 is the sixth line of KeyPadSettings.ini, not of the actions file. A
                ' shorter file throws here and leads to the delete-the-file advice in the Catch.
                lines(5) = "DJScratchingForwardFile=" + OpenFileDialog1.FileName

                'Write new changes back to file again.
                File.WriteAllLines(strPathforSettings, lines)

                '====================================================================================================
                'End writting the picked file to the Settings file.
                '====================================================================================================

                Form1.intDJScratchForwardFileLength = Form1.FncGetAudioFilePlayLength(OpenFileDialog1.FileName)
                ' Form1 changes only after the settings file is written, so a failed write leaves
                ' the old sample active.
                Form1.strDJScratchForwardFile = OpenFileDialog1.FileName
            Else
                'No audio file was selected.
                MessageBox.Show("No audio file was selected.", "DJ Forward File")
            End If

        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message & " You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\KeyPad Macro Manager\KeyPadSettings.ini", " An Error Occurred.")
        End Try
    End Sub

    Private Sub RadioButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles RadioButton1.MouseClick
        Label2.Visible = False
        Label3.Visible = False
        LinkLabel1.Visible = False
        NumericUpDown1.Visible = False
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

        Try

            Dim strFilter = "WAV & MP3|*.wav;*.mp3"
            OpenFileDialog1.Title = "Select a WAV or MP3 Reverse File"
            OpenFileDialog1.Filter = strFilter
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.FileName = ""

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                'An audio file was picked.

                '====================================================================================================
                'Write to the App Settings file the file we just picked
                '====================================================================================================

                Dim strPathforSettings As String

                'Get the User Roaming App data Path.  
                strPathforSettings = (Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\KeyPad Macro Manager\KeyPadSettings.ini")

                Dim lines As String() = File.ReadAllLines(strPathforSettings)

                ' Index 6 is the seventh line of KeyPadSettings.ini. The same short-file handling
                ' applies as for the forward sample.
                lines(6) = "DJScratchingReverseFile=" + OpenFileDialog1.FileName

                'Write new changes back to file again.
                File.WriteAllLines(strPathforSettings, lines)

                '====================================================================================================
                'End writting the picked file to the Settings file.
                '====================================================================================================

                Form1.intDJScratchReverseFileLength = Form1.FncGetAudioFilePlayLength(OpenFileDialog1.FileName)
                Form1.strDJScratchReverseFile = OpenFileDialog1.FileName
            Else
                'No audio file was selected.
                MessageBox.Show("No audio file was selected.", "DJ Reverse File")
            End If

        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & vbCrLf & "You have an older version of a KeyPad settings file. Delete the following application settings file and relaunch this app: " + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\KeyPad Macro Manager\KeyPadSettings.ini", "An error occurred.")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' On .NET Framework, Process.Start with a URL uses the shell and opens the default
        ' browser.
        Process.Start("https://audioalter.com/reverse")
    End Sub
End Class
