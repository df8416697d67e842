Imports System.Data
Imports System.IO
Imports BRIRODOR.Utility
Imports BRIRODOR.NotificationUtils.Notification
Imports BRIRODOR.Connect.RuntimeConfiguration
Imports BRIRODOR.Connect.RuntimeConfiguration.Enums

Public Class AutoImportOne
    Private Const AUTO_HIDE_ERR = 600


    Private importSettings As PclImportData
    Private fName As String

    Public Sub New(fName As String, importSettings As PclImportData)
        Me.fName = fName
        Me.importSettings = importSettings
    End Sub

    ''' <summary>
    ''' Opens the folder named after the error file without its extension, then the error file
    ''' itself.
    ''' </summary>
    Private Sub showErrorLog(errorFile As String)
        Common.ShowExplorer(Path.Combine(Path.GetDirectoryName(errorFile), Path.GetFileNameWithoutExtension(errorFile)), True)
        Common.ShowExplorer(errorFile, False)
    End Sub

    Private Sub moveToErrorFolder(initFolder As String, errorFolder As String, fName As String)
        ' The copy is named without the source file's extension, and the source file is deleted
        ' afterwards.
        TryCopy(fName, Path.Combine(errorFolder, Path.GetFileNameWithoutExtension(fName)))
        TryKill(fName)
    End Sub


    ''' <summary>
    ''' Returns False, after notifying the user, when the folder is missing and cannot be created.
    ''' </summary>
    Private Function checkErrorFolder(errorFolder As String)
        If Not Directory.Exists(errorFolder) Then
            Try
                Directory.CreateDirectory(errorFolder)
            Catch ex As Exception
                This.Show("BRIRODOR Connect DataImport", "Cannot create Error subdirectory in source directory, please create it manually!", AUTO_HIDE_ERR)
                Return False
            End Try
        End If
        Return True
    End Function


    ''' <summary>
    ''' Replaces PDatas with one row per parcel.
    ''' </summary>
    Private Sub MakeMultiData(ByRef PDatas() As ParcelData)
        ' Records marked DontMultiply already name their own parcel and add one row each. For
        ' example, counts 3 and 1 plus one "2/5" record give 3 + 1 + 1 = 5 rows.
        Dim newLen = (From i In PDatas Where Not i.DontMultiply Select i.PCount).Sum + PDatas.Where(Function(i) i.DontMultiply).Count
        ' No record needs expanding, so the array is left unchanged.
        If newLen <= PDatas.Length Then Exit Sub

        Dim tDats(newLen - 1) As ParcelData

        Dim j As Integer = 0
        For i = 0 To PDatas.Length - 1
            If PDatas(i).DontMultiply Then
                tDats(j) = PDatas(i)
                j += 1
            Else
                For t = 0 To PDatas(i).PCount - 1
                    tDats(j) = PDatas(i)
                    ' Expanded parcels are numbered from 1 to PCount.
                    tDats(j).PNum = t + 1
                    If importSettings.General.CodToFirstParcel And tDats(j).PNum > 1 Then
                        tDats(j).Cod = ""
                        tDats(j).to_addr.CodRef = ""
                    End If
                    j += 1
                Next
            End If
        Next
        PDatas = tDats

    End Sub

End Class
