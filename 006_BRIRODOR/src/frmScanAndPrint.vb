''' <summary>
''' A scanned (or typed) client reference, ended with Enter, prints the labels of the live
''' shipments with that reference not printed yet, logged as the label list prints, and the PDF
''' documents of the reference (PrintPDFDoc).
''' </summary>
Public Class frmScanAndPrint

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim ref As String = Trim(txtClientRef.Text)
        txtClientRef.Clear()
        txtClientRef.Focus()
        If ref = "" Then Exit Sub
        Dim dt As DataTable = dbQuery("SELECT DISTINCT firstpnr FROM parcels WHERE clientref=? AND (printed IS NULL OR printed='') AND (deleted IS NULL OR deleted='') ORDER BY firstpnr", ref)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
            lblStatus.Text = ref & ": " & GetMsg("NoParcelData")
            Exit Sub
        End If
        Dim pclIds As List(Of String) = dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
        lblStatus.Text = ref & ": " & String.Join(", ", pclIds)
        PrintLabels(Nothing, pclIds, Nothing, Me, True, Nothing, True)
        PrintPDFDoc(ref)
    End Sub
End Class
