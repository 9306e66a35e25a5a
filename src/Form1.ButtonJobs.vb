Imports System.IO
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins the job slots of one button line in KeyPadActions.ini. Form2 writes it and
    ''' FncReadINIAndRunButtonJobs splits on it; it cannot be typed into a slot.
    ''' </summary>
    Public Const strJobSeparator As String = ChrW(30)

    Private Const MOUSEEVENTF_LEFTDOWN As UInt32 = &H2
    Private Const MOUSEEVENTF_LEFTUP As UInt32 = &H4

    ''' <summary>
    ''' Runs the jobs stored on line intLineNumber of KeyPadActions.ini (1 to 7 Button1A to 7A, 8 to
    ''' 14 Button1B to 7B) in order. Each job is a three-letter type code followed by its value. A
    ''' failure is not caught here: doProcess reports it for the type left in
    ''' strJobTypeForClearerErrorMessage.
    ''' </summary>
    Private Sub FncReadINIAndRunButtonJobs(ByVal intLineNumber As Integer)
        strJobTypeForClearerErrorMessage = Nothing
        Dim strLine As String = File.ReadAllLines(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini")(intLineNumber)
        Dim strButton As String = strLine.Substring(0, strLine.IndexOf("="))
        Dim strJobs() As String = strLine.Substring(strLine.IndexOf("=") + 1).Split(strJobSeparator)

        For Each strJob As String In strJobs
            ' An unprogrammed line gives one empty job, and Substring throws before a type is set,
            ' so the button is reported as having no programming.
            Dim strJobType As String = strJob.Substring(0, 3)
            strJobTypeForClearerErrorMessage = strJobType
            Dim strValue As String = strJob.Substring(3)

            Select Case strJobType
                Case "EXE"
                    ' Form5 stores path, arguments and window style joined by backticks.
                    Dim strParts() As String = strValue.Split("`"c)
                    Dim p As ProcessStartInfo = New ProcessStartInfo(strParts(0), strParts(1))
                    p.WindowStyle = [Enum].Parse(GetType(ProcessWindowStyle), strParts(2))
                    Process.Start(p)
                Case "WAV"
                    mciSendString("open """ & strValue & """ alias " & IntmciSendStringAlias, "", 0, 0)
                    If AllowSynchronouslyToolStripMenuItem.Checked Then
                        mciSendString("play " & IntmciSendStringAlias & " wait", "", 0, 0)
                    Else
                        mciSendString("play " & IntmciSendStringAlias, "", 0, 0)
                    End If
                    IntmciSendStringAlias += 1
                Case "DLY"
                    Thread.Sleep(CInt(strValue))
                Case "MMC"
                    Dim strXY() As String = strValue.Split(","c)
                    SetCursorPos(CInt(strXY(0)), CInt(strXY(1)))
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, IntPtr.Zero)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, IntPtr.Zero)
                Case "AC1"
                    ShowAppWindow(strValue)
                Case "AC2"
                    FocusWindow(strValue, Nothing)
                Case "TXT"
                    SendKeys.SendWait(strValue)
            End Select
        Next

        If ShowSystemTrayActionTextToolStripMenuItem.Checked Then
            NotifyIcon1.ShowBalloonTip(5000, "KeyPad: " & strButton, "Ran: " & String.Join(", ", strJobs), ToolTipIcon.Info)
        End If
    End Sub

End Class
