' Stand-in for the Windows Scripting Runtime's FileSystemObject (COM isn't to be had here):
' CreateObject("Scripting.FileSystemObject") finds this class by its full name.
Namespace Scripting

    Public Class FileSystemObject
        Public Function FolderExists(ByVal folderSpec As String) As Boolean
            Return System.IO.Directory.Exists(folderSpec)
        End Function

        Public Function CreateFolder(ByVal path As String) As String
            If System.IO.Directory.Exists(path) Then Throw New System.IO.IOException("File already exists: " & path)
            If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(path.TrimEnd("/"c, "\"c))) Then Throw New System.IO.DirectoryNotFoundException(path)
            System.IO.Directory.CreateDirectory(path)
            Return path
        End Function
    End Class

End Namespace
