Imports System.IO

''' <summary>
''' Prints a label list (Reports\ReportN.xml; the one named in Tag is offered first) for the parcels
''' printed or picked up in a date range, through mdlPrint.PrintReport.
''' </summary>
Public Class frmLabelList
    Private reportFiles As New List(Of String)

    Private Sub frmLabelList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each f As String In Directory.GetFiles(Path.Combine(Application.StartupPath, "Reports"), "Report*.xml").OrderBy(Function(x) x)
            reportFiles.Add(f)
            cmbReport.Items.Add(GetXmlAttr("General", "Name", f, Path.GetFileNameWithoutExtension(f)))
        Next
        If reportFiles.Count > 0 Then cmbReport.SelectedIndex = Math.Max(0, cmbReport.Items.IndexOf(GetXmlAttr("General", "Name", CStr(Tag))))
        cmbDateType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The date types of mdlPrint.dateType, in the order of cmbDateType's items.
    ''' </summary>
    Private ReadOnly dateTypes As String() = {"Printed", "Pickup"}

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If cmbReport.SelectedIndex < 0 Then Exit Sub
        mdlPrint.PrintDoc = OpenXmlFile(reportFiles(cmbReport.SelectedIndex))
        mdlPrint.FromDate = dtpFrom.Value.Date
        mdlPrint.ToDate = dtpTo.Value.Date
        mdlPrint.dateType = dateTypes(cmbDateType.SelectedIndex)
        If mdlPrint.PrintReport(Me) Then Close()
    End Sub
End Class
