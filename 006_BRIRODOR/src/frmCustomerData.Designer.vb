<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstClients As System.Windows.Forms.ListBox
    Friend WithEvents lblMatchCode As System.Windows.Forms.Label
    Friend WithEvents txtMatchCode As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblHouseNumber As System.Windows.Forms.Label
    Friend WithEvents txtHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtHouseNumberInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblSMS As System.Windows.Forms.Label
    Friend WithEvents txtSMS As System.Windows.Forms.TextBox
    Friend WithEvents chbSender As System.Windows.Forms.CheckBox
    Friend WithEvents chbDefSender As System.Windows.Forms.CheckBox
    Friend WithEvents lblPNRange As System.Windows.Forms.Label
    Friend WithEvents cmbPNRange As System.Windows.Forms.ComboBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomerData))
        Me.lstClients = New System.Windows.Forms.ListBox()
        Me.lblMatchCode = New System.Windows.Forms.Label()
        Me.txtMatchCode = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblHouseNumber = New System.Windows.Forms.Label()
        Me.txtHouseNumber = New System.Windows.Forms.TextBox()
        Me.txtHouseNumberInfo = New System.Windows.Forms.TextBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblSMS = New System.Windows.Forms.Label()
        Me.txtSMS = New System.Windows.Forms.TextBox()
        Me.chbSender = New System.Windows.Forms.CheckBox()
        Me.chbDefSender = New System.Windows.Forms.CheckBox()
        Me.lblPNRange = New System.Windows.Forms.Label()
        Me.cmbPNRange = New System.Windows.Forms.ComboBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        resources.ApplyResources(Me.lstClients, "lstClients")
        Me.lstClients.Name = "lstClients"
        resources.ApplyResources(Me.lblMatchCode, "lblMatchCode")
        Me.lblMatchCode.Name = "lblMatchCode"
        resources.ApplyResources(Me.txtMatchCode, "txtMatchCode")
        Me.txtMatchCode.Name = "txtMatchCode"
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCountry, "cmbCountry")
        Me.cmbCountry.Name = "cmbCountry"
        resources.ApplyResources(Me.lblZip, "lblZip")
        Me.lblZip.Name = "lblZip"
        resources.ApplyResources(Me.txtZip, "txtZip")
        Me.txtZip.Name = "txtZip"
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.Name = "txtCity"
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Name = "lblAddress"
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.Name = "txtAddress"
        resources.ApplyResources(Me.lblHouseNumber, "lblHouseNumber")
        Me.lblHouseNumber.Name = "lblHouseNumber"
        resources.ApplyResources(Me.txtHouseNumber, "txtHouseNumber")
        Me.txtHouseNumber.Name = "txtHouseNumber"
        resources.ApplyResources(Me.txtHouseNumberInfo, "txtHouseNumberInfo")
        Me.txtHouseNumberInfo.Name = "txtHouseNumberInfo"
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.Name = "lblContact"
        resources.ApplyResources(Me.txtContact, "txtContact")
        Me.txtContact.Name = "txtContact"
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.Name = "txtPhone"
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        resources.ApplyResources(Me.lblSMS, "lblSMS")
        Me.lblSMS.Name = "lblSMS"
        resources.ApplyResources(Me.txtSMS, "txtSMS")
        Me.txtSMS.Name = "txtSMS"
        resources.ApplyResources(Me.chbSender, "chbSender")
        Me.chbSender.Name = "chbSender"
        resources.ApplyResources(Me.chbDefSender, "chbDefSender")
        Me.chbDefSender.Name = "chbDefSender"
        resources.ApplyResources(Me.lblPNRange, "lblPNRange")
        Me.lblPNRange.Name = "lblPNRange"
        resources.ApplyResources(Me.cmbPNRange, "cmbPNRange")
        Me.cmbPNRange.Name = "cmbPNRange"
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'frmCustomerData
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.CancelButton = Me.btnClose
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstClients, Me.lblMatchCode, Me.txtMatchCode, Me.lblName, Me.txtName, Me.lblCountry, Me.cmbCountry, Me.lblZip, Me.txtZip, Me.lblCity, Me.txtCity, Me.lblAddress, Me.txtAddress, Me.lblHouseNumber, Me.txtHouseNumber, Me.txtHouseNumberInfo, Me.lblContact, Me.txtContact, Me.lblPhone, Me.txtPhone, Me.lblEmail, Me.txtEmail, Me.lblSMS, Me.txtSMS, Me.chbSender, Me.chbDefSender, Me.lblPNRange, Me.cmbPNRange, Me.btnNew, Me.btnSave, Me.btnDelete, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.BRIRODORIcon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomerData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
