<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddrChange
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblHouseNumber As System.Windows.Forms.Label
    Friend WithEvents txtHouseNumberInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblHouseNumberInfo As System.Windows.Forms.Label
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents btnCancel As RoundedButton
    Friend WithEvents btnOk As RoundedButton
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblPhoneAreaNr As System.Windows.Forms.Label
    Friend WithEvents cmbSMS As System.Windows.Forms.ComboBox
    Friend WithEvents txtSMS As System.Windows.Forms.TextBox
    Friend WithEvents lblSMS As System.Windows.Forms.Label
    Friend WithEvents btnSelectZipCode As RoundedButton
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents chbStoreToDB As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddrChange))
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblPhoneAreaNr = New System.Windows.Forms.Label()
        Me.cmbSMS = New System.Windows.Forms.ComboBox()
        Me.txtSMS = New System.Windows.Forms.TextBox()
        Me.lblSMS = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.chbStoreToDB = New System.Windows.Forms.CheckBox()
        Me.txtHouseNumber = New System.Windows.Forms.TextBox()
        Me.lblHouseNumber = New System.Windows.Forms.Label()
        Me.txtHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblHouseNumberInfo = New System.Windows.Forms.Label()
        Me.btnSelectZipCode = New BRIRODOR.RoundedButton()
        Me.btnCancel = New BRIRODOR.RoundedButton()
        Me.btnOk = New BRIRODOR.RoundedButton()
        Me.SuspendLayout()
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtEmail.Name = "txtEmail"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtAddress.Name = "txtAddress"
        '
        'txtContact
        '
        Me.txtContact.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtContact, "txtContact")
        Me.txtContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtContact.Name = "txtContact"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtName.Name = "txtName"
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtCity.Name = "txtCity"
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtZip, "txtZip")
        Me.txtZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtZip.Name = "txtZip"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblEmail.Name = "lblEmail"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblAddress.Name = "lblAddress"
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblContact.Name = "lblContact"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Name = "btnOk"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblName.Name = "lblName"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblCity.Name = "lblCity"
        '
        'lblZip
        '
        resources.ApplyResources(Me.lblZip, "lblZip")
        Me.lblZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblZip.Name = "lblZip"
        '
        'lblPhoneAreaNr
        '
        resources.ApplyResources(Me.lblPhoneAreaNr, "lblPhoneAreaNr")
        Me.lblPhoneAreaNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblPhoneAreaNr.Name = "lblPhoneAreaNr"
        '
        'cmbSMS
        '
        Me.cmbSMS.BackColor = System.Drawing.Color.White
        Me.cmbSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.cmbSMS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMS.FormattingEnabled = True
        resources.ApplyResources(Me.cmbSMS, "cmbSMS")
        Me.cmbSMS.Name = "cmbSMS"
        '
        'txtSMS
        '
        Me.txtSMS.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSMS, "txtSMS")
        Me.txtSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtSMS.Name = "txtSMS"
        '
        'lblSMS
        '
        resources.ApplyResources(Me.lblSMS, "lblSMS")
        Me.lblSMS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblSMS.Name = "lblSMS"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtPhone.Name = "txtPhone"
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblPhone.Name = "lblPhone"
        '
        'chbStoreToDB
        '
        resources.ApplyResources(Me.chbStoreToDB, "chbStoreToDB")
        Me.chbStoreToDB.Name = "chbStoreToDB"
        Me.chbStoreToDB.UseVisualStyleBackColor = True
        '
        'btnSelectZipCode
        '
        resources.ApplyResources(Me.btnSelectZipCode, "btnSelectZipCode")
        Me.btnSelectZipCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelectZipCode.FlatAppearance.BorderSize = 0
        Me.btnSelectZipCode.Image = Global.BRIRODOR.My.Resources.Resources.search1
        Me.btnSelectZipCode.Name = "btnSelectZipCode"
        '
        'txtHouseNumber
        '
        Me.txtHouseNumber.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtHouseNumber, "txtHouseNumber")
        Me.txtHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtHouseNumber.Name = "txtHouseNumber"
        '
        'lblHouseNumber
        '
        resources.ApplyResources(Me.lblHouseNumber, "lblHouseNumber")
        Me.lblHouseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblHouseNumber.Name = "lblHouseNumber"
        '
        'txtHouseNumberInfo
        '
        Me.txtHouseNumberInfo.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtHouseNumberInfo, "txtHouseNumberInfo")
        Me.txtHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.txtHouseNumberInfo.Name = "txtHouseNumberInfo"
        '
        'lblHouseNumberInfo
        '
        resources.ApplyResources(Me.lblHouseNumberInfo, "lblHouseNumberInfo")
        Me.lblHouseNumberInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.lblHouseNumberInfo.Name = "lblHouseNumberInfo"
        '
        'frmAddrChange
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.txtHouseNumberInfo)
        Me.Controls.Add(Me.lblHouseNumberInfo)
        Me.Controls.Add(Me.txtHouseNumber)
        Me.Controls.Add(Me.lblHouseNumber)
        Me.Controls.Add(Me.chbStoreToDB)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.btnSelectZipCode)
        Me.Controls.Add(Me.lblPhoneAreaNr)
        Me.Controls.Add(Me.cmbSMS)
        Me.Controls.Add(Me.txtSMS)
        Me.Controls.Add(Me.lblSMS)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtContact)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblZip)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(177, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAddrChange"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
