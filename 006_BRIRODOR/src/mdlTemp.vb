' Writes a DataTable to a semicolon-separated text file: a header line of quoted column captions,
' then one quoted line per row, in the configured encoding.
Option Explicit On
Option Strict On


Module mdlTemp

    ''' <summary>
    ''' Written in the code page of config.xml CsvExport/@CodePage (UTF-8 when not set).
    ''' </summary>
    Public Sub DataTableToCsv(ByVal MyData As DataTable, ByVal FName As String)
        Dim Enc As Text.Encoding = Text.Encoding.GetEncoding(mdlXml.GetXmlAttr("CsvExport", "CodePage", "", "UTF-8"))
        Dim FileTxt As String = ""
        For icol As Integer = 0 To MyData.Columns.Count - 1
            FileTxt &= """" & MyData.Columns(icol).Caption & """; "
        Next
        ' Appends rather than overwrites, so an existing file keeps its content and this header
        ' follows it.
        IO.File.AppendAllText(FName, FileTxt & vbNewLine, Enc)
        For irow As Integer = 0 To MyData.Rows.Count - 1
            FileTxt = ""
            For icol As Integer = 0 To MyData.Columns.Count - 1
                ' Inner quotes are doubled, so a"b is written as "a""b".
                FileTxt &= """" & MyData.Rows(irow).Item(icol).ToString.Replace("""", """""") & """; "
            Next
            IO.File.AppendAllText(FName, FileTxt & vbNewLine, Enc)
        Next
        MsgBox("ok")
    End Sub

End Module
