' A modal dialog for editing one address record held in ClData. Load copies the record into the
' text boxes and splits a combined street into name, number and suffix when both number fields are
' blank. It sets the country's SMS prefix and operator list, and shows the zip picker only where
' city data exists for that country. OK validates the input, writes it back into ClData,
' optionally stores it in the clients table and returns DialogResult.OK. IsOK, set by OK and
' Cancel, decides in Closing whether the window may close, so a failed check keeps it open.
Imports BRIRODOR.Services
Imports BRIRODOR.Utility
Imports VB_Common.GOH

Public Class frmAddrChange
  Friend forCS1 As Boolean
  Friend IsSender As Boolean
  Private _SMSNumber As SMSNumber
  ''' <summary>
  ''' Set only through CtrData. The SMSNumber setter needs it, so Load assigns CtrData before
  ''' SMSNumber.
  ''' </summary>
  Private _CR As CountryRecord
  Friend ClData As mdlDataStructures.ClientData
  ''' <summary>
  ''' Starts False, so closing the window before OK succeeds or Cancel is pressed is cancelled in
  ''' frmAddrChange_Closing.
  ''' </summary>
  Private IsOK As Boolean

  Private Property SMSNumber As String
    Get
      If IsNothing(_SMSNumber) Then Return ""
      Return _SMSNumber.ToString
    End Get
    Set(value As String)
      ' Without a country record or with a null value the boxes stay as they are. After a
      ' successful parse the operator combo and local-number box show the parts.
      If IsNothing(_CR) OrElse IsNothing(value) Then Exit Property
      If Services.SMSNumber.TryParse(_CR.CtrCode, value, _SMSNumber) Then
        With Me
          .cmbSMS.SelectedItem = _SMSNumber.OperatorCode
          .txtSMS.Text = _SMSNumber.Nr
        End With
      End If

    End Set
  End Property

  Private WriteOnly Property CtrData As String
    Set(value As String)
      If Countries.This.GetRecord(value, _CR) Then
        setSMSAreaData(_CR.CtrCode)
        btnSelectZipCode.Visible = Cities.CitiesDB.This.DataSourceIsAvailable(_CR.CtrCode)
      End If
    End Set
  End Property

  Private Sub setSMSAreaData(ctrCode As String)
    Dim sm = ServicesUtil.Instance.Data.SMS.FirstOrDefault(Function(p) p.CtrCode = ctrCode)
    If Not IsNothing(sm) Then
      ' The operator list is rebuilt only when the area prefix changes, so setting the same
      ' country again keeps the chosen operator.
      If ("+" & sm.AreaCode) <> lblPhoneAreaNr.Text Then
        lblPhoneAreaNr.Text = "+" & sm.AreaCode
        cmbSMS.Items.Clear()
        cmbSMS.Items.AddRange(sm.OpCodes.Split(";"c))
      End If
    Else
      lblPhoneAreaNr.Text = ""
      cmbSMS.Items.Clear()
    End If
  End Sub

  Private Sub frmAddrChange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    With ClData
      txtName.Text = .Name
      txtZip.Text = .Zip
      ' The Tag holds the first two characters of the country. CheckZipLength and the "RO" zip
      ' lock read it.
      txtZip.Tag = Mid(.Country, 1, 2)
      txtCity.Text = .City
      ' The street is split only when both number fields are blank, so numbers the record already
      ' has are never overwritten.
      If Trim(.HouseNumber) = "" AndAlso Trim(.HouseNumberInfo) = "" Then
        Dim a = DalveTor.APIServiceData.PublicTools.AddressTool.GetAddress(.Address)
        .Address = a.StreetName
        .HouseNumber = a.HouseNumber
        .HouseNumberInfo = a.HouseNumberInfo
      End If
      txtAddress.Text = .Address
      txtHouseNumber.Text = .HouseNumber
      txtHouseNumberInfo.Text = .HouseNumberInfo

      CtrData = .Country
      txtContact.Text = .Contact
      txtPhone.Text = .Phone
      txtEmail.Text = .Email
      SMSNumber = .SMS
    End With
    txtName.SelectionStart = 0
    txtZip.Enabled = txtZip.Tag.ToString <> "RO"
  End Sub

  Public ReadOnly Property SaveToDB As Boolean
    Get
      Return chbStoreToDB.Checked
    End Get
  End Property

  Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
    Dim controls = {txtName, txtZip, txtCity, txtAddress}
    IsOK = True
    ' Each empty required box turns red and takes focus, so focus ends on the last failing control
    ' checked, including the zip check below.
    For Each tb In controls
      If tb.Text = "" Then
        tb.BackColor = Drawing.Color.Red
        tb.Focus()
        IsOK = False
      Else
        tb.BackColor = Drawing.Color.White
      End If
    Next
    If Trim(txtZip.Text) <> "" Then
      If Not CheckZipLength(CStr(txtZip.Tag), txtZip.Text) Then
        txtZip.BackColor = Drawing.Color.Red
        txtZip.Focus()
        IsOK = False
      Else
        txtZip.BackColor = Drawing.Color.White
      End If
    End If

    ' Accepted when blank, or numeric and at most 6 characters after trimming. For example,
    ' "1234567" fails on length.
    Dim hnOK = (Trim(txtHouseNumber.Text) = "" OrElse
                (mdlMain.IsNumeric(txtHouseNumber.Text) AndAlso Not Trim(txtHouseNumber.Text).Length > 6))

    SetErrColor(txtHouseNumber, Not hnOK)
    If Not hnOK Then IsOK = False

    If txtSMS.Text.Trim.Length > 0 Then
      Dim sms As SMSNumber = Nothing
      ' The full number is rebuilt from the area label ("+" and area code), the chosen operator
      ' code and the local digits. The check fails when no country record is set.
      Dim OK = Not IsNothing(_CR) AndAlso Services.SMSNumber.TryParse(_CR.CtrCode, lblPhoneAreaNr.Text & cmbSMS.Text & txtSMS.Text, sms)
      SetErrColor(txtSMS, Not OK)
      If Not OK Then
        IsOK = False
      Else
        _SMSNumber = sms
      End If
    Else
      SMSNumber = ""
      txtSMS.BackColor = Drawing.Color.White
    End If

    ' A missing phone blocks OK when forCS1 is set, but no box is coloured.
    If forCS1 AndAlso txtPhone.Text.Trim.Length = 0 Then IsOK = False

    If Not String.IsNullOrEmpty(txtEmail.Text) AndAlso Not Common.IsValidEmail(txtEmail.Text) Then
      txtEmail.BackColor = Drawing.Color.Red
      IsOK = False
    Else
      txtEmail.BackColor = Drawing.Color.White
    End If

    If IsOK Then

      ' ClData is written before the database save, so it keeps the edited values even when the
      ' save fails.
      With ClData
        .Name = txtName.Text
        .Zip = txtZip.Text
        .City = txtCity.Text
        .Address = txtAddress.Text
        .HouseNumber = txtHouseNumber.Text
        .HouseNumberInfo = txtHouseNumberInfo.Text
        .Contact = txtContact.Text
        .Phone = txtPhone.Text
        .Email = txtEmail.Text
        .SMS = SMSNumber
      End With
      If chbStoreToDB.Checked Then
        ' A failed save leaves IsOK False, so the dialog stays open and no DialogResult is set.
        If Not saveDataToDB() Then
          IsOK = False
          Exit Sub
        End If
      End If
      DialogResult = DialogResult.OK
    End If
  End Sub
  ''' <summary>
  ''' ClData into the address book (clients): over the row of its CID, else as a new row (a sender's
  ''' when IsSender) whose CID ClData gets.
  ''' </summary>
  Private Function saveDataToDB() As Boolean
    ' A record with an empty CID is new and gets the next id from the clients table before the
    ' parameters are built.
    Dim isNew As Boolean = String.IsNullOrEmpty(ClData.CID)
    If isNew Then ClData.CID = CStr(GetNextID("clients", "cid"))
    With ClData
      ' The parameter order matches the placeholders in COLS, with cid last for both the WHERE
      ' clause and the INSERT.
      Dim prms As Object() = {.MatchCode, .Name, .Zip, .City, .Address, .HouseNumber, .HouseNumberInfo, .Country, .Contact, .Phone, .Email, .SMS, .CID}
      Const COLS = "matchcode=?, name=?, zip=?, city=?, address=?, housenumber=?, housenumberinfo=?, country=?, contact=?, phone=?, email=?, sms=?"
      ' An update counts as success for any result above -1, including zero rows changed.
      If Not isNew Then Return dbExec("UPDATE clients SET " & COLS & " WHERE cid=?", prms) > -1
      ' The insert appends issender as 1 or 0 and must report exactly one row.
      If dbExec("INSERT INTO clients SET " & COLS & ", cid=?, issender=?", prms.Concat({If(IsSender, 1, 0)}).ToArray) = 1 Then Return True
      ' The CID is cleared again so a later retry fetches a fresh id.
      .CID = Nothing
      Return False
    End With
  End Function

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    IsOK = True
    Me.Close()
  End Sub
  Private Sub frmAddrChange_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
    e.Cancel = Not IsOK
  End Sub

  Private Sub btnSelectZipCode_Click(sender As Object, e As EventArgs) Handles btnSelectZipCode.Click
    If IsNothing(_CR) Then Exit Sub
    ' The picker is opened only when a country record exists. Its city and zip replace the current
    ' ones, and a street, when given, is split into its parts.
    Using fs As New Cities.FrmSelectZC(_CR.CtrCode)
      If fs.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
      txtCity.Text = fs.CityName
      txtZip.Text = fs.ZipCode
      If Not String.IsNullOrEmpty(fs.Street) AndAlso fs.Street.Trim.Length > 0 Then
        Dim a = DalveTor.APIServiceData.PublicTools.AddressTool.GetAddress(fs.Street.Trim)
        txtAddress.Text = a.StreetName
        txtHouseNumber.Text = a.HouseNumber.ToString
        txtHouseNumberInfo.Text = a.HouseNumberInfo
        txtHouseNumber.Focus()
      End If

    End Using
  End Sub


  Private Sub setComboText(cmb As ComboBox, text As String)
    cmb.Text = text
    ' If the text is not among the items, a row (-1, text) is added to the bound DataTable so the
    ' combo can show it.
    If cmb.Text <> text Then
      CType(cmb.DataSource, DataTable).Rows.Add(-1, text)
      cmb.Text = text
    End If
  End Sub

  Private Sub frmAddrChange_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    If forCS1 Then txtPhone.Focus()
  End Sub

  Private Sub txtHouseNumber_Leave(sender As Object, e As EventArgs) Handles txtHouseNumber.Leave
    txtHouseNumber.Text = Trim(txtHouseNumber.Text)
    Dim hn = ""
    Dim hni = ""
    ' A leading number is kept and everything from the first non-numeric character on moves to the
    ' front of the info box. For "12B3" with info "x", the number becomes "12" and the info
    ' becomes "B3 x".
    If txtHouseNumber.Text.Length > 0 AndAlso mdlMain.IsNumeric(txtHouseNumber.Text.Substring(0, 1)) Then

      For Each c In CType(txtHouseNumber.Text, String)
        If hn.Length > 0 AndAlso (Not mdlMain.IsNumeric(c) OrElse hni.Length > 0) Then
          hni &= c
        Else
          hn &= c
        End If
      Next
      txtHouseNumber.Text = hn
      txtHouseNumberInfo.Text = (hni & " " & txtHouseNumberInfo.Text).Trim
    End If

  End Sub
End Class
