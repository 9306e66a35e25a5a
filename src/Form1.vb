Imports System.IO
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Management


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private isPaintHandled As Boolean = False
    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    <DllImport("user32.dll", EntryPoint:="GetCursorPos")>
    Private Shared Function GetCursorPos(ByRef lpPoint As Point) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="SetCursorPos")>
    Private Shared Function SetCursorPos(ByVal x As Integer, ByVal y As Integer) As Boolean
    End Function
    <DllImport("user32.dll", EntryPoint:="mouse_event")>
    Private Shared Sub mouse_event(ByVal dwFlags As UInt32, ByVal dx As UInt32, ByVal dy As UInt32, ByVal dwData As Int32, ByVal dwExtraInfo As IntPtr)
    End Sub

    Private Const WM_APPCOMMAND As Integer = &H319 'Media shortcut keys
    ''' <summary>
    ''' WM_APPCOMMAND expects the command in the high word of lParam, so these values are shifted
    ''' left 16 bits when sent. For example, &amp;HA becomes &amp;HA0000.
    ''' </summary>
    Private Const APPCOMMAND_VOLUME_UP As Integer = &HA 'media shortcut up volume
    Private Const APPCOMMAND_VOLUME_DOWN As Integer = &H9 'media shortcut down volume
    Private Const APPCOMMAND_VOLUME_MUTE As Integer = &H8 'make shortcut mute volume

    Private spDrLine As String = Nothing
    Private spBuffer As String = Nothing
    Private strBufferText As String = Nothing
    Private strMouseJiggler As String = Nothing
    Private strModelNumber As String
    Public WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Public blToggleUpVolume As Boolean = False
    Public blToggleDownVolume As Boolean = False
    Public intToggleUpDJSleepTime As Integer
    Public intToggleDownDJSleepTime As Integer

    Public strCopyButton As String

    Private Const SW_RESTORE As Integer = 9  'Bring up the window from the system tray if needed.
    Private Const SW_MINIMIZE As Integer = 6
    Private Const SW_SHOWNORMAL As Integer = 1
    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As IntPtr) As Boolean
    Private Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    Private Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Private Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Function ShowWindowAsync Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    ''' <summary>
    ''' The ANSI entry point is used, so command strings are passed as single-byte text.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    Private blIsKeyPadPluggedIn As Boolean 'IsKeyPadPluggedIn
    Private blToggleUp As Boolean
    Private intTimerCounter As Integer
    Private strJobTypeForClearerErrorMessage As String
    Private intPotValue As Integer
    Dim intPotRotationTest As Integer
    Dim blTurnPOTUp As Boolean
    Dim IntmciSendStringPOTupAlias As Integer
    Dim IntmciSendStringPOTdownAlias As Integer

    Private blDisplayedDisconnectedErrorAtStartup As Boolean

    Public strDJScratchForwardFile As String
    Public strDJScratchReverseFile As String
    Public intDJScratchForwardFileLength As Integer
    Public intDJScratchReverseFileLength As Integer
    Private strPortName As String
    Private IntmciSendStringAlias As Integer
    Private Declare Function ShowWindow Lib "user32" (ByVal handle As IntPtr, ByVal nCmdShow As Integer) As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7A As System.Windows.Forms.Button
    Friend WithEvents Button6A As System.Windows.Forms.Button
    Friend WithEvents Button5A As System.Windows.Forms.Button
    Friend WithEvents Button4A As System.Windows.Forms.Button
    Friend WithEvents Button3A As System.Windows.Forms.Button
    Friend WithEvents Button2A As System.Windows.Forms.Button
    Friend WithEvents Button1A As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeToSystemTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KeyPadProgramButtonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitKeyPadManagerAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BackupRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupSettingsFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreSettingsFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveProgrammingModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestButtonModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ShowSystemTrayActionTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateMouseJigglerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackupSettingsFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreSettingsFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowSynchronouslyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackupButtonBehaviorFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreButtonBehaviorFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMouseJigglerTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents USBDeviceModelDetectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DJScratchingRadomEntryPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DJScratchingMappedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ActivateMouseJigglerRandom2030SecondTimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents SupressSaveJobMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A single shared generator is used so that instances created in quick succession do not get
    ''' the same time-based seed and repeat the same sequence.
    ''' </summary>
    Private Shared random As New System.Random()

    Public Sub New()
        InitializeComponent()
    End Sub

#Disable Warning CA1416 ' PictureBox1, PictureBox2, User Tooltips not needed since this app is Windows Platform Specific
    Private Sub Form1_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        'When expected parts of the application exist then hide the application icon in the system tray, and dispose of it.
        NotifyIcon1.Visible = False
        NotifyIcon1.Dispose()
        ' The port is closed only if it is open, because the device may never have connected.
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Only a close by the user is cancelled. A Windows shutdown, a logoff or a close from the Task
    ''' Manager lets the form close and the application exit.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        'When the user presses the red X to close the application.
        'The application does not really close but instead goes to the system tray.
        e.Cancel = True
        Me.WindowState = FormWindowState.Minimized 'For some reason we need this to avoid a bug.
        Me.Hide() 'Hide Form
        Me.ShowInTaskbar = False 'Don't show it in the task bar
        Me.Visible = False
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing statement below is reported at LoadError and loading continues with the next
        ' statement, so a missing file or a failed write leaves later steps running against that
        ' state.
        On Error GoTo LoadError
        ' This stays "None" until a device model is detected.
        strModelNumber = "None"
        intPotRotationTest = 0
        strCopyButton = ""

        'If the user running this application programming has created the "KeyPad Macro Manager" user's app data roaming (user based and not loaded to general program files) file directory and ini files located at [ApplicationData] (usually the C:\Users\ User Name(USER PROFILE) \AppData\Roaming folder) or above then their settings and actions preferences will be saved there.
        'If this folder and files do not exist then they will be created with the default preferences
        'This allow multiple people to use the same PC with their own custom settings using this application and does not clobber the Windows files stored at "Program Files/
        FncCreateUsersAppDataRoamingFolderAndINI()
        PictureBox3.Visible = False
        PictureBox4.Visible = False

        'Create mciSendString VB Audio Aliases
        IntmciSendStringAlias = 1

        ' These are three separate starting numbers for MCI aliases. Keep them apart so that
        ' aliases from different counters never share a name while one of them is still open.
        IntmciSendStringPOTupAlias = 2000
        IntmciSendStringPOTdownAlias = 3000

        LiveProgrammingModeToolStripMenuItem.Checked = True
        TestButtonModeToolStripMenuItem.Checked = False

        'If the user running this application programming has manually removed the ini file then recreate it with default settings.
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadActions.ini") = False Then
            FncCreateActionsINIForThisUserSinceItDoesNotExist()
        End If

        'If the user running this application programming has manually removed the ini file then recreate it with default settings.
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadSettings.ini") = False Then
            FncCreateSettingsINIForThisUser()
        End If

        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\KeyPad Macro Manager\KeyPadButtonBehavior.ini") = False Then
            FncCreateButtonBehaviorINIForThisUser()
        End If


        ' Read the INI file on startup
        FncReadSettingsINIFile()

        intTimerCounter = 0
        blToggleUp = True

        ' This is reset so that a disconnected-device message can be shown once during this start.
        blDisplayedDisconnectedErrorAtStartup = False

        ' The name is taken from the running module so the check follows the executable's actual
        ' file name.
        Dim Proc As Process = Process.GetCurrentProcess()
        Dim MyModuleName As String = Proc.MainModule.ModuleName
        Dim MyProcessName As String = System.IO.Path.GetFileNameWithoutExtension(MyModuleName)
        ' The count includes this process, so more than one means another copy is running. The
        ' match is on the executable's file name only, so any process with the same name counts
        ' and a renamed copy does not.
        If Process.GetProcessesByName(MyProcessName).Length > 1 Then
            MessageBox.Show("The KeyPad Macro Manager application is already running. Look for the KeyPad icon in the system tray in the bottom right hand corner of your Windows desktop near the clock. Right click on the icon to open the application. This application will always auto run when you restart your pc and log into Windows. Click OK to close this window.", "Read Me - KeyPad Macro Manager Is Already Running!")
            'When expected parts of the application exist then hide the application icon in the system tray, and dispose of it.
            NotifyIcon1.Visible = False
            ' The End statement stops the process without running FormClosing or disposal, so
            ' Form1_Disposed never runs on this path. The tray icon must be hidden and disposed
            ' here or a stale icon stays in the tray.
            NotifyIcon1.Dispose()
            End '<= VB6 used End Statement to close all operations of the application and all of it's sub routines
        End If

        Me.WindowState = FormWindowState.Minimized 'For some reason we need this to avoid a bug.
        Me.Hide() 'Hide Form
        Me.ShowInTaskbar = False 'Don't show the form in the task bar

        Label1.Text = Nothing

        FncOpenPort1()

        PictureBox1.Visible = True
        PictureBox2.Visible = False

        If SerialPort1.IsOpen = True Then

            ' Writing is only tried while the port is open. The half-second pause blocks the UI
            ' thread, giving the device time to answer before the next writes.
            SerialPort1.Write("STATUS")
            Thread.Sleep(500)

        End If

        ' Action entries 15 to 18 are applied in this order, before the button behaviours are sent
        ' to the device.
        FncPOTActionsFromActionFile(15)
        FncPOTActionsFromActionFile(16)
        FncPOTActionsFromActionFile(17)
        FncPOTActionsFromActionFile(18)
        ' Startup blocks for one more second before the stored behaviours are sent. That makes at
        ' least 1.5 seconds in total when the port is open.
        Thread.Sleep(1000)
        FncSendArduinoAllButtonBehaviorsWhenArduinoPowersUp()

        'If the arduino has been proramed with up buttons then move focus back to the program
        FncCheckProgrammingForUpButtons()
        ' Focus goes to the text box so keyboard input from the keypad lands there, not on a
        ' button.
        TextBox1.Focus()
        Exit Sub

LoadError:
        MessageBox.Show("An Error Occurred while starting: " & Err.Description, " An Error Occurred")
        Resume Next
    End Sub

End Class
