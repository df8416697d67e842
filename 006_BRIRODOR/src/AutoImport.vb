Imports System.IO

''' <summary>
''' The automatic import of a file that DataImport.FileSystemWatcher found in the folder of an
''' import setting (IWTempl.xml, General/AutoImport); frmMain.newFileToImport starts it.
''' </summary>
Public Class AutoImport
    Public Sub Start(fileName As String, settingsName As String)
        Dim sett As PclImportData = PclImportData.Load(Path.Combine(Application.StartupPath, "IWTempl.xml"), settingsName)
        ' A file still being written cannot be opened yet; the watcher hands it on again.
        If IsNothing(sett) OrElse Not TestFileRead(fileName) Then Exit Sub
        Call New AutoImportOne(fileName, sett).Run()
    End Sub
End Class
