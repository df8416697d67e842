' Edits the client e-mail settings kept under the ClientEmail element of the XML settings file,
' and sends e-mails for the items listed by Smtp.FrmSendEmails. Load fills the controls from the
' file, and SaveSettings writes them back. The delivery and pickup texts share one text box, so
' radDelivery_CheckedChanged swaps them; called with Nothing, it copies the box into the field of
' the selected kind. Saving, test sending and sending all do that copy first, so the latest edits
' are used. getProfile turns the controls into a sending profile, and btnSend_Click gives one to
' each item before handing the items to Smtp.Send.
Imports BRIRODOR.Resources
Imports BRIRODOR_Connect_2008.Objects
Imports BRIRODOR_Connect_2008.My.Resources
Imports System.Xml

Public Class frmSendClientEmail
    Private delaySending As Boolean = False
    Dim usePop3Auth As Boolean
    Dim pop3Host As String
    Dim pop3Port As Integer
    Dim pop3User As String
    Dim pop3Pwd As String
    ''' <summary>
    ''' Read once, when the form object is created; when it is "1", the custom SMTP path is used
    ''' whatever the server name is.
    ''' </summary>
    Dim specClient As Boolean = (GetXmlAttr("ClientEmail", "SpecClient", "", "") = "1")

    ''' <summary>
    ''' Only one of these texts is shown in txtBody at a time, so the shown text can be newer than
    ''' its field until it is copied back.
    ''' </summary>
    Dim DeliveryBody As String
    Dim PickUpBody As String

    Public Sub New()
        InitializeComponent()
        ' Load is wired here rather than with Handles; the Load handler is the only place that
        ' sets usePop3Auth and the POP3 fields.
        AddHandler Load, AddressOf frmSendClientEmail_Load
        AddHandler btnSend.Click, AddressOf btnSend_Click
        AddHandler btnSendTest.Click, AddressOf btnSendTest_Click
    End Sub

    ''' <summary>
    ''' The login is read from its encrypted form, or from the plain attributes older settings kept.
    ''' POP3 before SMTP is on when ClientEmail/@POP3Host is set; it logs in with the SMTP login.
    ''' </summary>
    Private Sub frmSendClientEmail_Load(sender As Object, e As EventArgs)
        Dim x As XmlDocument = OpenXmlFile("", True)
        If IsNothing(x) Then Exit Sub
        txtMailServer.Text = GetXmlAttr("ClientEmail", "MailServer", x)
        ' The two-argument If returns the decrypted value when it is not Nothing, and otherwise
        ' the plain attribute.
        txtUserName.Text = If(Utility.CryptoUtil.Decrypt(GetXmlAttr("ClientEmail", "Usr", x, Nothing)), GetXmlAttr("ClientEmail", "UserName", x))
        txtPassword.Text = If(Utility.CryptoUtil.Decrypt(GetXmlAttr("ClientEmail", "Pwd", x, Nothing)), GetXmlAttr("ClientEmail", "Password", x))
        txtFrom.Text = GetXmlAttr("ClientEmail", "From", x)
        txtCC.Text = GetXmlAttr("ClientEmail", "CC", x)
        txtBCC.Text = GetXmlAttr("ClientEmail", "BCC", x)
        txtSubject.Text = GetXmlAttr("ClientEmail", "Subject", x)
        txtSMTPPort.Text = GetXmlAttr("ClientEmail", "SMTPPort", x, "25")
        chbUseSSL.Checked = (GetXmlAttr("ClientEmail", "SSL", x) = "1")
        DeliveryBody = GetXmlAttr("ClientEmail", "Body", x)
        PickUpBody = GetXmlAttr("ClientEmail", "Body_PU", x)
        ' The box starts with the text that matches the radio state at load time.
        txtBody.Text = If(radDelivery.Checked, DeliveryBody, PickUpBody)
        pop3Host = GetXmlAttr("ClientEmail", "POP3Host", x)
        ' Val reads the leading number, so "995" gives 995 and a non-numeric value gives 0.
        pop3Port = Val(GetXmlAttr("ClientEmail", "POP3Port", x, "110"))
        ' An empty or missing POP3Host leaves POP3 before SMTP off; if the file can't be opened,
        ' the method exits above and this stays False.
        usePop3Auth = (pop3Host <> "")
    End Sub

    Private Sub SaveSettings()
        Dim myXMLFile As XmlDocument = OpenXmlFile("", True)

        If IsNothing(myXMLFile) Then
            Exit Sub
        End If

        SetXmlAttr("ClientEmail", "MailServer", txtMailServer.Text, myXMLFile)
        ' The plain attributes are blanked so that only the encrypted Usr and Pwd keep the login;
        ' a later Load that falls back to them finds them empty.
        SetXmlAttr("ClientEmail", "UserName", "", myXMLFile)
        SetXmlAttr("ClientEmail", "Usr", Utility.CryptoUtil.Encrypt(txtUserName.Text), myXMLFile)
        SetXmlAttr("ClientEmail", "Password", "", myXMLFile)
        SetXmlAttr("ClientEmail", "Pwd", Utility.CryptoUtil.Encrypt(txtPassword.Text), myXMLFile)
        SetXmlAttr("ClientEmail", "From", txtFrom.Text, myXMLFile)
        SetXmlAttr("ClientEmail", "CC", txtCC.Text, myXMLFile)
        SetXmlAttr("ClientEmail", "BCC", txtBCC.Text, myXMLFile)
        SetXmlAttr("ClientEmail", "Subject", txtSubject.Text, myXMLFile)
        SetXmlAttr("ClientEmail", "SMTPPort", txtSMTPPort.Text, myXMLFile)
        ' Val(True) is -1 and Val(False) is 0, so Math.Abs stores "1" or "0", which matches the
        ' test in Load.
        SetXmlAttr("ClientEmail", "SSL", CStr(Math.Abs(Val(chbUseSSL.Checked))), myXMLFile)
        ' Copies txtBody into the field of the selected kind before both bodies are written;
        ' without this, edits made since the last switch would be lost.
        radDelivery_CheckedChanged(Nothing, Nothing)
        SetXmlAttr("ClientEmail", "Body", DeliveryBody, myXMLFile)
        SetXmlAttr("ClientEmail", "Body_PU", PickUpBody, myXMLFile)
        SaveXmlFile(myXMLFile)
        myXMLFile = Nothing
    End Sub

    ''' <summary>
    ''' True when SpecClient is on, or when the server name equals one fixed host after Trim and
    ''' ToLower, so " MAIL.Host " is compared as "mail.host".
    ''' </summary>
    Private ReadOnly Property specClientIsNecessary
        Get
            If specClient Then
                Return True
            Else
                Return (Me.txtMailServer.Text.Trim.ToLower = "smtp.seznam.cz")
            End If
        End Get
    End Property

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveSettings()
    End Sub

    ''' <summary>
    ''' The settings on screen as a sending profile with the given body. With POP3 before SMTP the
    ''' login goes to the POP3 server only.
    ''' </summary>
    Private Function getProfile(body As String) As AppSettings.SmtpSettings_Type
        ' The POP3 login is always the SMTP login text, copied again on each call.
        pop3User = txtUserName.Text
        pop3Pwd = txtPassword.Text
        ' Val on the port text gives 587 for "587" and 0 for an empty box; AuthReq is False when
        ' the user name is empty or POP3 before SMTP is on.
        Return New AppSettings.SmtpSettings_Type With {.Host = txtMailServer.Text.Trim, .Port = Val(txtSMTPPort.Text), .SSLReq = chbUseSSL.Checked,
            .CustomSMTP = specClientIsNecessary, .AuthReq = (txtUserName.Text <> "" AndAlso Not usePop3Auth), .UserName = txtUserName.Text, .Password = txtPassword.Text,
            .Sender_Address = txtFrom.Text, .CC = txtCC.Text, .BCC = txtBCC.Text, .Subject = txtSubject.Text, .Body = body,
            .POP3Auth = New AppSettings.POP3Auth With {.Enabled = usePop3Auth, .Host = pop3Host, .Port = pop3Port, .UserName = pop3User, .Password = pop3Pwd}}
    End Function

    ''' <summary>
    ''' Sends the e-mails of the printed parcels that wait for one, the pickup text to PSS parcels,
    ''' and marks the parcels sent.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs)
        SaveSettings()
        ' Only items with a valid address are counted and sent.
        Dim items As List(Of Smtp.DgvItem) = Smtp.FrmSendEmails.GetItems().Where(Function(i) i.EmailIsValid).ToList()
        ' The method ends here when there are no items or the answer is No; #Count# in the message
        ' is replaced by the number of items.
        If items.Count = 0 OrElse MessageBox.Show(GetMsg("RealySendEmail").Replace("#Count#", items.Count.ToString), GetMsg("WarningTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim delivery As AppSettings.SmtpSettings_Type = getProfile(DeliveryBody), pickup As AppSettings.SmtpSettings_Type = getProfile(PickUpBody)
        ' The two profiles differ only in body, so each item gets the text for its kind.
        items.ForEach(Sub(i) i.Profile = If(i.IsPSS, pickup, delivery))
        Dim sent As List(Of Long) = Nothing, errMsg As String = Nothing
        Cursor = Cursors.WaitCursor
        Smtp.Send.SendEmails(items, sent, errMsg)
        ' sent holds the IDs reported as sent, and it is passed on even when errMsg is set, so a
        ' partial send is still marked.
        Smtp.FrmSendEmails.setEmailSentFlag(sent)
        Cursor = Cursors.Default
        ' In VB a Nothing string equals "", so when no error text is returned the success message
        ' is shown.
        If errMsg <> "" Then
            MessageBox.Show(GetMsg("EmailErrorLog") & vbCrLf & errMsg, GetMsg("ErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(GetMsg("EmailSent"), GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Sends a sample of the selected text to the From address.
    ''' </summary>
    Private Sub btnSendTest_Click(sender As Object, e As EventArgs)
        ' The copy comes first so the test uses the text as typed; the settings are not saved
        ' here.
        radDelivery_CheckedChanged(Nothing, Nothing)
        Smtp.Send.Test(getProfile(If(radDelivery.Checked, DeliveryBody, PickUpBody)))
    End Sub

    Private Sub pctHelp_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseDown
        ' HelpStat holds the button state used when painting; Refresh raises Paint, which draws
        ' through DrawButton.
        HelpStat = 0
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseEnter(sender As Object, e As System.EventArgs) Handles pctHelp.MouseEnter
        HelpStat = 2
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseLeave(sender As Object, e As System.EventArgs) Handles pctHelp.MouseLeave
        HelpStat = 1
        pctHelp.Refresh()
    End Sub

    Private Sub pctHelp_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctHelp.MouseUp
        HelpStat = 2
        pctHelp.Refresh()

        ShowHelp("#_3.15_Email_küldés_címzetteknek")
    End Sub

    Private Sub pctHelp_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pctHelp.Paint
        DrawButton(pctHelp, e.Graphics)
    End Sub

    ''' <summary>
    ''' Called with Nothing, it only stores txtBody into the field of the selected kind. As an
    ''' event, it runs when radDelivery turns on or off, and the box still holds the text of the
    ''' kind just left. That text is stored before the other text is loaded, and the menu then
    ''' allows the COD amount only for delivery and the pickup date only for pickup.
    ''' </summary>
    Private Sub radDelivery_CheckedChanged(sender As Object, e As EventArgs) Handles radDelivery.CheckedChanged
        If sender Is Nothing Then
            If radDelivery.Checked Then
                DeliveryBody = txtBody.Text
            Else
                PickUpBody = txtBody.Text
            End If
        Else
            If radDelivery.Checked Then
                PickUpBody = txtBody.Text

                txtBody.Text = DeliveryBody
                mnuInsertCODAmount.Enabled = True
                mnuInsertPickupDate.Enabled = False
            Else
                DeliveryBody = txtBody.Text

                txtBody.Text = PickUpBody
                mnuInsertCODAmount.Enabled = False
                mnuInsertPickupDate.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnInsertVariable_Click(sender As Object, e As EventArgs) Handles btnInsertVariable.Click
        ' The variable menu opens at the mouse position.
        cmnuInsertVariable.Show(Cursor.Position)
    End Sub

    Private Sub mnuInsertParcelNr_Click(sender As Object, e As EventArgs) Handles mnuInsertSenderName.Click, mnuInsertParcelNr.Click, mnuInsertConsigName.Click, mnuInsertConsigAddress.Click, mnuInsertConsigZipcode.Click, mnuInsertConsigCity.Click, mnuInsertConsigCountry.Click, mnuInsertCODAmount.Click, mnuInsertPickupDate.Click
        With txtBody
            ' The Tag of each menu item holds the text to insert; setting SelectedText puts it at
            ' the caret or replaces the selection.
            .SelectedText = sender.Tag
            .Focus()
        End With
    End Sub

    Private Sub radPickup_CheckedChanged(sender As Object, e As EventArgs) Handles radPickup.CheckedChanged

    End Sub
End Class
