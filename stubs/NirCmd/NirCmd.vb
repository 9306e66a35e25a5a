' Stand-in for NirCmd (nircmd.exe), which sets the system volume on Windows. It runs the one
' command it is given ("setsysvolume 32768", "mutesysvolume 0") by appending it to the log that
' WINAPI_STUB_LOG names.
Imports System.Text

Module NirCmd

    ' The line is appended with O_APPEND, as the native stand-ins' fopen "a" does, so two starts
    ' that run at once both keep theirs: Mono's FileMode.Append writes where the end was at open.
    Private Declare Function LibcOpen Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    Private Declare Function LibcWrite Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function LibcClose Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
    Private Const O_WRONLY_CREAT_APPEND As Integer = &H441

    Function Main(ByVal args As String()) As Integer
        Dim strLog As String = Environment.GetEnvironmentVariable("WINAPI_STUB_LOG")
        If args.Length = 0 OrElse (args(0) <> "setsysvolume" AndAlso args(0) <> "mutesysvolume") Then
            Console.Error.WriteLine("nircmd stand-in: unknown command " & String.Join(" ", args))
            Return 1
        End If
        If Not String.IsNullOrEmpty(strLog) Then
            Dim bytLine() As Byte = Encoding.UTF8.GetBytes("nircmd " & String.Join(" ", args) & vbLf)
            Dim fd As Integer = LibcOpen(strLog, O_WRONLY_CREAT_APPEND, &O644)
            LibcWrite(fd, bytLine, New IntPtr(bytLine.Length))
            LibcClose(fd)
        End If
        Return 0
    End Function

End Module
