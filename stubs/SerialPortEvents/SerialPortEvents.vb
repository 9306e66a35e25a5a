' Stand-in for SerialPort.DataReceived, which Mono on Linux never raises. It starts the program
' through the program's own Main (WindowsApplication1.exe beside it) and, on a background thread,
' watches the SerialPort fields of the program's open forms: whenever a port is open and has bytes
' waiting, it raises that port's DataReceived (SerialData.Chars) through the port's own internal
' OnDataReceived, on that background thread, as .NET does.
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Module SerialPortEvents

    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    <STAThread>
    Sub Main(ByVal args As String())
        Dim watcher As New Thread(AddressOf Watch) With {.IsBackground = True}
        watcher.Start()
        Dim program As MethodInfo = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe")).EntryPoint
        program.Invoke(Nothing, If(program.GetParameters().Length = 0, Nothing, New Object() {args}))
    End Sub

    Private Sub Watch()
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", Members, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Do
            Thread.Sleep(50)
            Try
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    For Each field As FieldInfo In frm.GetType().GetFields(Members).Where(Function(f) f.FieldType Is GetType(SerialPort))
                        Dim port As SerialPort = CType(field.GetValue(frm), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                            raise.Invoke(port, New Object() {Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Members, Nothing, New Object() {SerialData.Chars}, Nothing)})
                        End If
                    Next
                Next
            Catch ex As Exception
                ' The program opens, closes and disposes its ports and forms on its own thread
                ' meanwhile; the next look sees them as they are then.
            End Try
        Loop
    End Sub

End Module
