''' <summary>
''' Keeps the application folder in order: CheckDirectories creates the working folders under the
''' startup path, and DeleteNotNecessaryFiles removes the library files listed by getFilesToDelete
''' when they exist.
''' </summary>
Module mdlUpdate

    Public Sub CheckDirectories()
        TryMkDir(Application.StartupPath & "\Save")
        TryMkDir(Application.StartupPath & "\Temp")
        TryMkDir(Application.StartupPath & "\Temp\DataSending")
        TryMkDir(Application.StartupPath & "\Reports")
    End Sub

    Public Sub DeleteNotNecessaryFiles()
        For Each fileToDelete As String In getFilesToDelete()
            If IO.File.Exists(fileToDelete) Then
                Try
                    ' Attributes are reset first because File.Delete fails on a read-only file;
                    ' any failure is swallowed, so that file stays and the loop moves on.
                    IO.File.SetAttributes(fileToDelete, IO.FileAttributes.Normal)
                    IO.File.Delete(fileToDelete)
                Catch
                End Try
            End If
        Next
    End Sub

    Private Function getFilesToDelete() As List(Of String)
        Dim result As New List(Of String)
        result.Add(IO.Path.Combine(Application.StartupPath, "shdocvw.dll"))
        result.Add(IO.Path.Combine(Application.StartupPath, "Interop.SHDocVw.dll"))
        result.Add(IO.Path.Combine(Application.StartupPath, "AxInterop.SHDocVw.dll"))
        Return result
    End Function

End Module
