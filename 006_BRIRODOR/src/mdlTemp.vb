Option Explicit On
Option Strict On


Module mdlTemp

    Public Sub DataTableToCsv(ByVal MyData As DataTable, ByVal FName As String)
        Dim FileTxt As String = ""
        For icol As Integer = 0 To MyData.Columns.Count - 1
            FileTxt &= """" & MyData.Columns(icol).Caption & """; "
        Next
        ' AppendAllText creates the file if it is missing; an existing file keeps its content and
        ' gets another header plus rows.
        IO.File.AppendAllText(FName, FileTxt & vbNewLine)
        For irow As Integer = 0 To MyData.Rows.Count - 1
            FileTxt = ""
            For icol As Integer = 0 To MyData.Columns.Count - 1
                FileTxt &= """" & MyData.Rows(irow).Item(icol).ToString & """; "
            Next
            IO.File.AppendAllText(FName, FileTxt & vbNewLine)
        Next
        MsgBox("ok")
    End Sub

End Module
