' Stand-in for NirCmd (nircmd.exe), which sets the system volume on Windows. It runs the one
' command it is given ("setsysvolume 32768", "mutesysvolume 0") by appending it to the log that
' WINAPI_STUB_LOG names.
Imports System.IO

Module NirCmd

    Function Main(ByVal args As String()) As Integer
        Dim strLog As String = Environment.GetEnvironmentVariable("WINAPI_STUB_LOG")
        If args.Length = 0 OrElse (args(0) <> "setsysvolume" AndAlso args(0) <> "mutesysvolume") Then
            Console.Error.WriteLine("nircmd stand-in: unknown command " & String.Join(" ", args))
            Return 1
        End If
        If Not String.IsNullOrEmpty(strLog) Then File.AppendAllText(strLog, "nircmd " & String.Join(" ", args) & vbLf)
        Return 0
    End Function

End Module
