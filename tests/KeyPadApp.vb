Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1

''' <summary>
''' The program's Form1 as the compiler's Main starts it (its default instance), with the user's
''' ApplicationData folder, the keypad's device list and the Windows stand-ins' log in a fresh
''' folder. Disposing it disposes the forms, unplugs the keypad stand-in and deletes the folder.
''' </summary>
Friend NotInheritable Class KeyPadApp
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "keypad-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly lstPlugged As New List(Of String)

    Public Sub New(Optional ByVal blStart As Boolean = True, Optional ByVal strPlugIn As String = Nothing)
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Environment.SetEnvironmentVariable("KEYPAD_DEVICES", Path.Combine(Folder, "devices"))
        Environment.SetEnvironmentVariable("KEYPAD_WORKDIR", Environment.CurrentDirectory)
        Environment.SetEnvironmentVariable("WINAPI_STUB_LOG", Path.Combine(Folder, "winapi.log"))
        If strPlugIn IsNot Nothing Then Keypad("plug", strPlugIn)
        If blStart Then Start()
    End Sub

    Public ReadOnly Property Form As Form1
        Get
            Return WindowsApplication1.My.MyProject.Forms.Form1
        End Get
    End Property

    Public ReadOnly Property Form2 As Form2
        Get
            Return WindowsApplication1.My.MyProject.Forms.Form2
        End Get
    End Property

    ''' <summary>Shows Form1, which runs Form1_Load.</summary>
    Public Sub Start()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Function AppDataFile(ByVal strName As String) As String
        Return Path.Combine(Folder, "KeyPad Macro Manager", strName)
    End Function

    Public Function Lines(ByVal strName As String) As String()
        Return File.ReadAllLines(AppDataFile(strName))
    End Function

    ''' <summary>What the Windows DLL and NirCmd stand-ins were asked to do, one call a line.</summary>
    Public Function WinApiLog() As String()
        Dim strLog As String = Path.Combine(Folder, "winapi.log")
        If Not File.Exists(strLog) Then Return New String() {}
        Return File.ReadAllLines(strLog)
    End Function

    ''' <summary>What the program wrote to the keypad stand-in's port.</summary>
    Public Function KeypadLog(ByVal strPort As String) As String
        Return File.ReadAllText(Path.Combine(Folder, strPort & ".log"))
    End Function

    ''' <summary>Runs stubs/keypad: plug, send or unplug.</summary>
    Public Sub Keypad(ByVal ParamArray strArgs() As String)
        Dim p As New ProcessStartInfo("bash", """" & Path.Combine(StubsFolder(), "keypad") & """ " & String.Join(" ", strArgs)) With {.UseShellExecute = False}
        Using proc As Process = Process.Start(p)
            proc.WaitForExit()
            Assert.Equal(0, proc.ExitCode)
        End Using
        If strArgs(0) = "plug" Then lstPlugged.Add(strArgs(1))
        If strArgs(0) = "unplug" Then lstPlugged.Remove(strArgs(1))
    End Sub

    Private Shared Function StubsFolder() As String
        Dim strFolder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(strFolder, "stubs"))
            strFolder = Path.GetDirectoryName(strFolder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(strFolder, "stubs")
    End Function

    ''' <summary>Raises a control's or component's event as a user or the system would.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal strOnEvent As String, ByVal e As EventArgs)
        Dim t As Type = target.GetType()
        Do Until t.GetMethod(strOnEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly) IsNot Nothing
            t = t.BaseType
        Loop
        t.GetMethod(strOnEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Writes one line of KeyPadActions.ini, as Form2 saves it.</summary>
    Public Sub Program(ByVal intLine As Integer, ByVal ParamArray strJobs() As String)
        Dim strLines() As String = Lines("KeyPadActions.ini")
        strLines(intLine) = strLines(intLine).Substring(0, strLines(intLine).IndexOf("=") + 1) & String.Join(Form1.strJobSeparator, strJobs)
        File.WriteAllLines(AppDataFile("KeyPadActions.ini"), strLines)
    End Sub

    ''' <summary>Waits up to five seconds for a condition that another process or thread makes true.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If sw.ElapsedMilliseconds > 5000 Then Return False
            Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>Hands a line to doProcess as SerialPort1_DataReceived does.</summary>
    Public Sub Receive(ByVal strLine As String)
        SetField("spBuffer", strLine & vbCrLf)
        Invoke("doProcess")
    End Sub

    Public Function Invoke(ByVal strMethod As String, ByVal ParamArray args() As Object) As Object
        Try
            Return GetType(Form1).GetMethod(strMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Form, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetField(ByVal strField As String) As Object
        Return GetType(Form1).GetField(strField, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form)
    End Function

    Public Sub SetField(ByVal strField As String, ByVal value As Object)
        GetType(Form1).GetField(strField, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Form, value)
    End Sub

    ''' <summary>
    ''' Answers the next modal box (MessageBox, InputBox, a dialog) that opens: types strTyped into
    ''' its first text box, when given, and clicks the button captioned strButton. The box's text
    ''' is kept in DialogText.
    ''' </summary>
    Public Sub AnswerDialog(ByVal strButton As String, Optional ByVal strTyped As String = Nothing, Optional ByVal strBox As String = Nothing)
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms
                    If frm Is Form OrElse Not frm.Visible Then Continue For
                    Dim btn As Button = FindControls(Of Button)(frm).FirstOrDefault(Function(b) b.Text.Replace("&", "") = strButton)
                    If btn Is Nothing Then Continue For
                    tmr.Stop()
                    ' Mono's MessageBox paints its text from a field rather than a label.
                    DialogText = String.Join(" ", FindControls(Of Control)(frm).Select(Function(c) c.Text)) & " " & frm.Text & " " &
                        String.Join(" ", frm.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(frm)))
                    If strTyped IsNot Nothing Then FindControls(Of Control)(frm).First(Function(c) (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox) AndAlso (strBox Is Nothing OrElse c.Name = strBox)).Text = strTyped
                    btn.PerformClick()
                    Exit For
                Next
            End Sub
        tmr.Start()
    End Sub

    Public DialogText As String

    ''' <summary>Runs an action in the message loop of a modal window once it is shown.</summary>
    Public Shared Sub WhenShown(ByVal getWindow As Func(Of Form), ByVal action As Action)
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick,
            Sub()
                If Not getWindow().Visible Then Exit Sub
                tmr.Stop()
                action()
            End Sub
        tmr.Start()
    End Sub

    Public Shared Sub ClickSlot(ByVal lblSlot As Label, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Raise(lblSlot, "OnMouseClick", New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    Private Shared Function FindControls(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(CType(c, T))
            found.AddRange(FindControls(Of T)(c))
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        WindowsApplication1.My.MyProject.Forms.Form2 = Nothing
        WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
        For Each strPort As String In lstPlugged.ToArray()
            Keypad("unplug", strPort)
        Next
        Directory.Delete(Folder, True)
    End Sub

End Class
