' Stand-in for the Windows Recycle Bin behind My.Computer.FileSystem.DeleteFile with
' RecycleOption.SendToRecycleBin, which Mono's Visual Basic runtime cannot do. Compiled into the
' program: it moves the file into the desktop's trash folder and hands every other call to the
' runtime's Microsoft.VisualBasic.FileIO.FileSystem.
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New RecycleBinFileSystem
    End Class

    Friend Class RecycleBinFileSystem
        Inherits Microsoft.VisualBasic.FileIO.FileSystem

        Public ReadOnly Property SpecialDirectories As New Microsoft.VisualBasic.FileIO.SpecialDirectories

        Public Overloads Shared Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
            DeleteFile(file, showUI, recycle, UICancelOption.ThrowException)
        End Sub

        Public Overloads Shared Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption, ByVal onUserCancel As UICancelOption)
            If recycle = RecycleOption.DeletePermanently Then
                Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
                Exit Sub
            End If
            ' The freedesktop.org trash: the file goes into Trash/files, and Trash/info tells where it came from.
            Dim Trash As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash")
            IO.Directory.CreateDirectory(IO.Path.Combine(Trash, "files"))
            IO.Directory.CreateDirectory(IO.Path.Combine(Trash, "info"))
            Dim TrashName As String = IO.Path.GetFileName(file)
            Dim Counter As Integer = 1
            While IO.File.Exists(IO.Path.Combine(Trash, "files", TrashName))
                Counter = Counter + 1
                TrashName = IO.Path.GetFileNameWithoutExtension(file) & "." & Counter & IO.Path.GetExtension(file)
            End While
            IO.File.WriteAllText(IO.Path.Combine(Trash, "info", TrashName & ".trashinfo"), "[Trash Info]" & vbLf & "Path=" & Uri.EscapeUriString(IO.Path.GetFullPath(file)) & vbLf & "DeletionDate=" & Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") & vbLf)
            IO.File.Move(file, IO.Path.Combine(Trash, "files", TrashName))
        End Sub
    End Class
End Namespace
