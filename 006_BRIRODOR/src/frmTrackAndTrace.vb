Imports System.Text.RegularExpressions

''' <summary>
''' The parcels printed in the last 45 days, newest first, with the statuses that the status update
''' (ParcelStatuses) brought; the link opens the carrier's tracking page of the selected parcel.
''' </summary>
Public Class frmTrackAndTrace

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTrackAndTrace_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvParcels.DataSource = dbQuery("SELECT parcelnr AS `Parcel number`, to_name AS Consignee, to_city AS City, printed AS Printed, stcode AS Status, stdate AS `Status date`, stinfo AS `Status info`, clientnr, from_country, to_country FROM parcels WHERE printed>=? AND (deleted='' OR deleted IS NULL) ORDER BY printed DESC, parcelnr", Now.AddDays(-45).ToString("yyyy.MM.dd"))
        For Each c As String In {"clientnr", "from_country", "to_country"}
            dgvParcels.Columns(c).Visible = False
        Next
    End Sub

    Private Sub dgvParcels_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvParcels.CurrentCellChanged
        Dim r As DataGridViewRow = dgvParcels.CurrentRow
        If r Is Nothing Then Return
        Dim link As String = String.Format(GetTTLink(Mid(NZ(r.Cells("from_country").Value), 1, 2), Mid(NZ(r.Cells("to_country").Value), 1, 2), NZ(r.Cells("clientnr").Value)), r.Cells(0).Value)
        lnkTT.Text = Regex.Match(link, "href=""([^""]*)""").Groups(1).Value
    End Sub

    Private Sub lnkTT_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTT.LinkClicked
        OpenWithSystem(lnkTT.Text)
    End Sub

    ' The form is shown modelessly, where a button's DialogResult does not close it.
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmTrackAndTrace_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        EnableCtrls(Owner, True)
    End Sub

End Class
