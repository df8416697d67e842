Imports BRIRODOR.DB

''' <summary>
''' The address book (clients) of senders and consignees that the label form offers: list, add,
''' change and delete. The default sender (GetDefSender) is the sender marked so; a sender may name
''' the client number of its parcel range.
''' </summary>
Public Class frmCustomerData
    ' The text columns of clients and the boxes that show them, in the same order.
    Private ReadOnly textCols As String() = {"matchcode", "name", "zip", "city", "address", "housenumber", "housenumberinfo", "contact", "phone", "email", "sms"}
    ' The rows of the list, and the countries of the country box with their names.
    Private clients As DataTable
    Private ctrs As KeyValuePair(Of CountryRecord, String)()

    Private Function textBoxes() As TextBox()
        Return {txtMatchCode, txtName, txtZip, txtCity, txtAddress, txtHouseNumber, txtHouseNumberInfo, txtContact, txtPhone, txtEmail, txtSMS}
    End Function

    Private Sub frmCustomerData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The boxes hold plain items: under Mono a bound box does not keep "nothing selected".
        Countries.This.FillCmb(cmbCountry, SelLang, ParcelNumberRanges.This.GlobalAllowed)
        ctrs = cmbCountry.Items.Cast(Of KeyValuePair(Of CountryRecord, String)).ToArray
        cmbCountry.DataSource = Nothing
        cmbCountry.Items.AddRange(ctrs.Select(Function(c) CObj(c.Value)).ToArray)
        cmbPNRange.Items.Add("")
        cmbPNRange.Items.AddRange(GetClientNrs())
        LoadClients(Nothing)
    End Sub

    ''' <summary>
    ''' Fills the list and selects the client cid, or nothing.
    ''' </summary>
    Private Sub LoadClients(cid As Object)
        clients = dbQuery("SELECT *, CONCAT_WS(' - ', NULLIF(matchcode, ''), name, city) AS disp FROM clients ORDER BY name")
        lstClients.Items.Clear()
        If IsNothing(clients) Then Exit Sub
        lstClients.Items.AddRange(clients.Rows.Cast(Of DataRow).Select(Function(r) r("disp")).ToArray)
        lstClients.SelectedIndex = clients.Rows.Cast(Of DataRow).ToList.FindIndex(Function(r) NZ(r("cid")) = NZ(cid))
        If lstClients.SelectedIndex = -1 Then lstClients_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Function selected() As DataRow
        If lstClients.SelectedIndex = -1 Then Return Nothing
        Return clients.Rows(lstClients.SelectedIndex)
    End Function

    Private Sub lstClients_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstClients.SelectedIndexChanged
        Dim r As DataRow = selected()
        Dim boxes As TextBox() = textBoxes()
        For i As Integer = 0 To textCols.Length - 1
            boxes(i).Text = If(IsNothing(r), "", NZ(r(textCols(i))))
        Next
        Dim cr As CountryRecord = Nothing
        If Not IsNothing(r) Then Countries.This.GetRecord(NZ(r("country")), cr)
        cmbCountry.SelectedIndex = Array.FindIndex(ctrs, Function(c) c.Key Is cr)
        chbSender.Checked = Not IsNothing(r) AndAlso NZ(r("issender")) = "1"
        chbDefSender.Checked = Not IsNothing(r) AndAlso NZ(r("defsender")) = "1"
        cmbPNRange.Text = If(IsNothing(r), "", NZ(r("pnrangeid")))
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        lstClients.SelectedIndex = -1
        txtMatchCode.Focus()
    End Sub

    ''' <summary>
    ''' Stores the shown client: a new row when none is selected. Name, zip, city, street and
    ''' country are required and the house number is a number, as in the address change form.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim ok As Boolean = cmbCountry.SelectedIndex > -1
        SetErrColor(cmbCountry, Not ok)
        For Each t As TextBox In {txtHouseNumber, txtAddress, txtCity, txtZip, txtName}
            Dim bad As Boolean = If(t Is txtHouseNumber, Trim(t.Text) <> "" AndAlso Not IsNumeric(t.Text), Trim(t.Text) = "")
            SetErrColor(t, bad)
            ok = ok AndAlso Not bad
        Next
        If Not ok Then Exit Sub

        Dim ctr As KeyValuePair(Of CountryRecord, String) = ctrs(cmbCountry.SelectedIndex)
        Dim prms As New List(Of Object)(textBoxes.Select(Function(t) CObj(Trim(t.Text))))
        prms.AddRange({ctr.Key.CtrCode & "-" & ctr.Value, If(chbSender.Checked, 1, 0), If(chbDefSender.Checked, 1, 0), If(Trim(cmbPNRange.Text) = "", Nothing, Trim(cmbPNRange.Text))})
        Dim cols As New List(Of String)(textCols)
        cols.AddRange({"country", "issender", "defsender", "pnrangeid"})
        ' There is one default sender.
        If chbDefSender.Checked AndAlso dbExec("UPDATE clients SET defsender=0") = -1 Then Exit Sub

        Dim r As DataRow = selected()
        If IsNothing(r) Then
            If dbExec("INSERT INTO clients (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "?")) & ")", prms.ToArray) <> 1 Then Exit Sub
            LoadClients(dbQuery("SELECT MAX(cid) FROM clients").Rows(0)(0))
        Else
            prms.Add(r("cid"))
            If dbExec("UPDATE clients SET " & String.Join(", ", cols.Select(Function(c) c & "=?")) & " WHERE cid=?", prms.ToArray) = -1 Then Exit Sub
            LoadClients(r("cid"))
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim r As DataRow = selected()
        If IsNothing(r) Then Exit Sub
        If MessageBox.Show(GetMsg("DeleteConf"), GetMsg("WarningTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If dbExec("DELETE FROM clients WHERE cid=?", r("cid")) <> -1 Then LoadClients(Nothing)
    End Sub
End Class
