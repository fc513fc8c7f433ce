' Stand-in for the Scripting runtime (a Windows COM library, not on this machine): only the
' members the program calls, done with System.IO.
Namespace Global.Scripting

    Public Class FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return System.IO.Directory.Exists(FolderSpec)
        End Function

        ''' <summary>
        ''' Like the COM original, this raises an error when the folder is already there.
        ''' </summary>
        Public Sub CreateFolder(ByVal Path As String)
            If System.IO.Directory.Exists(Path) Then Throw New System.IO.IOException("File already exists: " & Path)
            System.IO.Directory.CreateDirectory(Path)
        End Sub

        Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
            Return New TextStream(New System.IO.StreamWriter(New System.IO.FileStream(FileName, If(Overwrite, System.IO.FileMode.Create, System.IO.FileMode.CreateNew))))
        End Function
    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Class TextStream
        Private ReadOnly Writer As System.IO.StreamWriter

        Friend Sub New(ByVal Writer As System.IO.StreamWriter)
            Me.Writer = Writer
        End Sub

        Public Sub WriteLine(ByVal Text As String)
            Writer.WriteLine(Text)
        End Sub

        Public Sub Close()
            Writer.Close()
        End Sub
    End Class
End Namespace
