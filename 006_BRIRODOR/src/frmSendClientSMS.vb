Imports BRIRODOR.mdlDataStructures

''' <summary>
''' SMS texts for the consignees of the parcels not sent yet: each checked parcel gets the SMS
''' service (SM1) with its number and its text in smsdata, which the next data transfer sends.
''' </summary>
Public Class frmSendClientSMS
    Private Const SM1 As Integer = 18

    Private Sub frmSendClientSMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtText.Text = GetXmlAttr("ClientSMS", "Text")
        Dim dt As DataTable = dbQuery("SELECT p.parcelnr, p.to_name, p.to_city, p.to_address, p.to_housenumber, p.to_country, p.cod, p.curr, COALESCE(s.info, p.smsnr) AS smsnr, d.smstext " &
            "FROM parcels p LEFT JOIN services s ON s.parcelnr=p.parcelnr AND s.serviceid=? LEFT JOIN smsdata d ON d.parcelnr=p.parcelnr " &
            "WHERE p.parcelnr=p.firstpnr AND (p.datasent IS NULL OR p.datasent='') AND (p.deleted IS NULL OR p.deleted='') ORDER BY p.parcelnr", SM1)
        If IsNothing(dt) Then Exit Sub
        For Each r As DataRow In dt.Rows
            lstParcels.Items.Add(New ListViewItem(New String() {NZ(r("parcelnr")), NZ(r("to_name")), NZ(r("to_city")), NZ(r("smsnr")), NZ(r("cod")) & " " & NZ(r("curr")), NZ(r("smstext"))}) With {.Tag = r})
        Next
    End Sub

    ''' <summary>
    ''' A number SMSNumber does not accept for the consignee's country is asked for; a parcel whose
    ''' number is not given is left out.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SetXmlAttr("ClientSMS", "Text", txtText.Text)
        Dim saved As Integer = 0
        For Each it As ListViewItem In lstParcels.CheckedItems
            Dim r As DataRow = it.Tag, nr As String = NZ(r("smsnr"))
            Dim cr As CountryRecord = Nothing, sms As Services.SMSNumber = Nothing
            Countries.This.GetRecord(NZ(r("to_country")), cr)
            If IsNothing(cr) OrElse Not Services.SMSNumber.TryParse(cr.CtrCode, nr, sms) Then
                Using dlg As New frmSMSNumberInput(it.Text, NZ(r("to_name")), NZ(r("to_city")), Trim(NZ(r("to_address")) & " " & NZ(r("to_housenumber"))), cr, nr)
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Continue For
                    nr = dlg.SMSNumber
                End Using
            Else
                nr = sms.ToString
            End If
            Dim text As String = prepareCustomSMSText(txtText.Text, New ParcelData With {.ParcelNr = it.Text, .Cod = NZ(r("cod")), .Curr = NZ(r("curr"))})
            If dbExec("DELETE FROM services WHERE parcelnr=? AND serviceid=?", it.Text, SM1) > -1 AndAlso dbExec("INSERT INTO services (parcelnr, serviceid, info) VALUES (?, ?, ?)", it.Text, SM1, nr) = 1 AndAlso
               dbExec("REPLACE INTO smsdata (parcelnr, smstext, sendasap) VALUES (?, ?, 1)", it.Text, text) > 0 Then
                it.SubItems(3).Text = nr
                it.SubItems(5).Text = text
                saved += 1
            End If
        Next
        MessageBox.Show(String.Format(GetMsg("SMSSaved"), saved), GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
