Imports BRIRODOR.WSC

''' <summary>
''' Asks the carrier to pick up parcels at the sender (the address book's default sender is
''' proposed) on the given day and time; the dialog closes once the request is accepted.
''' </summary>
Public Class frmPickupReq

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmPickupReq_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbClientNr.Items.AddRange(GetClientNrs())
        If cmbClientNr.Items.Count > 0 Then cmbClientNr.SelectedIndex = 0
        Dim dt As DataTable = dbQuery("SELECT name, TRIM(CONCAT_WS(' ', address, housenumber, housenumberinfo)) AS address, zip, city, phone, email FROM clients WHERE cid=?", GetDefSender())
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Return
        For Each t As TextBox In {txtName, txtAddress, txtZip, txtCity, txtPhone, txtEmail}
            t.Text = NZ(dt.Rows(0)(t.Name.Substring(3).ToLower))
        Next
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim svc As New PHPWebService
        AddHandler svc.ErrorOccured, Sub(s, ex) WriteLog("RequestPickup - " & ex.ToString)
        If svc.RequestPickup(cmbClientNr.Text, dtpDate.Value, txtTime.Text, txtName.Text, txtAddress.Text, txtCity.Text, CnrToCtrCode(cmbClientNr.Text), txtZip.Text, txtPhone.Text, "", txtEmail.Text) Then
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show(GetMsg("PickupReqFailed"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
