Imports BRIRODOR.DB

''' <summary>
''' The client's parcel-number ranges (pnrange) with the numbers left in each. A range the
''' carrier gave can be added by hand (numbers without the check digit), and one removed.
''' </summary>
Public Class frmParcelNum

    Private Sub frmParcelNum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadRanges()
    End Sub

    Private Sub LoadRanges()
        dgvRanges.DataSource = dbQuery("SELECT id, clientnr, iclientnr, clientname, fromnr, tonr, GREATEST(tonr - nextnr + 1, 0) AS remain, " &
                                       "IF(export=1, 'x', '') AS export, IF(pds=1, 'x', '') AS pds, IF(b2c=1, 'x', '') AS b2c FROM pnrange ORDER BY clientnr, fromnr")
    End Sub

    ''' <summary>
    ''' A client number is valid when its first digits name a known country; the field turns
    ''' red when it is not.
    ''' </summary>
    Private Function clientNrOK(txt As TextBox, mayBeEmpty As Boolean) As Boolean
        Dim ok As Boolean = (mayBeEmpty AndAlso Trim(txt.Text) = "") OrElse (IsNumeric(txt.Text) AndAlso CnrToCtrCode(txt.Text) <> "")
        SetErrColor(txt, Not ok)
        Return ok
    End Function

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim fromNr, toNr As Long
        ' And, not AndAlso: every wrong field turns red.
        Dim ok As Boolean = clientNrOK(txtClientNr, False) And clientNrOK(txtIClientNr, True)
        Dim fromOK As Boolean = Long.TryParse(txtFrom.Text, fromNr) AndAlso fromNr > 0
        Dim toOK As Boolean = Long.TryParse(txtTo.Text, toNr) AndAlso toNr >= fromNr
        SetErrColor(txtFrom, Not fromOK)
        SetErrColor(txtTo, Not toOK)
        If Not (ok AndAlso fromOK AndAlso toOK) Then Exit Sub
        If dbExec("INSERT INTO pnrange (clientnr, iclientnr, clientname, fromnr, tonr, nextnr, export, pds, b2c) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                  Trim(txtClientNr.Text), If(Trim(txtIClientNr.Text) = "", Nothing, Trim(txtIClientNr.Text)), txtClientName.Text, fromNr, toNr, fromNr,
                  If(chbExport.Checked, 1, 0), If(chbPds.Checked, 1, 0), If(chbB2C.Checked, 1, 0)) <> 1 Then Exit Sub
        ResetLists.ParcelNumberRangeImported()
        LoadRanges()
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If IsNothing(dgvRanges.CurrentRow) Then Exit Sub
        If MessageBox.Show(GetMsg("DeleteConf"), GetMsg("WarningTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If dbExec("DELETE FROM pnrange WHERE id=?", CType(dgvRanges.CurrentRow.DataBoundItem, DataRowView)("id")) <> 1 Then Exit Sub
        ResetLists.ParcelNumberRangeImported()
        LoadRanges()
    End Sub
End Class
