Imports System.IO

''' <summary>Writes a silent 8 kHz 8-bit mono WAV file of the given length.</summary>
Friend Module SoundFile

    Function Write(ByVal strFolder As String, ByVal strName As String, ByVal intMilliseconds As Integer) As String
        Dim strPath As String = Path.Combine(strFolder, strName)
        ' The format has 8000 one-byte samples per second, so there are 8 bytes per millisecond;
        ' for example, 250 ms gives 2000 data bytes and a RIFF size of 2036.
        Dim intBytes As Integer = 8 * intMilliseconds
        Using w As New BinaryWriter(File.Create(strPath))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + intBytes) : w.Write("WAVEfmt ".ToCharArray())
            ' These are the fmt chunk fields: size 16, PCM format 1, one channel, 8000 Hz, a byte
            ' rate of 8000, a block align of 1 and 8 bits per sample.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            ' Each sample is 128, the midpoint of unsigned 8-bit PCM, so the file plays as
            ' silence.
            w.Write("data".ToCharArray()) : w.Write(intBytes) : w.Write(Enumerable.Repeat(CByte(128), intBytes).ToArray())
        End Using
        Return strPath
    End Function

End Module
