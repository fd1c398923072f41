' Stand-in for the Windows Scripting Runtime (COM ProgId "Scripting.FileSystemObject"), which
' can't be had here: only the members that IniFile calls, handing on to System.IO.
' CreateObject finds it by its ProgId in the program's folder.

<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject

    Public Function FileExists(ByVal FileSpec As String) As Boolean
        Return System.IO.File.Exists(LocalPath(FileSpec))
    End Function

    ''' <summary>
    ''' IOMode 1 (ForReading) is the only mode IniFile uses. Like the original, the file is read in
    ''' the system's default encoding.
    ''' </summary>
    Public Function OpenTextFile(ByVal FileName As String, ByVal IOMode As Integer) As TextStream
        Return New TextStream(New System.IO.StreamReader(LocalPath(FileName), System.Text.Encoding.Default))
    End Function

    ''' <summary>
    ''' Windows paths carry backslashes, which Mono does not map here.
    ''' </summary>
    Friend Shared Function LocalPath(ByVal path As String) As String
        Return path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function
End Class

''' <summary>
''' Stand-in for Scripting.TextStream, as FileSystemObject.OpenTextFile returns it.
''' </summary>
Public Class TextStream
    Private ReadOnly reader As System.IO.StreamReader

    Friend Sub New(ByVal reader As System.IO.StreamReader)
        Me.reader = reader
    End Sub

    Public ReadOnly Property AtEndOfStream() As Boolean
        Get
            Return Me.reader.Peek() < 0
        End Get
    End Property

    Public Function ReadAll() As String
        Return Me.reader.ReadToEnd()
    End Function

    Public Sub Close()
        Me.reader.Dispose()
    End Sub
End Class
