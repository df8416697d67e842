' Joins a list of strings with a separator, wrapping each element in optional text before and
' after it.
Imports System.Text

Module mdlExtensions

    Function Join(ByVal lst As List(Of String), glue As String, Optional addToStart As String = "", Optional addToEnd As String = "") As String
        Dim sb As New StringBuilder()
        For Each elem As String In lst
            sb.Append(addToStart + elem + addToEnd + glue)
        Next
        ' Removes the separator added after the last element, so "a,b," becomes "a,b"; an empty
        ' list has nothing to remove.
        If sb.Length >= glue.Length Then sb.Length -= glue.Length
        Return sb.ToString()
    End Function

End Module
