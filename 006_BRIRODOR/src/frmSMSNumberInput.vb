' Dialog that shows a parcel's recipient and asks for a mobile number for SMS, split into a
' country calling prefix, an operator code and a subscriber number. Assigning the country record
' fills the prefix label and the operator list from the SMS data. A prefilled number is then
' parsed against that country and shown. On OK the three parts are joined and parsed again, and
' only a successful parse stores the number and closes the dialog with OK.
Imports BRIRODOR.Services

Public Class frmSMSNumberInput

    Public Sub New()
        InitializeComponent()
        AddHandler okBtn.Click, AddressOf okBtn_Click
        AddHandler cancelBtn.Click, AddressOf cancelBtn_Click
    End Sub

    ''' <summary>
    ''' Asks the SMS number of the parcel; Number is the one it has, shown when it is valid for Country.
    ''' </summary>
    Public Sub New(PclID As String, Name As String, City As String, Address As String, Country As CountryRecord, Number As String)
        Me.New()
        lblPclID.Text = PclID
        lblName.Text = Name
        lblCity.Text = City
        lblAddress.Text = Address
        ' The country must be set before the number, because the SMSNumber setter needs CR to
        ' parse and ignores the value while CR is Nothing.
        CR = Country
        SMSNumber = Number
    End Sub

    Private Sub okBtn_Click(sender As Object, e As EventArgs)
        Dim nr As SMSNumber = Nothing
        ' The parts are joined as plain text, so a label "+41", operator "79" and text "1234567"
        ' give "+41791234567".
        If IsNothing(CR) OrElse Not BRIRODOR.Services.SMSNumber.TryParse(CR.CtrCode, lblCountryCallNum.Text & cmbSMS.Text & txtSMS.Text, nr) Then
            MessageBox.Show(GetMsg("SMSNumberFail"), GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Writes the field directly, because the private setter takes a string and would refill
        ' the controls.
        _SMSNumber = nr
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cancelBtn_Click(sender As Object, e As EventArgs)
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Eingegebene SMS-Nummer
    ''' </summary>
    Public Property SMSNumber() As String
        Get
            ' Returns an empty string until some number has parsed.
            If IsNothing(_SMSNumber) Then
                Return ""
            Else
                Return _SMSNumber.ToString
            End If
        End Get
        Private Set(value As String)
            ' With no country or a Nothing value, the current number and controls stay unchanged.
            If IsNothing(CR) OrElse IsNothing(value) Then
                Exit Property
            End If

            ' The operator list and text box are filled only when parsing succeeds.
            If BRIRODOR.Services.SMSNumber.TryParse(CR.CtrCode, value, _SMSNumber) Then
                cmbSMS.SelectedItem = _SMSNumber.OperatorCode
                txtSMS.Text = _SMSNumber.Nr
            End If

        End Set
    End Property
    Private _SMSNumber As SMSNumber

    ''' <summary>
    ''' Länderrecord für das die SMS sein soll
    ''' </summary>
    Private Property CR() As CountryRecord
        Get
            Return _CR
        End Get
        Set(value As CountryRecord)
            ' Nothing is ignored, so the previous country and its operator list stay.
            If IsNothing(value) Then
                Exit Property
            End If
            _CR = value
            setSMSAreaData(_CR.CtrCode)
        End Set
    End Property
    Private _CR As CountryRecord

    Dim serviceName As String

    Private Sub setSMSAreaData(ctrCode As String)
        ' Takes the first SMS entry for this country code, or Nothing if there is none.
        Dim smsCountryRec As SMSItem = ( _
                From SC As SMSItem In ServicesUtil.Instance.Data.SMS _
                Where SC.CtrCode = ctrCode _
            ).FirstOrDefault
        If IsNothing(smsCountryRec) = False Then

            ' SMS Nummernkreis und mögliche Operatoren
            If "+" & smsCountryRec.AreaCode <> lblCountryCallNum.Text Then
                lblCountryCallNum.Text = "+" & smsCountryRec.AreaCode
            End If
            cmbSMS.Items.Clear()

            ' Operator codes are stored semicolon-separated, so "76;77;78" becomes three items.
            cmbSMS.Items.AddRange(smsCountryRec.OpCodes.Split(";"c))

        Else
            ' Alle SMS Optionen deaktivieren
            lblCountryCallNum.Text = ""
            cmbSMS.Items.Clear()
        End If
    End Sub
End Class
