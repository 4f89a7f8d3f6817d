Namespace My

    ''' <summary>
    ''' Mono opens a file given by a Windows path (c:\MiveVia\Scripts\...) under MONO_IOMAP, but its
    ''' FileExists and DirectoryExists take the backslashes as part of the name and answer False, so a
    ''' script saved there never loads or runs. My.Computer.FileSystem also tries them as slashes;
    ''' every other member is the Visual Basic runtime's own.
    ''' </summary>
    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As New PathFileSystem

    End Class

    Friend Class PathFileSystem
        Inherits Microsoft.VisualBasic.FileIO.FileSystem

        Public ReadOnly Property SpecialDirectories As New Microsoft.VisualBasic.FileIO.SpecialDirectories

        Public Shared Shadows Function FileExists(ByVal file As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file) OrElse Microsoft.VisualBasic.FileIO.FileSystem.FileExists(file.Replace("\", "/"))
        End Function

        Public Shared Shadows Function DirectoryExists(ByVal directory As String) As Boolean
            Return Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(directory) OrElse Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(directory.Replace("\", "/"))
        End Function

    End Class

End Namespace
