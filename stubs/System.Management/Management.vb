' Stand-in for WMI (System.Management), which Mono does not implement. It serves one class,
' Win32_SerialPort: the serial devices plugged in now, read from the device list that
' stubs/keypad keeps, one Name a line, in the file that KEYPAD_DEVICES names.
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly strQuery As String

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            strQuery = queryString
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            If strQuery.IndexOf("FROM Win32_SerialPort", StringComparison.OrdinalIgnoreCase) < 0 Then
                Throw New NotSupportedException("Only Win32_SerialPort is served: " & strQuery)
            End If
            Dim devices As New List(Of ManagementObject)
            Dim strList As String = Environment.GetEnvironmentVariable("KEYPAD_DEVICES")
            If Not String.IsNullOrEmpty(strList) AndAlso File.Exists(strList) Then
                For Each strName As String In File.ReadAllLines(strList)
                    If strName.Trim() <> "" Then devices.Add(New ManagementObject(strName.Trim()))
                Next
            End If
            Return devices
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly strName As String

        Friend Sub New(ByVal name As String)
            strName = name
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If propertyName = "Name" Then Return strName
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
