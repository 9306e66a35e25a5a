Imports System.IO

''' <summary>
''' Dialog in which one keypad button is programmed: up to twenty job slots, run in order, saved
''' onto line intLineNumber of KeyPadActions.ini.
''' </summary>
Public Class Form2
    Public intLineNumber As Integer
    Public intButtonNumber As Integer
    Public strAorBLine As String
    Public strButtonArduinoBehavior As String
    ''' <summary>
    ''' The type code that Form5 puts in front of the entry it writes onto a slot.
    ''' </summary>
    Public strFileType As String

    ''' <summary>
    ''' The job slots in the order their jobs run.
    ''' </summary>
    Private Function FncJobSlots() As Label()
        Return New Label() {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label13, Label14, Label15, Label16, Label17, Label18, Label19, Label20, Label21, Label22}
    End Function

    ''' <summary>
    ''' The caller sets the line before each showing, and a dialog closed with the X is only hidden,
    ''' so the slots are filled whenever the window becomes visible.
    ''' </summary>
    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Try
            Dim strLine As String = File.ReadAllLines(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini")(intLineNumber)
            Dim strJobs() As String = strLine.Substring(strLine.IndexOf("=") + 1).Split(Form1.strJobSeparator)
            Dim intSlot As Integer = 0
            For Each lblSlot As Label In FncJobSlots()
                If intSlot < strJobs.Length Then
                    lblSlot.Text = strJobs(intSlot)
                Else
                    lblSlot.Text = ""
                End If
                ToolTip1.SetToolTip(lblSlot, lblSlot.Text)
                intSlot += 1
            Next
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "KeyPadActions.ini - Read Error - Button Editor")
        End Try
    End Sub

    ''' <summary>
    ''' A left click fills the slot with a job of the type checked above, a right click empties it.
    ''' </summary>
    Private Sub JobSlot_MouseClick(sender As Object, e As MouseEventArgs) Handles Label1.MouseClick, Label2.MouseClick, Label3.MouseClick, Label4.MouseClick, Label5.MouseClick, Label6.MouseClick, Label7.MouseClick, Label8.MouseClick, Label9.MouseClick, Label10.MouseClick, Label13.MouseClick, Label14.MouseClick, Label15.MouseClick, Label16.MouseClick, Label17.MouseClick, Label18.MouseClick, Label19.MouseClick, Label20.MouseClick, Label21.MouseClick, Label22.MouseClick
        Dim lblSlot As Label = CType(sender, Label)
        Dim strValue As String = ""
        If e.Button = MouseButtons.Right Then
            lblSlot.Text = ""
            ToolTip1.SetToolTip(lblSlot, "")
            Exit Sub
        End If
        If RadioButton1.Checked Then
            ' Form5 writes the entry onto the slot named here when its Save is pressed.
            strFileType = "EXE"
            Form5.LabelToFillWhenDone = lblSlot.Name.ToLower
            Form5.ShowDialog()
            ' Form5 disposes itself inside its own modal loop, after which Mono leaves this window
            ' disabled.
            Me.Enabled = True
            Exit Sub
        ElseIf RadioButton2.Checked Then
            OpenFileDialog1.Title = "Select a WAV Or MP3 File"
            OpenFileDialog1.Filter = "WAV & MP3|*.wav;*.mp3"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then strValue = "WAV" & OpenFileDialog1.FileName
        ElseIf RadioButton3.Checked Then
            strValue = FncAskForJobValue("DLY", "Enter the number of milliseconds to wait.")
        ElseIf RadioButton4.Checked Then
            strValue = FncAskForJobValue("MMC", "Enter the screen position to move the mouse to and click, as x,y (for example 100,200).")
        ElseIf RadioButton5.Checked Then
            strValue = FncAskForJobValue("AC1", "Enter the process name of the running program to bring forward (for example notepad).")
        ElseIf RadioButton6.Checked Then
            strValue = FncAskForJobValue("AC2", "Enter the caption of the window to focus.")
        ElseIf RadioButton7.Checked Then
            strValue = FncAskForJobValue("TXT", "Enter the text or key shortcut to type (for example Hello or ^c).")
        Else
            MessageBox.Show("Choose a job type above, then click a slot to fill it.", "No Job Type Chosen")
        End If
        If strValue <> "" Then
            lblSlot.Text = strValue
            ToolTip1.SetToolTip(lblSlot, strValue)
        End If
    End Sub

    ''' <summary>
    ''' Returns the type code followed by the typed value, or an empty string when nothing was typed.
    ''' </summary>
    Private Function FncAskForJobValue(ByVal strJobType As String, ByVal strPrompt As String) As String
        Dim strInput As String = InputBox(strPrompt, Me.Text)
        If strInput = "" Then Return ""
        Return strJobType & strInput
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim strPathforActions As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini"
            Dim lines As String() = File.ReadAllLines(strPathforActions)
            Dim lstJobs As New List(Of String)
            For Each lblSlot As Label In FncJobSlots()
                If lblSlot.Text <> "" Then lstJobs.Add(lblSlot.Text)
            Next
            ' Only this button's line changes; every other line is written back as it was.
            lines(intLineNumber) = "Button" & intButtonNumber & strAorBLine & "=" & String.Join(Form1.strJobSeparator, lstJobs)
            File.WriteAllLines(strPathforActions, lines)
            Form1.FncCheckProgrammingForUpButtons()
            If Not Form1.SupressSaveJobMessagesToolStripMenuItem.Checked Then
                MessageBox.Show("Saved " & lstJobs.Count & " job(s) for Button " & intButtonNumber & strAorBLine & ".", "Button Jobs Saved")
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("An Error Occurred: " & ex.Message, "KeyPadActions.ini - Save Error - Button Editor")
        End Try
    End Sub

End Class
