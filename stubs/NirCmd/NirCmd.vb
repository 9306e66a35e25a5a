' Stand-in for NirCmd (nircmd.exe), which sets the system volume on Windows. It takes the
' commands it is given, separated by "&&", and appends each of them ("setsysvolume 32768",
' "mutesysvolume 0") to the log that WINAPI_STUB_LOG names.
Imports System.IO

Module NirCmd

    Function Main(ByVal args As String()) As Integer
        Dim strLog As String = Environment.GetEnvironmentVariable("WINAPI_STUB_LOG")
        For Each strCommand As String In String.Join(" ", args).Split(New String() {"&&"}, StringSplitOptions.RemoveEmptyEntries)
            Dim strWords() As String = strCommand.Trim().Split(" "c)
            If strWords(0) <> "setsysvolume" AndAlso strWords(0) <> "mutesysvolume" Then
                Console.Error.WriteLine("nircmd stand-in: unknown command " & strWords(0))
                Return 1
            End If
            If Not String.IsNullOrEmpty(strLog) Then File.AppendAllText(strLog, "nircmd " & strCommand.Trim() & vbLf)
        Next
        Return 0
    End Function

End Module
