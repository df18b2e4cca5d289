' Stand-in for the Scripting runtime's COM interop assembly, which can't be had here: the
' FileSystemObject and TextStream calls that Form1 makes, done with System.IO.
Namespace Scripting

    Public Class FileSystemObject

        Public Function FileExists(ByVal path As String) As Boolean
            Return IO.File.Exists(path)
        End Function

        ' force also deletes a read-only file.
        Public Sub DeleteFile(ByVal path As String, Optional ByVal force As Boolean = False)
            If force Then IO.File.SetAttributes(path, IO.FileAttributes.Normal)
            IO.File.Delete(path)
        End Sub

        ' Creates the file, or overwrites it.
        Public Function CreateTextFile(ByVal path As String) As TextStream
            Return New TextStream(New IO.StreamWriter(path, False))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly writer As IO.StreamWriter

        Friend Sub New(ByVal writer As IO.StreamWriter)
            Me.writer = writer
        End Sub

        Public Sub Write(ByVal text As String)
            writer.Write(text)
        End Sub

        Public Sub Close()
            writer.Close()
        End Sub
    End Class
End Namespace
